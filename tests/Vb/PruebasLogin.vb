Imports Administracion

Public Class PruebasLogin
    <Fact>
    Public Sub LoginAdminAbrePrincipalYRechazaVacioOIncorrecto()
        EnUI(Sub()
                 Dim login As New frmLogin()
                 login.Show()

                 ' An empty password is caught before any credential check and produces the
                 ' capture message.
                 login.txtUsuario.Text = "1"
                 login.txtPassword.Text = ""
                 Dim mensajes As List(Of String) = Modal(Sub() Clic(login.btnAceptar))
                 Assert.Equal({"Capture el usuario y la contraseña"}, mensajes)

                 ' A wrong password produces one message, and no frmPrincipal is opened.
                 login.txtPassword.Text = "9999"
                 mensajes = Modal(Sub() Clic(login.btnAceptar))
                 Assert.Equal({"Usuario o contraseña incorrectos"}, mensajes)
                 Assert.Null(Abierto(Of frmPrincipal)())

                 ' The correct password raises no message. It opens frmPrincipal for user 1, with
                 ' an ADMIN name and the admin-only buttons enabled. The login form is hidden, not
                 ' closed.
                 login.txtPassword.Text = "1234"
                 Assert.Empty(Modal(Sub() Clic(login.btnAceptar)))
                 Dim principal As frmPrincipal = Abierto(Of frmPrincipal)()
                 Assert.NotNull(principal)
                 Assert.Equal("1", principal.lblUsuario.Text)
                 Assert.StartsWith("ADMIN", principal.lblNombre.Text)
                 Assert.True(principal.btnUsuario.Enabled And principal.btnInicializar.Enabled And principal.btnTurnoDetalle.Enabled)
                 Assert.False(login.Visible)
             End Sub)
    End Sub
End Class
