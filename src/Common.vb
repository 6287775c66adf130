Namespace Passwordstate

    Public Class Common

        ' Sends a request with no signed-in user to sign in, to come back to pagePath afterwards.
        Public Shared Sub QuerySessionStatus(ByVal pagePath As String)
            Dim context As HttpContext = HttpContext.Current
            If Not context.Request.IsAuthenticated Then
                context.Response.Redirect(FormsAuthentication.LoginUrl & "?ReturnUrl=" & HttpUtility.UrlEncode(pagePath), True)
            End If
        End Sub

        ' The site's CSS styling from Web.config, as a style element for the page's head.
        Public Shared Function ReturnCSSStyling() As String
            Return "<style type=""text/css"">" & ConfigurationManager.AppSettings("CSSStyling") & "</style>"
        End Function

    End Class

End Namespace
