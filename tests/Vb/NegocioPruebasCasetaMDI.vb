Imports Administracion

''' <summary>
''' CasetaMDI y sus formularios incrustados: listar, buscar, dar de alta, editar y activar/desactivar
''' con los procedimientos stp_*, leyendo después la base.
''' </summary>
Public Class NegocioPruebasCasetaMDI
    ''' <summary>
    ''' CasetaMDI opened by EnMDI for the current test; Incrustado reads its panelbody to reach the
    ''' embedded screen. xUnit builds a new class instance for each Fact, so the field never carries
    ''' a window from one test into another.
    ''' </summary>
    Private _mdi As CasetaMDI

    ''' <summary>Corre la prueba en el hilo de interfaz con CasetaMDI abierto.</summary>
    Private Sub EnMDI(prueba As Action)
        ' The MDI is created and shown inside the EnUI lambda so that it belongs to the STA
        ' interface thread. When the prueba returns or throws, EnUI disposes every open form, this
        ' MDI included.
        EnUI(Sub()
                 _mdi = New CasetaMDI()
                 _mdi.Show()
                 prueba()
             End Sub)
    End Sub

    ''' <summary>
    ''' Clicks the menu button, then takes the first control of panelbody as the chosen screen. If
    ''' the button put some other form there, the cast throws InvalidCastException and the test
    ''' fails instead of driving the wrong screen.
    ''' </summary>
    Private Function Incrustado(Of T As Form)(boton As Button) As T
        Clic(boton)
        Return CType(_mdi.panelbody.Controls(0), T)
    End Function

    ''' <summary>
    ''' Linear scan that returns the index of the first row whose cell text equals valor, or -1.
    ''' Convert.ToString turns Nothing and DBNull into an empty string. Example: "901" in column 0
    ''' of the fourth row gives 3. Grids are reloaded after saves, so callers look the row up again
    ''' rather than keeping an old index.
    ''' </summary>
    Private Shared Function Renglon(grid As DataGridView, columna As Integer, valor As String) As Integer
        For i As Integer = 0 To grid.Rows.Count - 1
            If Convert.ToString(grid.Rows(i).Cells(columna).Value) = valor Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Calls the private grid handler directly with the grid as sender. DataGridViewCellEventArgs
    ''' takes the column first and then the row, the reverse of Rows(fila).Cells(columna).
    ''' CurrentCell is not moved, so the handler only gets the position from the event args.
    ''' </summary>
    Private Shared Sub ClicCelda(f As Form, manejador As String, grid As DataGridView, columna As Integer, fila As Integer)
        Invocar(f, manejador, grid, New DataGridViewCellEventArgs(columna, fila))
    End Sub

    ''' <summary>
    ''' The whole search term is placed in the box before the KeyUp handler runs. The filter
    ''' therefore sees the finished text at once, not one keystroke at a time; Keys.A is only what
    ''' the event args carry.
    ''' </summary>
    Private Shared Sub Teclear(f As Form, manejador As String, caja As TextBox, texto As String)
        caja.Text = texto
        Invocar(f, manejador, caja, New KeyEventArgs(Keys.A))
    End Sub

    ''' <summary>
    ''' One screen and one database are shared by every step, so each step starts from what the
    ''' previous one left. Row 901, saved inactive at the start, is toggled and then renamed at the
    ''' end.
    ''' </summary>
    <Fact>
    Public Sub FormCaseta_AltaDuplicadoBusquedaActivoYEdicion()
        EnMDI(Sub()
            Using d As New NegocioDialogos()
                Dim f As FormCaseta = Incrustado(Of FormCaseta)(_mdi.btncasetas)
                ' The caseta is saved inactive on purpose, so that the later click on column 2 can
                ' be seen turning it active.
                f.txtCasetaID.Text = "901" : f.txtcaseta.Text = "Caseta Norte" : f.chkactive.Checked = False
                Clic(f.btnsave)
                ' The test expects the message "1" after each successful save; d.Mensajes.Last()
                ' is the most recent MessageBox that NegocioDialogos closed.
                Assert.Equal("1", d.Mensajes.Last())
                Assert.Equal("Caseta Norte", Valor("SELECT Descripcion FROM Caseta WHERE CasetaID=901"))

                ' El mismo número otra vez: la llave primaria lo rechaza y queda una sola fila.
                f.txtCasetaID.Text = "901" : f.txtcaseta.Text = "Otra" : Clic(f.btnsave)
                ' A repeated CasetaID must produce some message other than "1". The count below
                ' confirms that the first row is still the only one.
                Assert.NotEqual("1", d.Mensajes.Last())
                Assert.Equal(1, Convert.ToInt32(Valor("SELECT COUNT(*) FROM Caseta WHERE CasetaID=901")))

                ' Nombre vacío: se avisa y no se escribe nada.
                f.txtCasetaID.Text = "902" : f.txtcaseta.Text = "" : Clic(f.btnsave)
                ' The empty-name check runs before any write, so CasetaID 902 never reaches the
                ' table.
                Assert.Equal("El campo caseta no puede ir vacío", d.Mensajes.Last())
                Assert.Equal(0, Convert.ToInt32(Valor("SELECT COUNT(*) FROM Caseta WHERE CasetaID=902")))

                ' After the search, every real row must contain "Norte" in column 1. IsNewRow is
                ' excluded because the grid's blank entry row holds no value.
                Teclear(f, "txtbuscar_KeyUp", f.txtbuscar, "Norte")
                Dim i As Integer = Renglon(f.dgvcaseta, 0, "901")
                Assert.True(i >= 0)
                Assert.All(f.dgvcaseta.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow),
                           Sub(r) Assert.Contains("Norte", CStr(r.Cells(1).Value)))

                ' In this grid, a click on column 2 toggles the active flag: the row was saved
                ' with False and must read True afterwards, both in the base and in the reloaded
                ' grid.
                ClicCelda(f, "dgvcaseta_CellMouseClick", f.dgvcaseta, 2, i)
                Assert.True(CBool(Valor("SELECT EsActivo FROM Caseta WHERE CasetaID=901")))
                Assert.True(CBool(f.dgvcaseta.Rows(Renglon(f.dgvcaseta, 0, "901")).Cells(2).Value))

                ' A click on column 3 loads the row for editing, so the next save updates CasetaID
                ' 901 instead of inserting. The row index is looked up again because the toggle
                ' reloaded the grid.
                ClicCelda(f, "dgvcaseta_CellMouseClick", f.dgvcaseta, 3, Renglon(f.dgvcaseta, 0, "901"))
                f.txtcaseta.Text = "Caseta Norte II"
                Clic(f.btnsave)
                Assert.Equal("Caseta Norte II", Valor("SELECT Descripcion FROM Caseta WHERE CasetaID=901"))
            End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub FormTramo_AltaBusquedaYEdicion()
        EnMDI(Sub()
            Using d As New NegocioDialogos()
                Dim f As FormTramo = Incrustado(Of FormTramo)(_mdi.btntramos)
                ' "x" is not numeric and must be rejected with the tramoID message before anything
                ' is saved.
                f.txtTramoID.Text = "x" : f.txttramo.Text = "Tramo Sur" : Clic(f.btnsave)
                Assert.Equal("El campo tramoID debe ser numérico", d.Mensajes.Last())

                f.txtTramoID.Text = "801" : f.txttramo.Text = "Tramo Sur" : Clic(f.btnsave)
                Assert.Equal("1", d.Mensajes.Last())
                Assert.Equal("Tramo Sur", Valor("SELECT Descripcion FROM Tramo WHERE TramoID=801"))

                Teclear(f, "txtbuscar_KeyUp", f.txtbuscar, "Sur")
                Dim i As Integer = Renglon(f.dgvtramo, 0, "801")
                Assert.True(i >= 0)
                ' Here column 2 loads the row for editing; in FormCaseta the same column toggles
                ' the active flag.
                ClicCelda(f, "dgvtramo_CellMouseClick", f.dgvtramo, 2, i)
                f.txttramo.Text = "Tramo Sur-Norte" : Clic(f.btnsave)
                Assert.Equal("Tramo Sur-Norte", Valor("SELECT Descripcion FROM Tramo WHERE TramoID=801"))

                ' Tras guardar la edición, lo siguiente es un alta.
                f.txtTramoID.Text = "802" : f.txttramo.Text = "Tramo Este" : Clic(f.btnsave)
                ' Tramo 801 still holds the edited name, which proves that the save of 802 was an
                ' insert and did not overwrite the row last edited.
                Assert.Equal("Tramo Sur-Norte", Valor("SELECT Descripcion FROM Tramo WHERE TramoID=801"))
                Assert.Equal("Tramo Este", Valor("SELECT Descripcion FROM Tramo WHERE TramoID=802"))
            End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub FormOperacion_AltaActivoYEdicion()
        EnMDI(Sub()
            Using d As New NegocioDialogos()
                Dim f As FormOperacion = Incrustado(Of FormOperacion)(_mdi.btnmodope)
                ' Each value is checked after the save: Impresiones 2, Tiempo 300 and the active
                ' flag.
                f.txtoperacion.Text = "Multimodal prueba" : f.nudimpresiones.Value = 2 : f.nudsleep.Value = 300 : f.chkactive.Checked = True
                Clic(f.btnsave)
                Assert.Equal("1", d.Mensajes.Last())
                ' OperacionID is assigned by the base, so the new row is found by its Operacion
                ' text.
                Dim fila As DataRow = Tabla("SELECT OperacionID, Impresiones, Tiempo, EsActivo FROM ModoOperacion WHERE Operacion='Multimodal prueba'").Rows(0)
                Assert.Equal(2, Convert.ToInt32(fila("Impresiones")))
                Assert.Equal(300, Convert.ToInt32(fila("Tiempo")))
                ' The id is kept as text so that Renglon can compare it with the grid cell; the
                ' same string is also used as a SQL parameter value.
                Dim id As String = fila("OperacionID").ToString()

                ' Column 4 toggles EsActivo: the mode was created active and must read False
                ' afterwards.
                ClicCelda(f, "dgvmodooperacion_CellClick", f.dgvmodooperacion, 4, Renglon(f.dgvmodooperacion, 0, id))
                Assert.False(CBool(Valor("SELECT EsActivo FROM ModoOperacion WHERE OperacionID=@id", New SqlParameter("@id", id))))

                ' Column 5 loads the row into the form; the filled txtoperacion confirms edit
                ' mode, so the save below updates Impresiones to 3 on the same OperacionID.
                ClicCelda(f, "dgvmodooperacion_CellClick", f.dgvmodooperacion, 5, Renglon(f.dgvmodooperacion, 0, id))
                Assert.Equal("Multimodal prueba", f.txtoperacion.Text)
                f.nudimpresiones.Value = 3 : Clic(f.btnsave)
                Assert.Equal(3, Convert.ToInt32(Valor("SELECT Impresiones FROM ModoOperacion WHERE OperacionID=@id", New SqlParameter("@id", id))))
            End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub FormCasetaTramo_AsignaTramoYActivo()
        EnMDI(Sub()
            ' Rows 911 and 811 are written directly to the base before the screen opens, so
            ' FormCasetaTramo loads them on startup.
            Escribir("INSERT INTO Caseta (CasetaID, Descripcion, EsActivo) VALUES (911,'Caseta Asignar',1)")
            Escribir("INSERT INTO Tramo (TramoID, Descripcion) VALUES (811,'Tramo Asignar')")
            Using d As New NegocioDialogos()
                Dim f As FormCasetaTramo = Incrustado(Of FormCasetaTramo)(_mdi.btnasignar)
                ' Selecting the caseta refills cmbtramo with the tramos that caseta can still
                ' take. Tramo 811 must be offered before the save and missing after it.
                f.cmbcaseta.SelectedValue = 911
                Assert.Contains(f.cmbtramo.Items.Cast(Of DataRowView)(), Function(r As DataRowView) CInt(r("Id")) = 811)
                f.cmbtramo.SelectedValue = 811 : f.chkactive.Checked = True
                Clic(f.btnsave)
                Assert.Equal("1", d.Mensajes.Last())
                ' Consecutivo is the key that the grid shows in column 0; it is used below both to
                ' find the row and to read Activo.
                Dim id As String = Valor("SELECT Consecutivo FROM CasetaTramo WHERE CasetaID=911 AND TramoID=811").ToString()
                ' Ya asignado: el tramo sale de la lista de esa caseta.
                f.cmbcaseta.SelectedValue = 911
                Assert.DoesNotContain(f.cmbtramo.Items.Cast(Of DataRowView)(), Function(r As DataRowView) CInt(r("Id")) = 811)

                ' Column 5 toggles Activo: the assignment was saved active and must read False
                ' afterwards.
                ClicCelda(f, "dgvtramocaseta_CellMouseClick", f.dgvtramocaseta, 5, Renglon(f.dgvtramocaseta, 0, id))
                Assert.False(CBool(Valor("SELECT Activo FROM CasetaTramo WHERE Consecutivo=@id", New SqlParameter("@id", id))))
            End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub FormDetalleOperacion_LigaPagoConModoYActivo()
        EnMDI(Sub()
            ' ActivarCaseta leaves 921 as the only active caseta, and the screen must show it as
            ' "CasetaID:921".
            ActivarCaseta(921, "Caseta Modos")
            Escribir("INSERT INTO TipoPago (TipoPagoID, Tipo, EsMarcacion, Activo, CasetaID, EsTemporal) VALUES ('EF','Efectivo',1,'Activo',921,0)")
            Escribir("INSERT INTO TipoPago (TipoPagoID, Tipo, EsMarcacion, Activo, CasetaID, EsTemporal) VALUES ('TE','Telepeaje',1,'Activo',921,0)")
            Escribir("INSERT INTO ModoOperacion (Operacion, Impresiones, Tiempo, EsActivo) VALUES ('Modal 921',1,0,1)")
            Escribir("INSERT INTO ModoOperacion (Operacion, Impresiones, Tiempo, EsActivo) VALUES ('Emergente 921',1,0,1)")
            ' Both modes get IDs assigned by the base, so they are read back by name. The second
            ' mode is only there to allow the switch that loads the payment types.
            Dim modo As Integer = Convert.ToInt32(Valor("SELECT OperacionID FROM ModoOperacion WHERE Operacion='Modal 921'"))
            Dim otro As Integer = Convert.ToInt32(Valor("SELECT OperacionID FROM ModoOperacion WHERE Operacion='Emergente 921'"))
            Using d As New NegocioDialogos()
                Dim f As FormDetalleOperacion = Incrustado(Of FormDetalleOperacion)(_mdi.Button1)
                Assert.Equal("CasetaID:921", f.lblCasetaID.Text)
                ' Los tipos de pago se cargan al cambiar de modo (al abrir el combo de tipos está vacío).
                f.cmbmodo.SelectedValue = otro : f.cmbmodo.SelectedValue = modo
                f.cmbtipo.SelectedValue = "EF" : f.chkactive.Checked = True
                Clic(f.btnsave)
                Assert.Equal("1", d.Mensajes.Last())
                ' The detail row is identified by caseta, payment type and mode together; its
                ' Consecutivo is the key the grid shows in column 0.
                Dim fila As DataRow = Tabla("SELECT Consecutivo, Activo FROM ModoOperacionDetalle WHERE CasetaID=921 AND TipoPagoID='EF' AND OperacionID=@modo", New SqlParameter("@modo", modo)).Rows(0)
                Assert.True(CBool(fila("Activo")))
                Dim i As Integer = Renglon(f.dgvoperacion, 0, fila("Consecutivo").ToString())
                ' Column 3 shows the payment description ("Efectivo"), not the "EF" key.
                Assert.Equal("Efectivo", f.dgvoperacion.Rows(i).Cells(3).Value)
                ' Column 5 toggles Activo on the detail that was just saved as active.
                ClicCelda(f, "dgvoperacion_CellMouseClick", f.dgvoperacion, 5, i)
                Assert.False(CBool(Valor("SELECT Activo FROM ModoOperacionDetalle WHERE Consecutivo=@Consecutivo", New SqlParameter("@Consecutivo", fila("Consecutivo")))))
            End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub FormAlarma_TiposYAlarmas()
        EnMDI(Sub()
            Using d As New NegocioDialogos()
                Dim f As FormAlarma = Incrustado(Of FormAlarma)(_mdi.btnalarma)
                ' The alarm type must exist first, because the alarms below need a TipoAlarmaID
                ' from cmbtipo.
                f.txttipo.Text = "Barrera prueba" : Clic(f.btnsavetipo)
                Assert.Equal("1", d.Mensajes.Last())
                ' The ID is kept as a string for the SQL parameters, and CInt turns it into the
                ' combo's value.
                Dim tipo As String = Valor("SELECT TipoAlarmaID FROM TipoAlarma WHERE Descripcion='Barrera prueba'").ToString()

                Teclear(f, "txtbuscartipo_KeyUp", f.txtbuscartipo, "Barrera prueba")
                ' Exactly one real row must match the search, which is why the click below can use
                ' row 0 without searching.
                Assert.Equal(1, f.dgvtipo.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                ' Column 2 of dgvtipo loads the type for editing, so the next btnsavetipo renames
                ' it instead of adding a new one.
                ClicCelda(f, "dgvtipo_CellClick", f.dgvtipo, 2, 0)
                f.txttipo.Text = "Barrera prueba 2" : Clic(f.btnsavetipo)
                Assert.Equal("Barrera prueba 2", Valor("SELECT Descripcion FROM TipoAlarma WHERE TipoAlarmaID=@tipo", New SqlParameter("@tipo", tipo)))

                ' El combo de tipos ya trae el tipo guardado.
                f.cmbtipo.SelectedValue = CInt(tipo) : f.txtalarma.Text = "Barrera no abre"
                Clic(f.btnsavealarma)
                Assert.Equal("1", d.Mensajes.Last())
                Dim alarma As String = Valor("SELECT AlarmaID FROM Alarma WHERE Descripcion='Barrera no abre' AND TipoAlarmaID=@tipo", New SqlParameter("@tipo", tipo)).ToString()

                Teclear(f, "txtbuscaralarma_KeyUp", f.txtbuscaralarma, "no abre")
                Dim i As Integer = Renglon(f.dgvalarma, 0, alarma)
                ' Column 2 of the alarm grid shows the type's current description, so the rename
                ' above must already be visible there.
                Assert.Equal("Barrera prueba 2", f.dgvalarma.Rows(i).Cells(2).Value)
                ' Column 4 of dgvalarma loads the alarm for editing.
                ClicCelda(f, "dgvalarma_CellClick", f.dgvalarma, 4, i)
                f.txtalarma.Text = "Barrera no cierra" : Clic(f.btnsavealarma)
                Assert.Equal("Barrera no cierra", Valor("SELECT Descripcion FROM Alarma WHERE AlarmaID=@alarma", New SqlParameter("@alarma", alarma)))

                ' Editar y cancelar: lo que sigue se guarda como alarma nueva.
                ClicCelda(f, "dgvalarma_CellClick", f.dgvalarma, 4, Renglon(f.dgvalarma, 0, alarma))
                ' Cancel leaves edit mode. The new text is saved as another alarm, while the
                ' earlier alarm keeps "Barrera no cierra".
                Clic(f.btncancelalarma)
                f.txtalarma.Text = "Barrera sin luz" : Clic(f.btnsavealarma)
                Assert.Equal("Barrera no cierra", Valor("SELECT Descripcion FROM Alarma WHERE AlarmaID=@alarma", New SqlParameter("@alarma", alarma)))
                ' The new alarm takes the type still selected in cmbtipo.
                Assert.Equal(tipo, Valor("SELECT TipoAlarmaID FROM Alarma WHERE Descripcion='Barrera sin luz'").ToString())

                ' An empty alarm name is rejected with a message.
                f.txtalarma.Text = "" : Clic(f.btnsavealarma)
                Assert.Equal("El campo nombre no puede ir vacío", d.Mensajes.Last())
            End Using
                 End Sub)
    End Sub
End Class
