' Stand-in for Telerik.Web.UI's RadScriptManager: Mono's own ScriptManager under the library's name,
' in an assembly that serves the three scripts the page asks for.
<Assembly: WebResource("Telerik.Web.UI.Common.Core.js", "text/javascript")>
<Assembly: WebResource("Telerik.Web.UI.Common.jQuery.js", "text/javascript")>
<Assembly: WebResource("Telerik.Web.UI.Common.jQueryInclude.js", "text/javascript")>

Namespace Telerik.Web.UI
    Public Class RadScriptManager
        Inherits ScriptManager
    End Class
End Namespace
