' Stand-in for the Telerik.Web.UI control suite, which no registry here serves. It holds only the
' three controls the page uses, each handing its work on to the ASP.NET control it extends.
Namespace Telerik.Web.UI

    Public Class RadScriptManager
        Inherits System.Web.UI.ScriptManager
    End Class

    Public Class RadAjaxPanel
        Inherits System.Web.UI.WebControls.Panel
    End Class

    Public Class RadCodeBlock
        Inherits System.Web.UI.Control
    End Class

End Namespace
