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
                 ' txtNombre is still blank at this point, so this save is expected to stop with
                 ' the empty-fields status and not write a row.
                 Clic(f.btnGuardar)
                 Assert.Equal("Campos vaciós.", f.txtEstatus.Text)

                 ' El nombre se escribe con el teclado en pantalla (frmTeclado).
                 f.txtNombre.Focus()
                 ' The name is typed through the on-screen keyboard form, which Abierto finds
                 ' among the open forms.
                 Clic(f.PictureTeclado)
                 Dim teclado As frmTeclado = Abierto(Of frmTeclado)()
                 ' While frmTeclado is open, the picture that opens it must stay disabled. It must
                 ' be enabled again after the key sequence that ends with Button1.
                 Assert.False(f.PictureTeclado.Enabled)
                 ' Worked trace: a, n, a gives three letters, backspace drops the last one leaving
                 ' two, and a restores three. Button1 then hands the text back, so txtNombre must
                 ' read ANA.
                 For Each tecla As String In {"bt_a", "bt_n", "bt_a", "bt_backspace", "bt_a", "Button1"}
                     Clic(Hijo(teclado, tecla))
                 Next
                 Assert.True(f.PictureTeclado.Enabled)
                 Assert.Equal("ANA", f.txtNombre.Text)

                 Clic(f.btnGuardar)
                 Assert.Equal("Proceso con éxito.", f.txtEstatus.Text)
                 ' After a successful save, the list grid must keep the Password column hidden.
                 Assert.False(f.dgvLista.Columns("Password").Visible)
             End Sub)
        ' La instancia compartida abre con el usuario que recibe.
        EnUI(Sub()
                 Dim f As frmUsuario = frmUsuario.Instancia(Usuario(1))
                 f.Show()
                 Assert.Equal("Total Registros: " & Tabla("select * from Usuario where CasetaID=1").Rows.Count, f.lblFilasEncontradas.Text)
             End Sub)
        Dim r As DataRow = Tabla("select * from Usuario where UsuarioID=77").Rows(0)
        Assert.Equal("ANA|PEREZ|LOPEZ|77|Activo|1", String.Join("|", r("Nombre"), r("ApellidoPaterno"), r("ApellidoMaterno"), r("Password"), r("Activo"), r("CasetaID")))
    End Sub

    <Fact>
    Public Sub DomicilioEditadoNoPisaLosOtrosDelUsuario()
        CasetaActiva()
        Escribir("update Carril set EstadoID=9; delete from Municipio; insert into Municipio (MunicipioID, Municipio, EstadoID) values ('1', 'CENTRO', '9'); delete from Domicilio")
        EnUI(Sub()
                 Dim f As New frmDomicilio()
                 f.lblUsuarioID.Text = "77"
                 f.Show()
                 For Each calle As String In {"PRIMERA", "SEGUNDA"}
                     f.txtCalle.Text = calle : f.txtInterior.Text = "1" : f.txtColonia.Text = "CENTRO" : f.txtPlacas.Text = "ABC123"
                     Assert.Empty(Modal(Sub() Clic(f.btnGuardar)))
                 Next
                 CeldaClic(f.dgvLista, 1)
                 f.txtCalle.Text = "TERCERA"
                 Assert.Empty(Modal(Sub() Clic(f.btnGuardar)))
             End Sub)
        Assert.Equal("PRIMERA TERCERA", String.Join(" ", Tabla("select Calle from Domicilio where UsuarioID='77' order by Calle").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
    End Sub
End Class
