Imports System.IO
Imports Administracion

''' <summary>
''' frmTarifa (alta, duplicado, edición, fechas con frmFecha, teclado numérico, importación de un
''' .sql) y frmConsultaTarifas (activar/desactivar con frmEstatus, eliminar con frmConfirmar,
''' regla de que siempre quede un periodo activo).
''' </summary>
Public Class NegocioPruebasTarifa
    ''' <summary>
    ''' The thirteen vehicle class codes the tariff form writes one row for. The tests compare
    ''' sorted row lists against this array and use its Length (13) as the expected row count for
    ''' one payment type.
    ''' </summary>
    Private Shared ReadOnly _clases As String() = {"T01A", "T01M", "T02B", "T02C", "T03B", "T03C", "T04B", "T04C", "T05C", "T06C", "T07C", "T08C", "T09C"}

    ''' <summary>
    ''' xUnit builds a new instance for every Fact, so this setup runs before each test. Emptying
    ''' Tarifa lets later counts, such as zero rows after a rejected save, be exact.
    ''' </summary>
    Public Sub New()
        Escribir("DELETE FROM Tarifa")
        ActivarCaseta(941, "Caseta Tarifas")
        ' Only Tramo 841 is checked. When it already exists, the CasetaTramo link and payment type
        ' PT941 are assumed to exist as well and are not inserted again.
        If Tabla("SELECT TramoID FROM Tramo WHERE TramoID=841").Rows.Count = 0 Then
            Escribir("INSERT INTO Tramo (TramoID, Descripcion) VALUES (841,'Tramo Tarifas')")
            Escribir("INSERT INTO CasetaTramo (CasetaID, TramoID, Activo) VALUES (941,841,1)")
            Escribir("INSERT INTO TipoPago (TipoPagoID, Tipo, EsMarcacion, Activo, CasetaID, EsTemporal) VALUES ('PT941','Pago tarifa',1,'Activo',941,0)")
        End If
    End Sub

    ''' <summary>Contesta frmFecha con la fecha y hora dadas.</summary>
    Private Shared Function Fecha(valor As Date) As Action(Of Form)
        ' The handler sets both the date picker and the time picker from the same value. That puts
        ' the hour of `valor` into the stored start, for example 08:00 for `inicio` in the first
        ' test.
        Return Sub(f As Form)
                   Dim ff As frmFecha = CType(f, frmFecha)
                   ff.dtpFecha.Value = valor
                   ff.dtpHora.Value = valor
                   Clic(ff.btnGuardar)
               End Sub
    End Function

    ''' <summary>
    ''' Writes the same text into all fifteen amount boxes: the thirteen class boxes plus txtL and
    ''' txtP. A test that needs one bad amount overwrites a single box afterwards.
    ''' </summary>
    Private Shared Sub Importes(f As frmTarifa, valor As String)
        For Each caja As TextBox In {f.txtT01A, f.txtT01M, f.txtT02B, f.txtT02C, f.txtT03B, f.txtT03C, f.txtT04B, f.txtT04C,
                                     f.txtT05C, f.txtT06C, f.txtT07C, f.txtT08C, f.txtT09C, f.txtL, f.txtP}
            caja.Text = valor
        Next
    End Sub

    ''' <summary>
    ''' Each answer is registered just before the click that opens a frmFecha. The first answer goes
    ''' to PictureBox1, the second to PictureBox2. The check on lblFechaInicio confirms that
    ''' PictureBox1 sets the start date.
    ''' </summary>
    Private Shared Sub Fechas(f As frmTarifa, d As NegocioDialogos, inicio As Date, fin As Date)
        d.Agregar(Fecha(inicio))
        Clic(f.PictureBox1)
        d.Agregar(Fecha(fin))
        Clic(f.PictureBox2)
    End Sub

    <Fact>
    Public Sub frmTarifa_AltaDuplicadoYEdicionConTeclado()
        EnUI(Sub()
            ' The start is tomorrow at 08:00, so it lies in the future and carries a non-zero time
            ' to check. The end is a year away, which keeps it after today as the save requires.
            Dim inicio As Date = Today.AddDays(1).AddHours(8)
            Dim fin As Date = Today.AddDays(365)
            Using f As New frmTarifa(), d As New NegocioDialogos()
                f.Show()
                Clic(f.btnNuevo)
                Fechas(f, d, inicio, fin)
                ' The label shows the start to the second, for example tomorrow followed by
                ' 08:00:00.
                Assert.Equal(inicio.ToString("yyyy-MM-dd HH:mm:ss"), f.lblFechaInicio.Text)
                Importes(f, "10")
                f.cboTipoPago.SelectedValue = "PT941"
                Clic(f.btnGuardar)
                Assert.Equal("Alta con éxito.", f.lblEstatus.Text)
                Dim filas As DataTable = Tabla("SELECT VehiculoID, Importe, Activo, Enproceso, FechaInicio FROM Tarifa WHERE TipoPagoID='PT941' AND CasetaID=941 AND TramoID=841")
                ' Both sides are sorted, so insertion order does not matter. The result must be
                ' exactly one row per class, with no extra row coming from the L or P boxes.
                Assert.Equal(_clases.OrderBy(Function(c) c), filas.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("VehiculoID"))).OrderBy(Function(c) c))
                ' A new tariff is expected to be stored inactive and not in process, with
                ' FechaInicio equal to the entered start, time included.
                Assert.All(filas.Rows.Cast(Of DataRow)(), Sub(r)
                                                              Assert.Equal(10D, CDec(r("Importe")))
                                                              Assert.False(CBool(r("Activo")))
                                                              Assert.False(CBool(r("Enproceso")))
                                                              Assert.Equal(inicio, CDate(r("FechaInicio")))
                                                          End Sub)

                ' La misma tarifa (pago y fecha de inicio) no se da de alta dos veces.
                Clic(f.btnNuevo)
                Fechas(f, d, inicio, fin)
                ' A different amount (11) with the same payment type and start date still counts
                ' as a duplicate.
                Importes(f, "11")
                f.cboTipoPago.SelectedValue = "PT941"
                Clic(f.btnGuardar)
                Assert.Equal("La tarifa para el tipo pago PT941 ya éxiste en la base de datos.", f.lblEstatus.Text)
                ' The count stays at 13, which shows the rejected duplicate wrote nothing.
                Assert.Equal(_clases.Length, Convert.ToInt32(Valor("SELECT COUNT(*) FROM Tarifa WHERE TipoPagoID='PT941'")))

                ' Edición: se elige la tarifa guardada y se cambia T01A con el teclado numérico; la del mismo
                ' pago en otra caseta queda como estaba.
                Escribir("INSERT INTO Tarifa (CasetaID, TramoID, TipoPagoID, VehiculoID, Importe, FechaInicio, FechaFin, Activo) VALUES (1, 1, 'PT941', 'T01A', 5, '2030-01-01', '2031-01-01', 1)")
                ' The combo text joins the payment ID with its status. "Inactivo" matches the
                ' Activo=0 that the new tariff was stored with. Choosing this item loads the
                ' stored amounts into the boxes.
                f.cboTipoPagoID.SelectedItem = "PT941-Inactivo"
                ' Parsing and then reformatting with the invariant culture makes the check
                ' independent of how the form formats the decimal. For example, "10" and "10.0000"
                ' both become "10.00".
                Assert.Equal("10.00", Decimal.Parse(f.txtT01A.Text).ToString("0.00", Globalization.CultureInfo.InvariantCulture))
                Clic(f.PictureTeclado)
                ' Single() fails if the keyboard did not open, or if more than one keyboard form
                ' is open.
                Dim teclado As frmTecladoNumerico = Application.OpenForms.OfType(Of frmTecladoNumerico)().Single()
                ' Calls the GotFocus handler directly so that txtT01A is the box the keyboard
                ' types into, without real focus.
                Invocar(f, "txtT01A_GotFocus", f.txtT01A, EventArgs.Empty)
                ' Clearing first means the keys 2 and 5 produce "25" instead of being appended to
                ' "10".
                f.txtT01A.Text = ""
                Clic(Hallar(teclado, "bt_2")) : Clic(Hallar(teclado, "bt_5"))
                Clic(Hallar(teclado, "btnCerrar"))
                Assert.Equal("25", f.txtT01A.Text)
                ' The button that opens the keyboard is expected to be enabled again after the
                ' keyboard closes.
                Assert.True(f.PictureTeclado.Enabled)
                Clic(f.btnGuardar)
                Assert.Equal("Edición con éxito.", f.lblEstatus.Text)
                ' All thirteen rows for caseta 941 must remain, none left in process, and only
                ' T01A takes the new 25.
                Assert.Equal(_clases.Length, Convert.ToInt32(Valor("SELECT COUNT(*) FROM Tarifa WHERE TipoPagoID='PT941' AND CasetaID=941 AND Enproceso=0")))
                Assert.Equal(25D, CDec(Valor("SELECT Importe FROM Tarifa WHERE TipoPagoID='PT941' AND CasetaID=941 AND VehiculoID='T01A'")))
                ' The PT941 row at caseta 1 was inserted before the edit. The edit must touch only
                ' caseta 941, so this row keeps amount 5 and stays active.
                Dim otra As DataRow = Tabla("SELECT Importe, Activo FROM Tarifa WHERE CasetaID=1").Rows(0)
                Assert.Equal(5D, CDec(otra("Importe"))) : Assert.True(CBool(otra("Activo")))
            End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub frmTarifa_RechazaFechaFinVencidaEImporteNoNumerico()
        EnUI(Sub()
            Using f As New frmTarifa(), d As New NegocioDialogos()
                f.Show()
                Clic(f.btnNuevo)
                Importes(f, "10")
                f.cboTipoPago.SelectedValue = "PT941"
                Clic(f.btnGuardar)   ' la fecha fin es hoy
                ' This rejection arrives as a message captured in d.Mensajes, not in lblEstatus.
                Assert.Equal("La fecha fin es menor o igual a la fecha actual.", d.Mensajes.Last())
                Fechas(f, d, Today.AddDays(1), Today.AddDays(30))
                ' One non-numeric box among the fifteen is enough to be refused, even with valid
                ' dates.
                f.txtT05C.Text = "diez"
                Clic(f.btnGuardar)
                Assert.Equal("Importe incorrecto.", d.Mensajes.Last())
                ' Neither failed attempt leaves a row behind. The exact zero relies on the
                ' constructor having emptied Tarifa.
                Assert.Equal(0, Convert.ToInt32(Valor("SELECT COUNT(*) FROM Tarifa")))
            End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub frmTarifa_EjesExcedentesPersonalizadosConFrmEdicionTarifa()
        EnUI(Sub()
                 Using f As New frmTarifa(), d As New NegocioDialogos()
                     f.Show()
                     Clic(f.btnNuevo)
                     Fechas(f, d, Today.AddDays(2), Today.AddDays(60))
                     Importes(f, "40")
                     f.cboTipoPago.SelectedValue = "PT941"
                     ' The handler answers the frmEdicionTarifa dialog that checking
                     ' chekPersonalizarEE opens. It sets only the light-axle box for A1 and the
                     ' heavy-axle box for C5P.
                     d.Agregar(Sub(v As Form)
                                   Dim e As frmEdicionTarifa = CType(v, frmEdicionTarifa)
                                   e.txtTarifaA1.Text = "3" : e.txtTarifaC5P.Text = "7"
                                   Clic(e.btnGuardar)
                               End Sub)
                     Clic(f.chekPersonalizarEE)
                     Assert.True(f.chekPersonalizarEE.Checked)
                     Clic(f.btnGuardar)
                     Assert.Equal("Alta con éxito.", f.lblEstatus.Text)
                 End Using
                 ' Read after the Using block, so the form has already been disposed and the
                 ' values come from the database alone.
                 Dim t As DataTable = Tabla("SELECT VehiculoID, ImporteEjeLigero, ImporteEjePesado, MEE FROM Tarifa WHERE TipoPagoID='PT941'")
                 Assert.Equal(_clases.Length, t.Rows.Count)
                 ' DataTable.Select filters by class. Indexing (0) throws if that class has no
                 ' row.
                 Dim clase As Func(Of String, DataRow) = Function(v) t.Select("VehiculoID='" & v & "'")(0)
                 ' A1 is stored on T01A as ImporteEjeLigero = 3, and C5P on T05C as
                 ' ImporteEjePesado = 7. The light-axle amount for T05C, which was not entered, is
                 ' stored as 0.
                 Assert.Equal(3D, CDec(clase("T01A")("ImporteEjeLigero")))
                 Assert.Equal(7D, CDec(clase("T05C")("ImporteEjePesado")))
                 Assert.Equal(0D, CDec(clase("T05C")("ImporteEjeLigero")))
                 ' With personalization checked, MEE is set on every class row, not only on the
                 ' rows that were edited.
                 Assert.All(t.Rows.Cast(Of DataRow)(), Sub(r) Assert.True(CBool(r("MEE"))))
             End Sub)
    End Sub

    <Fact>
    Public Sub frmTarifa_ImportaArchivoSql()
        EnUI(Sub()
            ' The valid script inserts two active rows, T01A at 55.5 and T01M at 20, for the test
            ' caseta.
            Dim archivo As String = Path.Combine(Path.GetTempPath(), "tarifas_prueba.sql")
            File.WriteAllText(archivo,
                "INSERT INTO Tarifa (CasetaID, TramoID, TipoPagoID, VehiculoID, Importe, FechaInicio, FechaFin, Activo, MEE, Enproceso) VALUES (941, 841, 'PT941', 'T01A', 55.5, '2030-01-01 00:00:00', '2031-01-01 00:00:00', 1, 0, 0);" & vbCrLf &
                "INSERT INTO Tarifa (CasetaID, TramoID, TipoPagoID, VehiculoID, Importe, FechaInicio, FechaFin, Activo, MEE, Enproceso) VALUES (941, 841, 'PT941', 'T01M', 20, '2030-01-01 00:00:00', '2031-01-01 00:00:00', 1, 0, 0);")
            ' An old row under another payment type. After a successful import only the two
            ' scripted rows must remain, so this row disappears.
            Escribir("INSERT INTO Tarifa (CasetaID, TramoID, TipoPagoID, VehiculoID, Importe, FechaInicio, FechaFin, Activo) VALUES (941, 841, 'VIEJA', 'T01A', 1, '2020-01-01', '2021-01-01', 1)")
            ' Un archivo cuyo script falla deja las tarifas como estaban.
            Dim malo As String = Path.Combine(Path.GetTempPath(), "tarifas_mal.sql")
            File.WriteAllText(malo, "INSERT INTO TablaQueNoExiste VALUES (1);")
            ' The two paths are handed to the file dialogs in order: the first import gets the
            ' failing script, the second gets the valid one.
            Using f As New frmTarifa(), d As New NegocioDialogos(NegocioDialogos.Ruta(malo), NegocioDialogos.Ruta(archivo))
                f.Show()
                ' Yes answers the confirmation prompt that each import asks before running.
                d.Respuesta = DialogResult.Yes
                Clic(f.btnImportar)
                ' StartsWith allows error detail to follow the fixed message text.
                Assert.StartsWith("Falla al insertar tabla tarifas.", d.Mensajes.Last())
                ' The old row is still present, so the failed script changed nothing.
                Assert.Equal(1, Convert.ToInt32(Valor("SELECT COUNT(*) FROM Tarifa WHERE TipoPagoID='VIEJA'")))
                Clic(f.btnImportar)
                Assert.Equal("Tarifas Actualizados con éxito.", d.Mensajes.Last())
            End Using
            ' Ordered by VehiculoID, T01A (55.5) comes first and T01M second. Exactly two rows
            ' means the old VIEJA row is gone.
            Dim t As DataTable = Tabla("SELECT VehiculoID, Importe FROM Tarifa ORDER BY VehiculoID")
            Assert.Equal(2, t.Rows.Count)
            Assert.Equal(55.5D, CDec(t.Rows(0)("Importe")))
            Assert.Equal("T01M", t.Rows(1)("VehiculoID"))
                 End Sub)
    End Sub

    ''' <summary>Contesta frmEstatus eligiendo el estatus dado.</summary>
    Private Shared Function Estatus(valor As String) As Action(Of Form)
        Return Sub(f As Form)
                   Dim fe As frmEstatus = CType(f, frmEstatus)
                   fe.cboActivo.SelectedItem = valor
                   Clic(fe.btnGuardar)
               End Sub
    End Function

    ''' <summary>
    ''' Finds the grid row whose FechaInicio cell text equals the given string. The cell must read
    ''' as "yyyy-MM-dd HH:mm:ss" for the match to work. The method then raises the click for that
    ''' row on the named button column. It throws if no row matches, so a wrong date fails the test
    ''' instead of silently doing nothing.
    ''' </summary>
    Private Shared Sub Accion(c As frmConsultaTarifas, boton As String, fechaInicio As String)
        For Each r As DataGridViewRow In c.dgvLista.Rows
            If CStr(r.Cells("FechaInicio").Value) = fechaInicio Then
                ' The current cell is moved to the same row as the event arguments, so code that
                ' reads the current row and code that reads the arguments see the same period.
                c.dgvLista.CurrentCell = r.Cells("FechaInicio")
                Invocar(c, "dgvLista_CellContentClick", c.dgvLista, New DataGridViewCellEventArgs(c.dgvLista.Columns(boton).Index, r.Index))
                Return
            End If
        Next
        Throw New Exception("No está el periodo " & fechaInicio)
    End Sub

    <Fact>
    Public Sub frmConsultaTarifas_SiempreQuedaUnPeriodoActivo()
        EnUI(Sub()
            ' Two periods, each with rows for T01A and T01M, give four rows. The 2030 period is
            ' active and the 2031 period is inactive.
            For Each p As String() In {New String() {"2030-01-01 00:00:00", "1"}, New String() {"2031-01-01 00:00:00", "0"}}
                For Each clase As String In {"T01A", "T01M"}
                    Escribir("INSERT INTO Tarifa (CasetaID, TramoID, TipoPagoID, VehiculoID, Importe, FechaInicio, FechaFin, Activo) VALUES (941, 841, 'PT941', @clase, 10, @FechaInicio, '2032-01-01 00:00:00', @Activo)",
                             New SqlParameter("@clase", clase), New SqlParameter("@FechaInicio", CDate(p(0))), New SqlParameter("@Activo", p(1) = "1"))
                Next
            Next
            ' Counts the active rows of one period across both classes. It returns 2 when the
            ' whole period is active and 0 when it is inactive.
            Dim activos As Func(Of String, Integer) = Function(f) Convert.ToInt32(Valor("SELECT COUNT(*) FROM Tarifa WHERE Activo=1 AND FechaInicio=@FechaInicio", New SqlParameter("@FechaInicio", CDate(f))))
            Using c As New frmConsultaTarifas(), d As New NegocioDialogos()
                c.Show()
                ' The grid shows one row per start date, not one per class.
                Assert.Equal(2, c.dgvLista.Rows.Count)

                d.Agregar(Estatus("Activo"))
                ' Activating 2031 while 2030 is still active is refused, so 2031 stays at zero
                ' active rows.
                Accion(c, "btnEditar", "2031-01-01 00:00:00")
                Assert.Equal("Ya existe una fecha de inicio activo. Favor de darlo de baja antes de continuar.", c.lblEstatus.Text)
                Assert.Equal(0, activos("2031-01-01 00:00:00"))

                d.Agregar(Estatus("Inactivo"))
                ' Deactivating the only active period is allowed, but the form warns that the new
                ' start date must be activated.
                Accion(c, "btnEditar", "2030-01-01 00:00:00")
                Assert.Equal(0, activos("2030-01-01 00:00:00"))
                Assert.Equal("Favor de activar la nueva fecha de inicio.", c.lblEstatus.Text)

                ' While no period is active, closing is refused and the form stays visible.
                Clic(c.btnClose)
                Assert.True(c.Visible)
                Assert.Equal("Debe activar una fecha de incio de tarifas.", c.lblEstatus.Text)

                d.Agregar(Estatus("Activo"))
                ' With 2030 now inactive, activating 2031 succeeds for both of its class rows.
                Accion(c, "btnEditar", "2031-01-01 00:00:00")
                Assert.Equal(2, activos("2031-01-01 00:00:00"))

                ' The handler confirms the deletion by clicking btnGuardar on frmConfirmar.
                d.Agregar(Sub(f As Form) Clic(CType(f, frmConfirmar).btnGuardar))
                ' Deleting the inactive 2030 period removes its rows for both classes and its grid
                ' row.
                Accion(c, "btnEliminar", "2030-01-01 00:00:00")
                Assert.Equal(0, Convert.ToInt32(Valor("SELECT COUNT(*) FROM Tarifa WHERE FechaInicio='2030-01-01 00:00:00'")))
                Assert.Equal(1, c.dgvLista.Rows.Count)

                Accion(c, "btnVer", "2031-01-01 00:00:00")
                ' The detail grid lists one row per class of the period. The new-row placeholder
                ' is excluded from the count.
                Assert.Equal(2, c.dgvListaDetalle.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
            End Using
                 End Sub)
    End Sub
End Class
