Namespace Passwordstate.Common

    ' Functions shared by the site's pages.
    Public Module PageFunctions

        ' When the session has timed out (ASP.NET started a new one although the browser sent its
        ' session cookie), sends the browser to the sign-in page, which returns it to pagePath.
        Public Sub QuerySessionStatus(ByVal pagePath As String)
            Dim context As HttpContext = HttpContext.Current
            If context.Session.IsNewSession AndAlso context.Request.Cookies("ASP.NET_SessionId") IsNot Nothing Then
                context.Response.Redirect(FormsAuthentication.LoginUrl & "?ReturnUrl=" & HttpUtility.UrlEncode(pagePath))
            End If
        End Sub

        ' The styling that every page puts into its head.
        Public Function ReturnCSSStyling() As String
            Return "<style type=""text/css"">
    body
    {
        font-family: Arial, Helvetica, sans-serif;
        font-size: 12px;
    }
</style>"
        End Function

    End Module

End Namespace
