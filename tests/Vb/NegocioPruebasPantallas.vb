Imports System.IO
Imports Administracion

''' <summary>
''' frmModelo (+frmVistaPrevia), frmExcento, frmFolio (+teclado), frmIni, frmLogCarril,
''' frmReenvioTransacciones y frmReset, manejados por sus controles y revisando la base.
''' </summary>
Public Class NegocioPruebasPantallas
    ''' <summary>
    ''' Convert.ToInt32 turns the Nothing that Valor returns for an empty result into 0, so a
    ''' missing row and a stored zero look the same here; a DBNull value throws instead.
    ''' </summary>
    Private Shared Function Numero(consulta As String, ParamArray parametros() As SqlParameter) As Integer
        Return Convert.ToInt32(Valor(consulta, parametros))
    End Function

    ''' <summary>
    ''' Moves CurrentCell and sends the same row in the event args, so dgvLista_CellClick sees that
    ''' row whether it reads the current cell or its arguments. This only works on forms that have a
    ''' handler with that exact name.
    ''' </summary>
    Private Shared Sub ClicFila(f As Form, grid As DataGridView, fila As Integer)
        grid.CurrentCell = grid.Rows(fila).Cells(1)
        Invocar(f, "dgvLista_CellClick", grid, New DataGridViewCellEventArgs(1, fila))
    End Sub

    <Fact>
    Public Sub frmModelo_AltaEdicionYVistaPrevia()
        EnUI(Sub()
                 ActivarCaseta(931, "Caseta Tickets")
                 Escribir("DELETE FROM TipoPago WHERE CasetaID=931; INSERT INTO TipoPago (TipoPagoID, Tipo, EsMarcacion, Activo, CasetaID, EsTemporal) VALUES ('EF931','Efectivo',1,'Activo',931,0)")
                 ' The single queued action answers the first modal form that is not a MessageBox,
                 ' expected to be the frmVistaPrevia opened by btnVistaPrevia. It sets the text
                 ' and presses Guardar, which sets _actualizar to True; that is what lets
                 ' frmModelo store TitulacionAlterna.
                 Using f As New frmModelo(), d As New NegocioDialogos(Sub(v As Form)
                                                                          CType(v, frmVistaPrevia).txtVista.Text = "Gracias |Folio"
                                                                          Clic(Hallar(v, "btnGuardar"))
                                                                      End Sub)
                     f.Show()
                     ' The label shows the caseta that ActivarCaseta left active.
                     Assert.Equal("CasetaID:931", f.lblCasetaID.Text)
                     Clic(f.btnNuevo)
                     f.cboTipoPago.SelectedItem = "EF931"
                     f.chkFolio.Checked = True : f.chkBarrera.Checked = True
                     ' The MouseEnter handler runs before the field button, as a user would point
                     ' at the ticket first. With the caret at the end of "Folio: ", btnFolio must
                     ' insert "|Folio" there, giving "Folio: |Folio".
                     Invocar(f, "RichTextTicket_MouseEnter", f.txtTicket, EventArgs.Empty)
                     f.txtTicket.Text = "Folio: " : f.txtTicket.SelectionStart = f.txtTicket.Text.Length
                     Clic(f.btnFolio)
                     Assert.Equal("Folio: |Folio", f.txtTicket.Text)
                     f.txtTitulacion.Text = "CASETA"
                     Clic(f.btnGuardar)
                     ' The status box, not a MessageBox, reports the result of this save.
                     Assert.Equal("Proceso con éxito.", f.txtEstatus.Text)
                     Dim t As DataRow = Tabla("SELECT * FROM Tickets WHERE CasetaID=931").Rows(0)
                     Assert.Equal("EF931", t("TipoPagoID"))
                     ' And is not short-circuiting, so all three flags are read: Folio and Barrera
                     ' are set and Imprime is not.
                     Assert.True(CBool(t("Folio")) And CBool(t("Barrera")) And Not CBool(t("Imprime")))
                     Assert.Equal("Folio: |Folio", t("Ticket"))

                     ' Selecting the first row loads the saved ticket. The matching txtConsecutivo
                     ' shows edit mode, so the save below updates that ticket instead of adding a
                     ' second one.
                     ClicFila(f, f.dgvLista, 0)
                     Assert.Equal(t("ConsecutivoID").ToString(), f.txtConsecutivo.Text)
                     f.txtTitulacion.Text = "CASETA 931" : f.chkImprime.Checked = True
                     Clic(f.btnGuardar)
                     t = Tabla("SELECT * FROM Tickets WHERE CasetaID=931").Rows(0)
                     Assert.Equal("CASETA 931", t("Titulacion"))
                     Assert.True(CBool(t("Imprime")))

                     ClicFila(f, f.dgvLista, 0)
                     Invocar(f, "RichTextTicket_MouseEnter", f.txtTicket, EventArgs.Empty)
                     ' The preview opens modally here; the queued action answers it, and the base
                     ' must then hold the text written in the preview.
                     Clic(f.btnVistaPrevia)
                     Assert.Equal("Gracias |Folio", Valor("SELECT TitulacionAlterna FROM Tickets WHERE CasetaID=931"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub frmExcento_AltaEdicionYCasetaInactiva()
        EnUI(Sub()
                 ActivarCaseta(951, "Caseta Exentos")
                 Escribir("DELETE FROM Excentos")
                 ' Usuario(1) builds the login DataSet with UsuarioTipoID 1.
                 Using f As New frmExcento(Usuario(1))
                     f.Show()
                     Clic(f.btnNuevo)
                     ' El renglón que el usuario captura en la cuadrícula (sin ExcentoID: alta).
                     f.dvLista.Table.Rows.Add(DBNull.Value, "Cruz Roja", "cruz.png", True)
                     Clic(f.btnGuardar)
                     ' The expected status text starts with a space, exactly as the form writes
                     ' it.
                     Assert.Equal(" Proceso con éxito.", f.txtEstatus.Text)
                     Dim r As DataRow = Tabla("SELECT * FROM Excentos").Rows(0)
                     Assert.Equal("Cruz Roja", r("Dependencia"))
                     ' CasetaID is not entered in the grid; the saved row must carry 951, the
                     ' caseta left active above.
                     Assert.Equal(951, Convert.ToInt32(r("CasetaID")))
                     Assert.True(CBool(r("EsActivo")))

                 End Using
                 ' La edición, en otra apertura de la pantalla (Mono no vuelve a enlazar la cuadrícula
                 ' cuando la pantalla recarga su DataView después de guardar).
                 Using f As New frmExcento(Usuario(1))
                     f.Show()
                     Clic(f.btnEditar)
                     ' The edit goes through the DataRowView. EndEdit commits it into the view, so
                     ' btnGuardar sees the changed row.
                     Dim fila As DataRowView = f.dvLista(0)
                     fila("Dependencia") = "Cruz Roja Mexicana" : fila("EsActivo") = False : fila.EndEdit()
                     Clic(f.btnGuardar)
                     Assert.Equal(1, Numero("SELECT COUNT(*) FROM Excentos"))
                     Assert.Equal("Cruz Roja Mexicana", Valor("SELECT Dependencia FROM Excentos"))
                     Assert.False(CBool(Valor("SELECT EsActivo FROM Excentos")))

                     ' Sin caseta activa no se guarda.
                     Escribir("UPDATE Caseta SET EsActivo=0")
                     Clic(f.btnEditar)
                     fila = f.dvLista(0) : fila("Dependencia") = "Otra" : fila.EndEdit()
                     Clic(f.btnGuardar)
                     ' With no active caseta, the form resolves CasetaID 0 and refuses to save;
                     ' the dependency keeps its earlier name.
                     Assert.Equal("CasetaID 0 no es válido.", f.txtEstatus.Text)
                     Assert.Equal("Cruz Roja Mexicana", Valor("SELECT Dependencia FROM Excentos"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub frmFolio_InicializaFolioConTeclado()
        EnUI(Sub()
                 Escribir("INSERT INTO ModoOperacion (Operacion, Impresiones, Tiempo, EsActivo) VALUES ('Modo folio',1,0,1)")
                 Dim modo As Integer = Numero("SELECT OperacionID FROM ModoOperacion WHERE Operacion='Modo folio'")
                 ' The folio starts at 120 with Secuencial 7. Its Consecutivo is assigned by the
                 ' base and read back.
                 Escribir("INSERT INTO Folio (Folio, Secuencial, OperacionID, Sentido) VALUES (120, 7, @modo, 'A')", New SqlParameter("@modo", modo))
                 Dim consecutivo As Integer = Numero("SELECT Consecutivo FROM Folio WHERE OperacionID=@modo", New SqlParameter("@modo", modo))
                 Using f As New frmFolio(), d As New NegocioDialogos()
                     f.Show()
                     ' The row is located by its Consecutivo cell, not by position, because the
                     ' grid may also list folios from other modes.
                     Dim fila As Integer = f.dgvLista.Rows.Cast(Of DataGridViewRow)().First(Function(g) CInt(g.Cells("Consecutivo").Value) = consecutivo).Index
                     ClicFila(f, f.dgvLista, fila)
                     Assert.Equal("120", f.txtFolio.Text)
                     Assert.Equal("Modo folio", f.txtModoOperacion.Text)

                     Clic(f.PictureTecladoA)
                     ' The keyboard must still be open after Clic returns, so it is found among
                     ' the open forms; a modal dialog would instead have been answered by
                     ' NegocioDialogos.
                     Dim teclado As frmTecladoFolio = Abierto(Of frmTecladoFolio)()
                     ' GotFocus marks txtFolio as the box the keyboard writes into. The box is
                     ' then cleared, so keys 5 and 0 give exactly "50".
                     Invocar(f, "txtFolio_GotFocus", f.txtFolio, EventArgs.Empty)
                     f.txtFolio.Text = ""
                     Clic(Hallar(teclado, "bt_5")) : Clic(Hallar(teclado, "bt_0"))
                     Clic(Hallar(teclado, "btnCerrar"))
                     Assert.Equal("50", f.txtFolio.Text)
                     ' Closing the keyboard must enable the picture button again.
                     Assert.True(f.PictureTecladoA.Enabled)

                     f.txtSecuencial.Text = ""
                     Clic(f.btnGuardar)
                     Assert.Equal("Campo Secuencial está vacío.", d.Mensajes.Last())
                     ' The rejected save must leave the stored folio at 120, even though the box
                     ' now shows 50.
                     Assert.Equal(120, Numero("SELECT Folio FROM Folio WHERE Consecutivo=@Consecutivo", New SqlParameter("@Consecutivo", consecutivo)))

                     f.txtSecuencial.Text = "3x"
                     Clic(f.btnGuardar)
                     Assert.Equal("Campo Folio o Secuencial no es numérico.", d.Mensajes.Last())

                     ' With a numeric Secuencial the save goes through: Folio becomes 50 and
                     ' Secuencial 3, and reloading the row shows 50.
                     f.txtSecuencial.Text = "3"
                     Clic(f.btnGuardar)
                     Assert.Equal("Alta con Éxito.", f.txtEstatus.Text)
                     ClicFila(f, f.dgvLista, fila)
                     Assert.Equal("50", f.txtFolio.Text)
                     Dim r As DataRow = Tabla("SELECT * FROM Folio WHERE Consecutivo=@Consecutivo", New SqlParameter("@Consecutivo", consecutivo)).Rows(0)
                     Assert.Equal(50, Convert.ToInt32(r("Folio")))
                     Assert.Equal(3, Convert.ToInt32(r("Secuencial")))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub frmIni_EditaPlazaDeLaCasetaElegida()
        EnUI(Sub()
                 ' Caseta 961 is only inserted if it is missing, and it is left inactive;
                 ' cboCaseta is still expected to offer it.
                 If Tabla("SELECT CasetaID FROM Caseta WHERE CasetaID=961").Rows.Count = 0 Then Escribir("INSERT INTO Caseta (CasetaID, Descripcion, EsActivo) VALUES (961,'Caseta Plazas',0)")
                 ' The two plazas belong to different casetas. Choosing 961 must show only one of
                 ' them, and plaza 962 must still read 0 after the edit.
                 Escribir("DELETE FROM Plazas; INSERT INTO Plazas (Id, CasetaID, Carril, Cuerpo) VALUES (961, 961, 1, 'A'); INSERT INTO Plazas (Id, CasetaID, Carril, Cuerpo) VALUES (962, 1, 2, 'B')")
                 Using f As New frmIni(), d As New NegocioDialogos()
                     f.Show()
                     ' Loading the screen must not raise any MessageBox.
                     Assert.Empty(d.Mensajes)
                     f.cboCaseta.SelectedValue = 961
                     Assert.Equal(1, f.dvLista.Count)
                     Clic(f.btnEditar)
                     Dim fila As DataRowView = f.dvLista(0)
                     fila("TiempoPago") = 45 : fila("URL") = "http://127.0.0.1/peaje" : fila("MostrarAforo") = 1 : fila.EndEdit()
                     Clic(f.btnGuardar)
                     Assert.Equal(" Proceso con éxito.", f.txtEstatus.Text)
                     Dim r As DataRow = Tabla("SELECT * FROM Plazas WHERE Id=961").Rows(0)
                     Assert.Equal(45, Convert.ToInt32(r("TiempoPago")))
                     Assert.Equal("http://127.0.0.1/peaje", r("URL"))
                     Assert.Equal(1, Convert.ToInt32(r("MostrarAforo")))
                     Assert.Equal(0, Numero("SELECT TiempoPago FROM Plazas WHERE Id=962"))
                     Assert.Empty(d.Mensajes)

                     ' Cancelar descarta lo editado; una plaza nueva (sin Id) se da de alta.
                     Clic(f.btnCancelar)
                     Clic(f.btnEditar)
                     ' The value 99 is only in the view; Cancelar must restore the 45 saved
                     ' earlier.
                     f.dvLista(0)("TiempoPago") = 99 : f.dvLista(0).EndEdit()
                     Clic(f.btnCancelar)
                     Assert.Equal(45, Convert.ToInt32(f.dvLista(0)("TiempoPago")))
                     Clic(f.btnNuevo)
                     ' The new row leaves Id empty, which makes it an insert. Every other column
                     ' gets "" for String columns or 0 for the rest, so no column stays null;
                     ' CasetaID and Carril are then set.
                     Dim nueva As DataRowView = f.dvLista.AddNew()
                     For Each c As DataColumn In f.dvLista.Table.Columns
                         If c.ColumnName <> "Id" Then nueva(c.ColumnName) = If(c.DataType Is GetType(String), CObj(""), CObj(0))
                     Next
                     nueva("CasetaID") = 961 : nueva("Carril") = 3 : nueva.EndEdit()
                     Clic(f.btnGuardar)
                     Assert.Equal(" Proceso con éxito.", f.txtEstatus.Text)
                     ' Adding carril 3 must leave plaza 961's TiempoPago at 45.
                     Assert.Equal(45, Numero("SELECT TiempoPago FROM Plazas WHERE Id=961"))
                     Assert.Equal(961, Numero("SELECT CasetaID FROM Plazas WHERE Carril=3"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub frmLogCarril_MuestraBitacorasPorFecha()
        EnUI(Sub()
                 ' All four logs are emptied, so each grid and combo shows only the rows inserted
                 ' here.
                 Escribir("DELETE FROM DetalleAlarma; DELETE FROM Operacion; DELETE FROM [Log]; DELETE FROM DetectadosPRELog")
                 Escribir("INSERT INTO DetalleAlarma (Fecha, CarrilID, Descripcion) VALUES ('2026-03-01', 1, 'barrera'); INSERT INTO DetalleAlarma (Fecha, CarrilID, Descripcion) VALUES ('2026-03-01', 1, 'lazo'); INSERT INTO DetalleAlarma (Fecha, CarrilID, Descripcion) VALUES ('2026-03-02', 2, 'display')")
                 Escribir("INSERT INTO Operacion (FechaOperacion, CarrilID) VALUES ('2026-03-05', 1)")
                 Escribir("INSERT INTO [Log] (UsuarioID, MenuID, Observacion, Fecha, CarrilID, Cuerpo) VALUES (1, 21, 'edición de Turno', '2026-03-10 12:00:00', 1, 'A')")
                 Escribir("INSERT INTO DetectadosPRELog (FechaDeteccionECT, CarrilID, Tag) VALUES ('2026-03-10 08:30:00.1234567', 1, 'TAG1')")
                 Using f As New frmLogCarril()
                     f.Show()
                     ' The combo lists "--Ninguna--" followed by the two distinct alarm dates,
                     ' newest first; the three alarms share only two dates.
                     Assert.Equal({"--Ninguna--", "2026-03-02", "2026-03-01"}, f.cboFecha.Items.Cast(Of Object)().Select(Function(o) CStr(o)))
                     f.cboFecha.SelectedItem = "2026-03-01"
                     Assert.Equal(2, f.dgvAlarma.Rows.Count)
                     ' The label is expected to equal the highest Consecutivo in DetalleAlarma,
                     ' not the number of rows in the grid.
                     Assert.Equal(Numero("SELECT MAX(Consecutivo) FROM DetalleAlarma").ToString(), f.lblFilasEncontras.Text)

                     f.cboFechaOperacion.SelectedItem = "2026-03-05"
                     Assert.Equal(1, f.dgvOperacion.Rows.Count)

                     ' The range runs from one day to the next, which covers the log entry made at
                     ' midday on the first day.
                     f.dtpFechaInicioNavegacion.Value = New Date(2026, 3, 10) : f.dtpFechaFinNavegacion.Value = New Date(2026, 3, 11)
                     Clic(f.btnConsultarNavegacion)
                     Assert.Equal("edición de Turno", f.dgvNavegacion.Rows(0).Cells("Observacion").Value)

                     ' Start and end fall on the same day and the morning detection is still
                     ' found, so the end day counts as included.
                     f.dtpFechaInicioPreclasificado.Value = New Date(2026, 3, 10) : f.dtpFechaFinPreclasificado.Value = New Date(2026, 3, 10)
                     Clic(f.btnConsultarPreclasificado)
                     Assert.Equal("TAG1", f.dgvPre.Rows(0).Cells("Tag").Value)
                     ' Un rango sin filas vacía la cuadrícula.
                     f.dtpFechaInicioPreclasificado.Value = New Date(2026, 3, 11) : f.dtpFechaFinPreclasificado.Value = New Date(2026, 3, 11)
                     Clic(f.btnConsultarPreclasificado)
                     Assert.Equal(0, f.dgvPre.Rows.Count)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub frmReenvioTransacciones_MarcaAforosParaReenvio()
        EnUI(Sub()
                 Escribir("DELETE FROM Aforo")
                 ' All three aforos start as already sent (Enviado=1), so a resend shows up as
                 ' Enviado=0.
                 For Each fecha As String In {"2026-01-10 10:00:00", "2026-01-11 10:00:00", "2026-01-20 10:00:00"}
                     Escribir("INSERT INTO Aforo (Fecha, CarrilID, VehiculoID, Enviado) VALUES (@Fecha, 1, 'T01A', 1)", New SqlParameter("@Fecha", CDate(fecha)))
                 Next
                 Using f As New frmReenvioTransacciones(), d As New NegocioDialogos()
                     f.Show()
                     ' Three distinct dates give four entries. Pressing Reenviar before choosing
                     ' anything must be rejected.
                     Assert.Equal(4, f.cboFechaInicio.Items.Count)
                     Clic(f.btnReenviar)
                     Assert.Equal("Las fecha seleccionados no son válidos.", d.Mensajes.Last())

                     ' Start index 2 with end index 1 puts the start after the end, which must be
                     ' rejected.
                     f.cboFechaInicio.SelectedIndex = 2 : f.cboFechaFin.SelectedIndex = 1
                     Clic(f.btnReenviar)
                     Assert.Equal("La fecha inicio es mayor a la fecha fin", d.Mensajes.Last())

                     f.cboFechaInicio.SelectedIndex = 1 : f.cboFechaFin.SelectedIndex = 2
                     ' The count label updates as soon as both dates are chosen: indexes 1 and 2
                     ' cover the two earlier aforos.
                     Assert.Equal("Filas encontradas:2", f.lblFilasEncontradas.Text)
                     Clic(f.btnReenviar)
                     Assert.Equal("Proceso con Exito", d.Mensajes.Last())
                     ' Only the two aforos inside the range are marked for resending; the one
                     ' outside the range stays sent.
                     Assert.Equal(2, Numero("SELECT COUNT(*) FROM Aforo WHERE Enviado=0"))
                     Assert.True(CBool(Valor("SELECT Enviado FROM Aforo WHERE Fecha='2026-01-20 10:00:00'")))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub frmReset_InicializaMantieneRespaldaYRepara()
        EnUI(Sub()
                 Escribir("INSERT INTO ModoOperacion (Operacion, Impresiones, Tiempo, EsActivo) VALUES ('Modo reset',1,0,1)")
                 ' The nonzero folio and the rows in Aforo, Log and Tarifa give each button
                 ' something to change. The Tarifa rows differ only in Enproceso.
                 Escribir("INSERT INTO Folio (Folio, Secuencial, OperacionID, Sentido) VALUES (99, 9, 1, 'B')")
                 Escribir("INSERT INTO Aforo (Fecha, Enviado) VALUES ('2026-02-01 10:00:00', 1); INSERT INTO [Log] (UsuarioID, MenuID, Fecha) VALUES (1, 1, '2026-02-01 10:00:00')")
                 Escribir("INSERT INTO Tarifa (CasetaID, TramoID, TipoPagoID, VehiculoID, FechaInicio, FechaFin, Enproceso) VALUES (1, 1, 'RST', 'T01A', '2030-01-01', '2031-01-01', 1)")
                 Escribir("INSERT INTO Tarifa (CasetaID, TramoID, TipoPagoID, VehiculoID, FechaInicio, FechaFin, Enproceso) VALUES (1, 1, 'RST', 'T01M', '2030-01-01', '2031-01-01', 0)")
                 ' A new folder name for each run ensures that Assert.Single counts only the
                 ' backup made by this test.
                 Dim carpeta As String = Path.Combine(Path.GetTempPath(), "respaldo_" & Guid.NewGuid().ToString("N"))
                 ' The queued Ruta action answers the folder or file dialog that btnCopiarBase
                 ' opens.
                 Using d As New NegocioDialogos(NegocioDialogos.Ruta(carpeta))
                     ' The form is not in a Using block because btnReset may close it; EnUI
                     ' disposes any open form at the end.
                     Dim f As New frmReset()
                     f.Show()
                     Clic(f.btnMantanimiento)
                     Assert.Equal("Proceso con éxito", d.Mensajes.Last())
                     ' Maintenance must remove the Tarifa row left with Enproceso=1 (T01A) and
                     ' keep T01M.
                     Assert.Equal({"T01M"}, Tabla("SELECT VehiculoID FROM Tarifa WHERE TipoPagoID='RST'").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))

                     Clic(f.btnCopiarBase)
                     Assert.Equal("Base copiada con éxito", d.Mensajes.Last())
                     Assert.Single(Directory.GetFiles(carpeta, "Respaldo_al_*.bak"))

                     ' Respuesta answers the confirmation MessageBox: with No, the repair must not
                     ' report success.
                     d.Respuesta = DialogResult.No
                     Clic(f.bntArreglar)
                     Assert.False(f.txtEstatus.Text = "Base arreglada con éxito")
                     d.Respuesta = DialogResult.Yes
                     Clic(f.bntArreglar)
                     Assert.Equal("Base arreglada con éxito", f.txtEstatus.Text)

                     ' With No, the reset does nothing: the form stays visible and the folio
                     ' counters keep their values.
                     d.Respuesta = DialogResult.No
                     Clic(f.btnReset)
                     Assert.True(f.Visible)
                     Assert.NotEqual(0, Numero("SELECT COUNT(*) FROM Folio WHERE Folio<>0 OR Secuencial<>0"))
                     d.Respuesta = DialogResult.Yes
                     ' With Yes, Aforo and Log are emptied and every folio and secuencial is set
                     ' to 0.
                     Clic(f.btnReset)
                     Assert.Equal("Base inicializada con éxito", d.Mensajes.Last())
                     Assert.Equal(0, Numero("SELECT COUNT(*) FROM Aforo") + Numero("SELECT COUNT(*) FROM [Log]"))
                     Assert.Equal(0, Numero("SELECT COUNT(*) FROM Folio WHERE Folio<>0 OR Secuencial<>0"))
                     ' Or evaluates both sides; the form may end up either disposed or hidden.
                     Assert.True(f.IsDisposed Or Not f.Visible)
                 End Using
             End Sub)
    End Sub
End Class
