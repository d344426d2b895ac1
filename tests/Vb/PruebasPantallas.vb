Imports System.IO
Imports Administracion
Imports Negocio

''' <summary>
''' Las pantallas de frmPrincipal: cada una se abre, se maneja con sus controles y se lee la base.
''' </summary>
Public Class PruebasPantallas
    <Fact>
    Public Sub PermisosDePrincipalPorTipoDeUsuario()
        ' Botones: Excentos, DatosCarril, Turno, TurnoDetalle, Usuario, Dispositivo, TipoPago, DetallePago,
        ' Modelo, Tarifa, Folio, TXT, Inicializar (1 = habilitado).
        Dim esperado As New Dictionary(Of Integer, String) From {
            {1, "1111111111111"}, {2, "0110010011100"}, {3, "0100000001010"}, {4, "0100000001010"}, {5, "0000000000000"}}
        EnUI(Sub()
                 For Each tipo As Integer In esperado.Keys
                     ' Enabled is read without calling Show, so the permissions are expected to be
                     ' applied when the form is constructed.
                     Using p As New frmPrincipal(Usuario(tipo))
                         Dim b As Button() = {p.btnExcentos, p.btnDatosCarril, p.btnTurno, p.btnTurnoDetalle, p.btnUsuario, p.btnDispositivo,
                                              p.btnTipoPago, p.btnDetallePago, p.btnModelo, p.btnTarifa, p.btnFolio, p.btnTXT, p.btnInicializar}
                         ' The enabled states are joined in the listed order. For example, type 3
                         ' gives "0100000001010": only DatosCarril, Tarifa and TXT are enabled.
                         Assert.Equal(esperado(tipo), String.Concat(b.Select(Function(x) If(x.Enabled, "1", "0"))))
                     End Using
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub CadaBotonDePrincipalAbreSuPantallaSinError()
        CasetaActiva()
        Dim abiertos As New List(Of String)
        EnPrograma(Sub()
                 Dim p As New frmPrincipal(Usuario(1))
                 p.Show()
                 ' Nineteen buttons: the thirteen permission buttons plus six more.
                 Dim botones As Button() = {p.btnExcentos, p.btnDatosCarril, p.btnTurno, p.btnTurnoDetalle, p.btnUsuario, p.btnDispositivo,
                                            p.btnTipoPago, p.btnDetallePago, p.btnModelo, p.btnTarifa, p.btnFolio, p.btnTXT, p.btnInicializar,
                                            p.btnTiraCarril, p.Button1, p.btnReenvio, p.btnINI, p.btnLog, p.Button2}
                 For Each b As Button In botones
                     ' The second lambda records each form the click opens and then closes it, so
                     ' the next click starts clean. Assert.Empty requires that no message was
                     ' raised.
                     Assert.Empty(Modal(Sub() Clic(b), Sub(f)
                                                           abiertos.Add(f.GetType().Name)
                                                           f.Close()
                                                       End Sub))
                 Next
             End Sub)
        ' The names in click order tie each button to exactly one form, for example btnTXT to
        ' frmVisor and Button1 to CasetaMDI. A button that opened no form or two forms would shift
        ' the list and fail.
        Assert.Equal("frmExcento frmCarril frmTurno frmDetalleTurno frmUsuario frmDispositivo frmTipoPago frmDetalleTipoPago frmModelo " &
                     "frmTarifa frmFolio frmVisor frmReset frmTiraCarril CasetaMDI frmReenvioTransacciones frmIni frmLogCarril frmXML", String.Join(" ", abiertos))
    End Sub

    <Fact>
    Public Sub TurnoNuevoSeGuardaConSuBitacoraYSeEdita()
        CasetaActiva()
        ' Emptying Turno and Log makes the row count and log count below exact.
        Escribir("delete from Turno; delete from [Log];")
        EnUI(Sub()
                 Dim f As New frmTurno(Usuario(1))
                 f.Show()
                 Clic(f.btnNuevo)
                 f.txtTurnoID.Text = "1"
                 f.txtTurno.Text = "MATUTINO"
                 f.txtHoraInicio.Text = "06:00"
                 ' A missing HoraFin is rejected with a message and nothing is written.
                 Assert.Equal({"HoraFin está vació."}, Modal(Sub() Clic(f.btnGuardarr)))
                 Assert.Equal(0, Tabla("select * from Turno").Rows.Count)
                 f.txtHoraFin.Text = "14:00"
                 Clic(f.btnGuardarr)
                 Assert.Equal(1, f.dgvLista.Rows.Count)
                 ' Choosing row 0 loads the shift for editing. The ID box is locked, so the key
                 ' cannot change during the edit.
                 CeldaClic(f.dgvLista, 0)
                 Assert.False(f.txtTurnoID.Enabled)
                 f.txtHoraFin.Text = "15:00"
                 f.cboActivo.Text = "Baja"
                 Clic(f.btnGuardarr)
                 Assert.Equal("Proceso con éxito.", f.txtEstatus.Text)
             End Sub)
        Dim r As DataRow = Tabla("select * from Turno").Rows(0)
        ' The stored row holds the edited HoraFin and the Baja status, with CasetaID 1.
        Assert.Equal("1|MATUTINO|06:00|15:00|Baja|1", String.Join("|", r("TurnoID"), r("Turno"), r("HoraInicio"), r("HoraFin"), r("Activo"), r("CasetaID")))
        ' Two log entries are expected, matching the two successful saves; the rejected save is
        ' expected to add none.
        Assert.Equal(2, Tabla("select * from [Log] where MenuID=21 and CarrilID=1").Rows.Count)
    End Sub

    <Fact>
    Public Sub TipoPagoAltaEdicionYFiltros()
        CasetaActiva()
        Escribir("delete from TipoPago")
        EnUI(Sub()
                 Dim f As New frmTipoPago()
                 f.Show()
                 Clic(f.btnNuevo)
                 f.txtTipoPagoID.Text = "EF"
                 Clic(f.btnGuardar)
                 ' Saving with only the ID filled in is refused, and the message goes to
                 ' txtEstatus.
                 Assert.Equal("Faltán campos por llenar.", f.txtEstatus.Text)
                 f.txtTipoPago.Text = "EFECTIVO"
                 f.CheckMarcacion.Checked = True
                 Clic(f.btnGuardar)
                 Clic(f.btnNuevo)
                 f.txtTipoPagoID.Text = "TC"
                 f.txtTipoPago.Text = "TARJETA"
                 Clic(f.btnGuardar)
                 ' The grid order is not assumed. The row of TC is located by its first cell.
                 Dim fila As Integer = If(f.dgvLista.Rows(0).Cells(0).Value = "TC", 0, 1)
                 CeldaClic(f.dgvLista, fila)
                 f.txtTipoPago.Text = "TARJETA CREDITO"
                 f.cboActivo.Text = "Baja"
                 Clic(f.btnGuardar)
                 Assert.Equal("Proceso con éxito.", f.txtEstatus.Text)
                 ' After the edit, EF is active with marcación and TC is Baja without it. Each
                 ' filter therefore shows 1 row, and NA shows both.
                 For Each filtro As String In {"Activo", "Baja", "EsMarcacion", "NA"}
                     f.cboFiltrar.Text = filtro
                     Assert.Equal("Total Registros: " & If(filtro = "NA", 2, 1), f.lblFilasEncontradas.Text)
                 Next
             End Sub)
        Dim t As DataTable = Tabla("select TipoPagoID, Tipo, EsMarcacion, Activo, CasetaID from TipoPago order by 1")
        ' Ordered by ID. CasetaID is 1 for both types, and EsMarcacion is True only for EF.
        Assert.Equal("EF|EFECTIVO|True|Activo|1 TC|TARJETA CREDITO|False|Baja|1",
                     String.Join(" ", t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray))))
    End Sub

    <Fact>
    Public Sub DetalleTipoPagoLigaVehiculosAlPago()
        CasetaActiva()
        ' One payment type, NOR, linked only to T01A.
        Escribir("delete from TipoPago; delete from DetalleTipoPago; insert into TipoPago (TipoPagoID, Tipo, EsMarcacion, Activo, CasetaID) values ('NOR', 'NORMAL', 1, 'Activo', 1);" &
                 "insert into DetalleTipoPago (CasetaID, TipoPagoID, VehiculoID) values (1, 'NOR', 'T01A');")
        EnUI(Sub()
                 Dim f As New frmDetalleTipoPago()
                 f.Show()
                 ' NOR, el primero de la lista, llega elegido con sus vehículos marcados.
                 Assert.Equal({"T01A"}, f.lstVihiculo.CheckedItems.Cast(Of Object).Select(Function(x) x.ToString().Split("-"c)(0)))
                 ' Unchecking item 0 (T01A) leaves nothing checked, so the save is refused.
                 f.lstVihiculo.SetItemChecked(0, False)
                 Clic(f.btnGuardar)
                 Assert.Equal("Debe seleccionar un vehiculo.", f.txtEstatus.Text)
                 f.lstVihiculo.SetItemChecked(1, True)
                 f.lstVihiculo.SetItemChecked(2, True)
                 Clic(f.btnGuardar)
                 Assert.Equal("Proceso con éxito.", f.txtEstatus.Text)
                 Assert.Equal(2, f.dgvLista.Rows.Count)
             End Sub)
        Dim t As DataTable = Tabla("select VehiculoID from DetalleTipoPago where CasetaID=1 and TipoPagoID='NOR' order by 1")
        Dim vehiculos As DataTable = Tabla("select VehiculoID from Vehiculo where Activo=1 order by 1")
        ' List positions 1 and 2 are expected to be the second and third active vehicles ordered
        ' by ID, and only they replace T01A.
        Assert.Equal({vehiculos.Rows(1)(0), vehiculos.Rows(2)(0)}, t.Rows.Cast(Of DataRow).Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub DispositivoMysqlSeGuardaCifrado()
        CasetaActiva()
        Escribir("delete from Dispositivo")
        EnUI(Sub()
                 Dim f As New frmDispositivo()
                 ' The user ID is set before Show.
                 f.lblUsuarioID.Text = "1"
                 f.Show()
                 Dim mensajes As List(Of String) = Modal(Sub() Clic(f.Button1),
                     Sub(d)
                         Dim e As frmEdicionDispositivo = d
                         e.txtDispositivo.Text = "REPLICADOR"
                         e.txtMarca.Text = "MYSQL"
                         e.txtTCP.Text = "3306"
                         e.txtClaveID.Text = "root"
                         ' BeginInvoke queues the click on the dialog's message loop instead of
                         ' clicking inside the handler itself.
                         e.BeginInvoke(New Action(Sub() Clic(e.btnGuardar)))
                     End Sub)
                 Assert.Equal({"Alta con éxito."}, mensajes)

                 ' Editar abre el dispositivo con lo cifrado ya descifrado.
                 Clic(f.Button2)
                 Dim tcp As String = Nothing
                 ' Clicks the btnEditar cell of row 0. The handler reads the TCP shown in the
                 ' dialog and closes it without saving.
                 Modal(Sub() CeldaClic(f.dgvLista, 0, f.dgvLista.Columns("btnEditar").Index), 
                     Sub(d)
                         tcp = CType(d, frmEdicionDispositivo).txtTCP.Text
                         d.Close()
                     End Sub)
                 Assert.Equal("3306", tcp)
             End Sub)
        Dim r As DataRow = Tabla("select * from Dispositivo").Rows(0)
        Assert.Equal("REPLICADOR|MYSQL|1", String.Join("|", r("Dispositivo"), r("Marca"), r("CasetaID")))
        ' The stored TCP differs from the typed "3306", while Encriptar.DesEncriptrar turns it
        ' back into "3306".
        Assert.NotEqual("3306", r("TCP"))
        Assert.Equal("3306", New Encriptar().DesEncriptrar(r("TCP")))
    End Sub

    <Fact>
    Public Sub CarrilSeEditaConFiltroYTecladoYExigeSuPlaza()
        CasetaActiva()
        ' Adds an inactive carril 2B. Plazas holds only carril 1A, which the later save of 2B
        ' depends on.
        Escribir("insert into Carril (CarrilID, Cuerpo, CasetaID, Caseta, TipoTXT, Plaza, Activo) values (2, 'B', 1, 'PELDARIA', 'PELDARIA', 'PELDARIA', 0);" &
                 "delete from Plazas; insert into Plazas (Id, CasetaID, Carril, Cuerpo) values (1, 1, 1, 'A'); delete from [Log];")
        EnPrograma(Sub()
                     Dim f As New frmCarril(Usuario(1))
                     f.Show()
                     Assert.Equal(2, f.dgvLista.Rows.Count)
                     ' Choosing index 1 in the filter dialog narrows the grid to a single carril,
                     ' carril 2.
                     Modal(Sub() Clic(f.lblVer), Sub(d) CType(d, frmFiltroCarril).cboCarrilID.SelectedIndex = 1)
                     Assert.Equal(1, f.dgvLista.Rows.Count)
                     CeldaClic(f.dgvLista, 0)
                     Assert.Equal("2", f.txtCarrilID.Text)
                     ' The save is refused because 2B has no row in Plazas.
                     Assert.Equal({"Favor de dar de alta el Carril:2B en la tabla plazas."}, Modal(Sub() Clic(f.btnGuardar)))

                     Clic(f.btnCancelar)
                     ' Picks the row whose first cell is 1, without assuming the grid order.
                     CeldaClic(f.dgvLista, Enumerable.Range(0, 2).First(Function(i) f.dgvLista.Rows(i).Cells(0).Value = 1))
                     ' Focus goes to txtCarrilNacional before the keyboard opens, so the keys
                     ' bt_1, bt_2 and Button1 leave "12" in it.
                     f.txtCarrilNacional.Focus()
                     Clic(f.PictureTeclado)
                     Dim teclado As frmTecladoCarril = Abierto(Of frmTecladoCarril)()
                     For Each tecla As String In {"bt_1", "bt_2", "Button1"}
                         Clic(Hijo(teclado, tecla))
                     Next
                     Assert.Equal("12", f.txtCarrilNacional.Text)
                     f.cboActivarCaseta.Text = "SI"
                     Clic(f.btnGuardar)
                     Assert.Equal("Proceso con éxito.", f.txtEstatus.Text)
                 End Sub)
        Dim t As DataTable = Tabla("select CarrilID, CarrilNacional, Activo from Carril order by 1")
        ' Carril 1 is saved with 12 and made active. Carril 2 keeps an empty CarrilNacional and
        ' stays inactive.
        Assert.Equal("1|12|True 2||False", String.Join(" ", t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray))))
        ' The successful save of carril 1A adds exactly one log row.
        Assert.Equal(1, Tabla("select * from [Log] where CarrilID=1 and Cuerpo='A'").Rows.Count)

        ' Desde otro directorio (el programa instalado en otra parte) la pantalla abre igual.
        EnUI(Sub()
                 Dim f As New frmCarril(Usuario(1))
                 f.Show()
                 ' Both carriles are listed again.
                 Assert.Equal(2, f.dgvLista.Rows.Count)
             End Sub)
    End Sub
End Class
