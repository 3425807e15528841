Namespace EnsinoBasico
    ''' <summary>Code-behind of ~/Charts/ChartViewer.aspx: the controls its markup declares.</summary>
    Public Class ChartViewer
        Inherits Global.System.Web.UI.Page

        ''' <summary>
        ''' ASP.NET fills each field with the markup control of the same ID, so renaming one means
        ''' changing the markup too.
        ''' </summary>
        Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
        Protected WithEvents RadScriptManager1 As Global.Telerik.Web.UI.RadScriptManager
        Protected WithEvents RadHtmlChart1 As Global.Telerik.Web.UI.RadHtmlChart
    End Class
End Namespace
