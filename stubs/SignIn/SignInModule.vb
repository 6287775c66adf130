' Stand-in for the sign-in service, which is not rebuilt here. It answers Forms authentication's
' login URL: it takes the user name from HTTP Basic credentials, checks no password, sets the forms
' cookie and redirects to ReturnUrl. With no credentials it asks for them with a 401.
Public Class SignInModule
    Implements IHttpModule

    Public Sub Init(ByVal application As HttpApplication) Implements IHttpModule.Init
        AddHandler application.BeginRequest, AddressOf BeginRequest
    End Sub

    Private Sub BeginRequest(ByVal sender As Object, ByVal e As EventArgs)
        Dim context As HttpContext = CType(sender, HttpApplication).Context
        If Not String.Equals(context.Request.Path, FormsAuthentication.LoginUrl, StringComparison.OrdinalIgnoreCase) Then Return
        Dim authorization As String = context.Request.Headers("Authorization")
        If authorization Is Nothing OrElse Not authorization.StartsWith("Basic ") Then
            context.Response.StatusCode = 401
            context.Response.AddHeader("WWW-Authenticate", "Basic realm=""Sign in""")
            context.Response.End()
        End If
        Dim userName As String = Encoding.UTF8.GetString(Convert.FromBase64String(authorization.Substring(6))).Split(":"c)(0)
        FormsAuthentication.SetAuthCookie(userName, False)
        context.Response.Redirect(FormsAuthentication.GetRedirectUrl(userName, False))
    End Sub

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub

End Class
