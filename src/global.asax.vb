Namespace ASP
    ''' <summary>The site's application class, ~/global.asax.</summary>
    Public Class global_asax
        Inherits Global.System.Web.HttpApplication
    End Class
End Namespace
