Imports Administracion

Public Class PruebasUsuario
    <Fact>
    Public Sub UsuarioNuevoConTecladoSeGuardaYCamposVaciosSeRechazan()
        CasetaActiva()
        Escribir("delete from Usuario where UsuarioID=77")
        EnUI(Sub()
                 Dim f As New frmUsuario(Usuario(1))
                 f.Show()
                 Clic(f.btnNuevo)
                 f.txtUsuarioID.Text = "77"
                 f.txtPassword.Text = "77"
                 f.txtPaterno.Text = "PEREZ"
                 f.txtMaterno.Text = "LOPEZ"
                 Clic(f.btnGuardar)
                 Assert.Equal("Campos vaciós.", f.txtEstatus.Text)

                 ' El nombre se escribe con el teclado en pantalla (frmTeclado).
                 f.txtNombre.Focus()
                 Clic(f.PictureTeclado)
                 Dim teclado As frmTeclado = Abierto(Of frmTeclado)()
                 Assert.False(f.PictureTeclado.Enabled)
                 For Each tecla As String In {"bt_a", "bt_n", "bt_a", "bt_backspace", "bt_a", "Button1"}
                     Clic(Hijo(teclado, tecla))
                 Next
                 Assert.True(f.PictureTeclado.Enabled)
                 Assert.Equal("ANA", f.txtNombre.Text)

                 Clic(f.btnGuardar)
                 Assert.Equal("Proceso con éxito.", f.txtEstatus.Text)
             End Sub)
        Dim r As DataRow = Tabla("select * from Usuario where UsuarioID=77").Rows(0)
        Assert.Equal("ANA|PEREZ|LOPEZ|77|Activo|1", String.Join("|", r("Nombre"), r("ApellidoPaterno"), r("ApellidoMaterno"), r("Password"), r("Activo"), r("CasetaID")))
    End Sub
End Class
