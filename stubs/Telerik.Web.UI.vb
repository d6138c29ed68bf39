' Stand-in for the commercial Telerik.Web.UI library, holding only what reportloading.aspx uses.
Namespace Telerik.Web.UI

    ' The ASP.NET AJAX script manager that Timer1 and ScriptManager.RegisterStartupScript need.
    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    ' A plain container that renders its content.
    Public Class RadCodeBlock
        Inherits Control
    End Class

    Public Class RadAjaxManager
        Inherits Control

        Public Property AsyncPostBackTimeout As Integer
    End Class

End Namespace
