' Stand-in for Telerik.Web.UI's RadHtmlChart: a div that registers its client control (Core.js).
' It is no chart renderer and takes no chart data.
Namespace Telerik.Web.UI
    Public Class RadHtmlChart
        Inherits ScriptControl

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        Protected Overrides Function GetScriptDescriptors() As IEnumerable(Of ScriptDescriptor)
            Return {New ScriptControlDescriptor("Telerik.Web.UI.RadHtmlChart", ClientID)}
        End Function

        Protected Overrides Function GetScriptReferences() As IEnumerable(Of ScriptReference)
            Return {New ScriptReference("Telerik.Web.UI.Common.Core.js", "Telerik.Web.UI")}
        End Function
    End Class
End Namespace
