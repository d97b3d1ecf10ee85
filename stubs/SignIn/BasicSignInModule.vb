' Stand-in for the Windows sign-in that IIS does before the site sees a request: it asks the browser for Basic
' credentials and makes their user name (a Windows account name such as Passwordstate\EmergencyAccess) the
' request's user. It checks no password.
Namespace SignIn

    Public Class BasicSignInModule
        Implements IHttpModule

        Public Sub Init(ByVal application As HttpApplication) Implements IHttpModule.Init
            AddHandler application.AuthenticateRequest, AddressOf AuthenticateRequest
        End Sub

        Private Sub AuthenticateRequest(ByVal sender As Object, ByVal e As EventArgs)
            Dim context As HttpContext = CType(sender, HttpApplication).Context
            Dim authorization As String = context.Request.Headers("Authorization")

            If authorization Is Nothing OrElse Not authorization.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase) Then
                context.Response.StatusCode = 401
                context.Response.AddHeader("WWW-Authenticate", "Basic realm=""Passwordstate""")
                CType(sender, HttpApplication).CompleteRequest()
                Return
            End If

            Dim credentials As String = Text.Encoding.UTF8.GetString(Convert.FromBase64String(authorization.Substring(6).Trim()))
            context.User = New GenericPrincipal(New GenericIdentity(credentials.Split(":"c)(0), "Basic"), New String() {})
        End Sub

        Public Sub Dispose() Implements IHttpModule.Dispose
        End Sub

    End Class

End Namespace
