' Stand-in for Telerik's RadScriptManager (see Telerik.Web.UI.vbproj).

<Assembly: WebResource("Telerik.Web.UI.Common.Core.js", "application/javascript")>
<Assembly: WebResource("Telerik.Web.UI.Common.jQuery.js", "application/javascript")>
<Assembly: WebResource("Telerik.Web.UI.Common.jQueryInclude.js", "application/javascript")>

Namespace Telerik.Web.UI

    ''' <summary>
    ''' The page's ScriptManager. It declares its own RoleService, because Mono's ScriptManager
    ''' has none (TypeLoadException for System.Web.UI.RoleServiceManager).
    ''' </summary>
    Public Class RadScriptManager
        Inherits ScriptManager

        Public Shadows ReadOnly Property RoleService As New RoleServiceSettings()
    End Class

    ''' <summary>Settings of the role service; kept and not acted on.</summary>
    Public Class RoleServiceSettings
        Public Property LoadRoles As Boolean
    End Class

End Namespace
