' Shows a page that closes its own window once the session flag ReportRunning becomes False,
' checked on each Timer1 tick.
Imports Passwordstate.Common

Public Class reportloading
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Timer ticks post back, so the session check and styling run only on the first request.
        If Not Page.IsPostBack Then
            QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = System.Environment.NewLine & ReturnCSSStyling()
        End If
    End Sub

    Protected Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' A missing session value also compares equal to False, which closes the window.
        If Session("ReportRunning") = False Then
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "CloseWindow", "Close_Window();", True)

        End If
    End Sub

End Class
