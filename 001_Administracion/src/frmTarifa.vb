Imports Negocio
Imports Negocio.Entidades

Namespace Administracion
Public Class frmTarifa
    ''' <summary>
    ''' Single shared instance handed out by Instancia; it is created on the first call and reused
    ''' by every later call.
    ''' </summary>
    Private Shared _instancia As frmTarifa
    ''' <summary>
    ''' Holds the Exception returned by helper functions such as ExisteTarifa, LlenarTarifa and
    ''' Guardar; Nothing means the step succeeded, so it is reset to Nothing before each new call is
    ''' checked.
    ''' </summary>
    Private _excepcion As Exception = Nothing
    Private _mensaje As String = String.Empty
    ''' <summary>
    ''' Text passed to frmEdicionTarifa when the axle-rate editor is opened from
    ''' chekPersonalizarEE_CheckedChanged.
    ''' </summary>
    Private _texto As String = "Los cambios se reflejaran al hacer clic en e botón guardar."
    ''' <summary>
    ''' True while a tariff loaded from cboTipoPagoID is being changed, False for a new one;
    ''' btnGuardar_Click uses it to require an existing record on edit and to refuse an existing
    ''' record on a new entry.
    ''' </summary>
    Private _edicion As Boolean
    ''' <summary>
    ''' Data-access object shared by every query, delete and update the form runs.
    ''' </summary>
    Private _datos As New ConexionDatos(True, 0)
    ''' <summary>
    ''' Scratch DataSet reused by each lookup; every query replaces it, so its contents are only
    ''' meaningful until the next method that queries the database.
    ''' </summary>
    Private _fuenteDatos As New DataSet
    Private _dataAdapter As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Scratch SQL text; each method overwrites it before use, so the initial value is replaced as
    ''' soon as any query runs.
    ''' </summary>
    Private _consulta As String = "Select * From Tarifa order by TipoPagoID asc"
    Private _seleccion As String = String.Empty
    Private _seleccionVista As String = String.Empty
    ''' <summary>
    ''' Staging table built by CrearTablaTarifa, filled with one row per vehicle class by
    ''' LlenarTarifa and written row by row by Guardar.
    ''' </summary>
    Private dataSetTarifa As New DataSet

    ''' <summary>
    ''' Per-vehicle axle rates returned by frmEdicionTarifa; a fresh empty DataSet means none have
    ''' been captured. SonDatosValidos checks it and ObtenerTarifaEEL reads from it.
    ''' </summary>
    Private _dataSetEjes As New DataSet
    ''' <summary>
    ''' Entity reused as a buffer: LlenarTarifa fills the shared fields and Guardar overwrites all
    ''' of them for every staged row before saving.
    ''' </summary>
    Private _tarifa As Tarifa
    Public _esSoloNumeros As Boolean
    ''' <summary>
    ''' Set by ObtenerFoco to the amount box that last received focus; the form passes itself to
    ''' frmTecladoNumerico, through which this public field is reachable.
    ''' </summary>
    Public _objetoTextBox As TextBox
    Public _esBotonDelete As Boolean


#Region "Mover form"
    ''' <summary>
    ''' Releasing the mouse capture lets the window manager take over the drag started by the
    ''' following SendMessage.
    ''' </summary>
    Private Declare Sub ReleaseCapture Lib "user32.DLL" ()

    Private Declare Sub SendMessage Lib "user32.DLL" Alias "SendMessage" (ByVal hWnd As IntPtr,
    ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)

    Const WM_SYSCOMMAND As Integer = &H112
    Const MOUSE_MOVE As Integer = &HF012

    ''' <summary>
    ''' Lets the user drag the form by its body: capture is released first, then a WM_SYSCOMMAND
    ''' with the MOUSE_MOVE code asks Windows to run its own move loop for this window handle.
    ''' </summary>
    Private Sub moverForm()
        ReleaseCapture()
        SendMessage(Me.Handle, WM_SYSCOMMAND, MOUSE_MOVE, 0)
    End Sub
#End Region
    ''' <summary>
    ''' Timestamp text produced by ObtenerFechaActual and copied into both date labels.
    ''' </summary>
    Dim fecha As String = String.Empty
    ''' <summary>
    ''' Builds the current time as yyyy-MM-dd HH:mm:ss by zero-padding each part, so month 3 becomes
    ''' "03" and hour 7 becomes "07". Start and end labels get the same value, and SonDatosValidos
    ''' rejects an end date that is not after today, so the user must pick an end date before
    ''' saving.
    ''' </summary>
    Private Sub ObtenerFechaActual()
        fecha = Now.Year.ToString.PadLeft(4, "0"c) + "-" + Now.Month.ToString.PadLeft(2, "0"c) + "-" + Now.Day.ToString.PadLeft(2, "0"c) + Space(1) +
        Now.Hour.ToString.PadLeft(2, "0"c) + ":" + Now.Minute.ToString.PadLeft(2, "0"c) + ":" + Now.Second.ToString.PadLeft(2, "0"c)
        lblFechaInicio.Text = fecha
        lblFechaFin.Text = fecha
    End Sub

    ''' <summary>
    ''' All setup is delegated to Inicializar so the same sequence of catalog loads runs once when
    ''' the form opens.
    ''' </summary>
    Private Sub frmTarifa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Inicializar()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Prepares a blank new tariff: reloads the active-tariff grid, resets both dates to now,
    ''' enables and clears the amount boxes and unlocks the key groups. Selecting index 0 of
    ''' cboTipoPagoID picks the "-Seleccionar--" placeholder, which
    ''' cboTipoPagoID_SelectedValueChanged ignores, so no stored tariff is loaded back.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        ObtenerCatalogoTarifas()

        ObtenerFechaActual()
        HabilitarCaja(True)
        LimpiarCaja(String.Empty)
        ' A new entry must not match an existing record; btnGuardar_Click stops with a message if
        ' ExisteTarifa finds one.
        _edicion = False

        btnGuardar.Enabled = True
        grpCaseta.Enabled = True
        grpVigencia.Enabled = True
        grpVigencia.Enabled = True
        grpPago.Enabled = True

        ' If the box was checked, unchecking it raises chekPersonalizarEE_CheckedChanged, which
        ' re-enables txtL and txtP for manual axle amounts.
        chekPersonalizarEE.Checked = False
        ' Drops any axle rates captured for the previous tariff so LlenarTarifa cannot reuse them.
        _dataSetEjes = New DataSet

        If cboTipoPagoID.Items.Count > 0 Then cboTipoPagoID.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Abandons the current entry: reloads the grid and dates, disables the amount boxes and Save,
    ''' and returns cboTipoPagoID to its placeholder, leaving the form as it is after startup.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click

        ObtenerCatalogoTarifas()
        ObtenerFechaActual()

        HabilitarCaja(False)
        _edicion = False
        btnGuardar.Enabled = False
        grpCaseta.Enabled = True
        grpVigencia.Enabled = True
        grpPago.Enabled = True

        chekPersonalizarEE.Checked = False
        _dataSetEjes = New DataSet

        If cboTipoPagoID.Items.Count > 0 Then
            cboTipoPagoID.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Saves in stages: validate the input, check whether the key already exists, stage 13 rows,
    ''' insert them flagged Enproceso=1, and on an edit delete the old rows and carry their Activo
    ''' status over. Finally it clears Enproceso on the new rows. Any failure shows a message and
    ''' stops at that stage.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        'Este evento confirma los cambios a las tarifas
        'Guarda los datos de la tarifa en la tabla temporal
        If Not SonDatosValidos() Then Exit Sub

        ' cboTipoPago shows the TipoPagoID column, so its text is the payment-type key used in
        ' every statement below.
        Dim pagoID As String = cboTipoPago.Text
        Dim existe As Boolean = False
        Dim casetaID As Integer = CInt(Me.cboCasetaID.SelectedValue)
        Dim tramoID As Integer = CInt(Me.cboTramoID.SelectedValue)
        ' The key checked is caseta, tramo, payment type and the start-date text; existe comes
        ' back through the ByRef argument, and a non-Nothing result means the lookup itself
        ' failed.
        _excepcion = ExisteTarifa(casetaID, tramoID, lblFechaInicio.Text, pagoID, existe)
        If _excepcion IsNot Nothing Then
            MessageBox.Show(_excepcion.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' An edit must find the record it loaded, and a new entry must not find one; either
        ' mismatch stops before anything is written.
        If _edicion And Not existe Then
            lblEstatus.Text = "La tarifa para el tipo pago " & pagoID & " no éxiste en la base de datos."
            Exit Sub
        End If

        If Not _edicion And existe Then
            lblEstatus.Text = "La tarifa para el tipo pago " & pagoID & " ya éxiste en la base de datos."
            Exit Sub
        End If

        'Siempre se va a dar de alta con estatus 0 = Inactivo
        If Not existe Then lblActivo.Text = 0

        _excepcion = Nothing

        ' Rebuilds dataSetTarifa from the form, one row per vehicle class; a conversion error
        ' comes back as an Exception rather than being thrown.
        _excepcion = LlenarTarifa()
        If _excepcion IsNot Nothing Then
            MessageBox.Show(_excepcion.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        _excepcion = Nothing
        ' Inserts the staged rows one at a time with Enproceso=1 and Activo=0, so until the final
        ' update they are kept apart from the live rows of the same key.
        _excepcion = Guardar(Me.dataSetTarifa)

        If _excepcion IsNot Nothing Then
            MessageBox.Show("No se cargo la tarifa " & pagoID & " Causa: " & _excepcion.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Guardar stops at the first failed insert, leaving the earlier rows of this save in
            ' the table; deleting every Enproceso=1 row for this payment type removes them,
            ' whatever their caseta or tramo.
            _consulta = "Delete from tarifa where TipoPagoID='" & pagoID & "' and Enproceso=1"
            _excepcion = Nothing
            _excepcion = _datos.ProcesarDatosTarifa(_consulta)
            If _excepcion IsNot Nothing Then
                MessageBox.Show("No se cargo la tarifa " & pagoID & " Causa: " & _excepcion.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                Exit Sub
            End If

        Else
            ' IIf picks the wording from _edicion: "Edición" for an update, "Alta" for a new
            ' tariff.
            lblEstatus.Text = IIf(_edicion, "Edición", "Alta") & " con éxito."

            ' On an edit the new rows already exist beside the old ones. The old rows
            ' (Enproceso=0) must be deleted before the final update clears Enproceso on the new
            ' rows; after that update both sets would carry Enproceso=0 and could no longer be
            ' told apart.
            If _edicion And existe Then
                '---------------------------
                _consulta = "Delete from tarifa where TipoPagoID='" & pagoID & "' and CasetaID=" & casetaID & " and TramoID=" & tramoID & " and FechaInicio='" & lblFechaInicio.Text & "' and Enproceso=0"
                _excepcion = Nothing
                _excepcion = _datos.ProcesarDatosTarifa(_consulta)
                If _excepcion IsNot Nothing Then
                    MessageBox.Show(_excepcion.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                'Preservar el estatus de la tarifa
                _consulta = "Update tarifa Set Activo=" & lblActivo.Text & " where TipoPagoID='" & pagoID & "' and CasetaID=" & casetaID & " and TramoID=" & tramoID & " and FechaInicio='" & lblFechaInicio.Text & "'"
                ' The Activo value in lblActivo was taken from the loaded rows by
                ' cboTipoPagoID_SelectedValueChanged. Copying it onto the new rows, which Guardar
                ' inserted with Activo False, keeps an active tariff active after it is edited.
                _excepcion = Nothing
                _excepcion = _datos.ProcesarDatosTarifa(_consulta)
                If _excepcion IsNot Nothing Then
                    MessageBox.Show(_excepcion.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                '--------------------------------
            End If

            ' Clearing Enproceso marks the staged rows of this payment type as the current ones;
            ' for a new tariff this is the only step after the inserts.
            _consulta = "Update Tarifa Set Enproceso=0 where TipoPagoID='" & pagoID & "' and Enproceso=1"
            _excepcion = Nothing
            _excepcion = _datos.ProcesarDatosTarifa(_consulta)
            If _excepcion IsNot Nothing Then
                MessageBox.Show(_excepcion.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                ' After a successful save the amount boxes are cleared and disabled and the lists
                ' are reloaded, so the grid shows the stored data.
                RefrescarCatalogos()
                btnGuardar.Enabled = False
                grpCaseta.Enabled = True
                grpVigencia.Enabled = True
                grpPago.Enabled = True
                grpVigencia.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reloads the tramo list for the selected caseta. While the combo is being bound,
    ''' SelectedValue may not yet be a number and the conversion throws; the empty Catch ignores
    ''' that, and the event fires again once a real value is selected.
    ''' </summary>
    Private Sub cboCasetaID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCasetaID.SelectedIndexChanged
        Try
            Dim casetaID As Integer = Convert.ToInt32(Me.cboCasetaID.SelectedValue)
            ObtenerCasetaTramo(casetaID)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lazy creation on the first request; later calls return the same instance, so its fields,
    ''' such as _edicion and the staged tables, persist across calls.
    ''' </summary>
    Public Shared Function Instancia() As frmTarifa
        If _instancia Is Nothing Then
            _instancia = New frmTarifa
        End If
        Return _instancia
    End Function

    ''' <summary>
    ''' Resets the status label to 0 and shows the status text as "Inactivo".
    ''' </summary>
    Private Sub IniciarEstatus()
        lblActivo.Text = 0
        If lblActivo.Text = 0 Then lblEstatusTexto.Text = "Inactivo"
    End Sub

    ''' <summary>
    ''' The load order matters. The tariff grid and payment types are loaded first. The
    ''' ObtenerTipoPagoID call at this point exits at once, because cboCasetaID has no text yet.
    ''' Binding the casetas then raises SelectedIndexChanged, which loads the tramos. When at least
    ''' one caseta exists, the tramos are loaded again explicitly, the staging table is created and
    ''' the payment-type list is refilled for the selected caseta.
    ''' </summary>
    Private Sub Inicializar()
        _dataSetEjes = New DataSet
        Me.lblEstatus.Text = ""

        lblActivo.Text = 0
        If lblActivo.Text = 0 Then lblEstatusTexto.Text = "Inactivo"

        ObtenerFechaActual()
        LimpiarCaja("")

        ObtenerCatalogoTarifas()
        ObtenerCatalogoPago()
        ObtenerTipoPagoID()
        HabilitarCaja(False)
        ObtenerCasetaID()

        If cboCasetaID.Items.Count > 0 Then
            ' SelectedValue holds the CasetaID column set as ValueMember in ObtenerCasetaID,
            ' converted implicitly to Integer.
            Dim casetaId As Integer = cboCasetaID.SelectedValue

            ObtenerCasetaTramo(casetaId)
            btnGuardar.Enabled = False

            ' dataSetTarifa gets its schema only here; if no caseta was loaded it has no table,
            ' and LlenarTarifa then fails on Tables(0) and returns that exception.
            CrearTablaTarifa()
            ObtenerTipoPagoID()
        End If

    End Sub

    ''' <summary>
    ''' Highlights the focused amount box and remembers it in _objetoTextBox; PerderFoco restores
    ''' the white background.
    ''' </summary>
    Private Sub ObtenerFoco(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, TextBox).BackColor = Color.LightGoldenrodYellow
        _objetoTextBox = CType(sender, TextBox)
    End Sub

    Private Sub PerderFoco(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, TextBox).BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Returns True only when the DataSet exists, has at least one table and its first table has at
    ''' least one row. Any exception while checking also yields False, so callers treat it as "no
    ''' data".
    ''' </summary>
    Private Function EsFuenteDatosValido(datSet As DataSet) As Boolean
        Try
            If datSet Is Nothing Then Return False
            If datSet.Tables.Count <= 0 Then Return False
            If datSet.Tables(0).Rows.Count <= 0 Then Return False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clears the form after a save, discards the axle rates and reloads the grid and both
    ''' payment-type lists with the amount boxes disabled.
    ''' </summary>
    Private Sub RefrescarCatalogos()
        LimpiarCaja("")
        chekPersonalizarEE.Checked = False
        _dataSetEjes = New DataSet

        ObtenerCatalogoTarifas()
        ObtenerCatalogoPago()
        ObtenerTipoPagoID()
        HabilitarCaja(False)

    End Sub

    ''' <summary>
    ''' Loads the payment types allowed for entry; DisplayMember and ValueMember are both
    ''' TipoPagoID, so Text and SelectedValue hold the same key. If the query returns no rows, the
    ''' previous binding is left in place.
    ''' </summary>
    Private Sub ObtenerCatalogoPago()
        Try
            _consulta = "Select * From TipoPago where EsMarcacion=1 And Activo='Activo' order by 1;"
            _fuenteDatos = New DataSet
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)

            If Not EsFuenteDatosValido(_fuenteDatos) Then Exit Sub

            Me.cboTipoPago.DataSource = _fuenteDatos.Tables(0)
            Me.cboTipoPago.DisplayMember = "TipoPagoID"
            Me.cboTipoPago.ValueMember = "TipoPagoID"

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' With no payment type, lists every active tariff row. With one, lists only the rows for that
    ''' type with the given Activo value (0 by default). The result is bound read-only and sorted by
    ''' TipoPagoID. An empty result exits early, leaving the grid and the row count as they were.
    ''' </summary>
    Public Sub ObtenerCatalogoTarifas(Optional ByVal tipoPagoID As String = "", Optional ByVal activo As Integer = 0)
        Try
            _consulta = "Select CasetaID,TramoID,TipoPagoID,VehiculoID,Importe,ImporteEjeLigero,ImporteEjePesado,FechaInicio,FechaFin,Activo,FechaCarga as FechaAlta,MEE From tarifa where Activo=1 order by TipoPagoID asc"

            If Not String.IsNullOrEmpty(tipoPagoID) Then
                _consulta = "Select CasetaID,TramoID,TipoPagoID,VehiculoID,Importe,ImporteEjeLigero,ImporteEjePesado,FechaInicio,FechaFin,Activo,FechaCarga as FechaAlta,MEE From tarifa where TipoPagoID='" & tipoPagoID & "' And Activo=" & activo & " order by TipoPagoID asc"
            End If

            _fuenteDatos = New DataSet
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)

            If Not EsFuenteDatosValido(_fuenteDatos) Then Exit Sub
            Me.dvLista.Table = _fuenteDatos.Tables(0)
            Me.dvLista.Table.TableName = "Lista"

            Me.dvLista.AllowDelete = False
            Me.dvLista.AllowEdit = False
            Me.dvLista.AllowNew = False
            Me.dvLista.Sort = "TipoPagoID"

            Me.dgvLista.DataSource = Me.dvLista

            ' Counts the rows of the underlying table, not of the view, so a RowFilter set later
            ' does not change this figure.
            Me.lblFilasEncontradas.Text = "Regs. " & Me.dvLista.Table.Rows.Count
            GenerarFormatoGrid(Me.dgvLista)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Takes the caseta id from the text before the first hyphen of the "id-description" display
    ''' text, so "12-Norte" gives "12". It then lists each distinct payment type with an "-Activo"
    ''' or "-Inactivo" suffix; a type with rows in both states appears twice. With no hyphen,
    ''' Substring receives -1 and throws, and the Catch shows the message.
    ''' </summary>
    Private Sub ObtenerTipoPagoID()
        Try
            Dim cadenaOp As String = cboCasetaID.Text
            If String.IsNullOrEmpty(cadenaOp) Then Exit Sub

            Dim casetaID As String = cadenaOp.Substring(0, cadenaOp.IndexOf("-"))

            _consulta = "select Distinct TipoPagoId + '-' + Case Cast(Activo as varchar) when '1' then 'Activo' else 'Inactivo' end TipoPagoID from tarifa where CasetaID=" & casetaID & "  order by 1 asc"
            _fuenteDatos = New DataSet
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)

            If Not EsFuenteDatosValido(_fuenteDatos) Then Exit Sub
            ' The list is cleared only after the query returned rows; with no rows the previous
            ' items stay.
            If cboTipoPagoID.Items.Count > 0 Then cboTipoPagoID.Items.Clear()
            ' Index 0 is the placeholder; cboTipoPagoID_SelectedValueChanged ignores an index of 0
            ' or less, so choosing it loads nothing.
            Me.cboTipoPagoID.Items.Add("-Seleccionar--")

            For Each fila As DataRow In _fuenteDatos.Tables(0).Rows
                Me.cboTipoPagoID.Items.Add(fila("TipoPagoID"))
            Next

            If cboTipoPagoID.Items.Count > 0 Then
                cboTipoPagoID.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Binds the active casetas, showing "CasetaID-Descripcion". ObtenerTipoPagoID relies on that
    ''' display format to read the id, and assigning the DataSource raises
    ''' cboCasetaID_SelectedIndexChanged, which loads the tramos.
    ''' </summary>
    Private Sub ObtenerCasetaID()
        Try
            _consulta = "select CasetaID, (Cast(CasetaID as Varchar(10)) + '-' + Descripcion) as Caseta From Caseta where EsActivo=1 order by CasetaID asc"
            _fuenteDatos = New DataSet
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)

            If Not EsFuenteDatosValido(_fuenteDatos) Then
                Exit Sub
            End If

            Me.cboCasetaID.DataSource = _fuenteDatos.Tables(0)
            Me.cboCasetaID.DisplayMember = "Caseta"
            Me.cboCasetaID.ValueMember = "CasetaID"

            If cboTipoPagoID.Items.Count > 0 Then
                cboTipoPagoID.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Lists the tramos linked to a caseta as "TramoID-Descripcion" in ascending id order. The old
    ''' binding is dropped first, so a caseta without tramos leaves the combo empty, which
    ''' SonDatosValidos then rejects.
    ''' </summary>
    Private Sub ObtenerCasetaTramo(casetaID As Integer)
        Try

            _consulta = "Select CT.TramoID, (Cast(CT.TramoID As Varchar(10)) + '-'+ T.Descripcion) as Tramo  From casetaTramo CT Inner Join Tramo T On CT.TramoID=T.TramoID where CT.CasetaID=" & casetaID & " order by CT.TramoID asc"

            If Me.cboTramoID.Items.Count > 0 Then
                Me.cboTramoID.DataSource = Nothing
            End If

            _fuenteDatos = New DataSet
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)

            If Not EsFuenteDatosValido(_fuenteDatos) Then
                lblEstatus.Text = "La caseta " & casetaID & " no tiene asignado ningún tramo."
                Exit Sub
            End If

            Me.cboTramoID.DataSource = _fuenteDatos.Tables(0)
            Me.cboTramoID.DisplayMember = "Tramo"
            Me.cboTramoID.ValueMember = "TramoID"

            If cboTramoID.Items.Count > 0 Then
                cboTramoID.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Sets alternating row colours and a 12-point font on the grid; called after each rebinding in
    ''' ObtenerCatalogoTarifas.
    ''' </summary>
    Private Sub GenerarFormatoGrid(ByVal dgvLista As DataGridView)
        Try
            With dgvLista
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.SkyBlue
                .AlternatingRowsDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
                .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the row of the current cell before branching on the column name. When no cell is
    ''' current, CurrentCell is Nothing and the exception is caught and shown.
    ''' </summary>
    Private Sub ObtenerFilaGrid(proceso As String)
        Try
            Dim filaActual As Integer = Me.dgvLista.CurrentCell.RowIndex
            If filaActual < 0 Then Exit Sub

            Select Case proceso
                Case "btnEditar"

                Case "btnCotejo"

            End Select

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables the manual axle boxes; they are disabled while per-vehicle axle rates
    ''' from the editor are in use.
    ''' </summary>
    Private Sub ActivarEE(activar As Boolean)
        txtL.Enabled = activar
        txtP.Enabled = activar
    End Sub

    ''' <summary>
    ''' Writes the given text into every amount box, returns cboTipoPago to its first item, and
    ''' resets the status to 0 / "Inactivo"; callers pass an empty string to clear.
    ''' </summary>
    Private Sub LimpiarCaja(limpiar As String)
        If cboTipoPago.SelectedIndex > 0 Then
            cboTipoPago.SelectedIndex = 0
        End If
        txtT01M.Text = limpiar
        txtT01A.Text = limpiar
        txtT02B.Text = limpiar
        txtT02C.Text = limpiar
        txtT03B.Text = limpiar
        txtT03C.Text = limpiar
        txtL.Text = limpiar
        txtP.Text = limpiar
        txtT04B.Text = limpiar
        txtT04C.Text = limpiar
        txtT05C.Text = limpiar
        txtT06C.Text = limpiar
        txtT07C.Text = limpiar
        txtT08C.Text = limpiar
        txtT09C.Text = limpiar
        lblActivo.Text = 0

        If lblActivo.Text = 0 Then lblEstatusTexto.Text = "Inactivo"
    End Sub

    ''' <summary>
    ''' Callers pass True or False, which Visual Basic converts on each Enabled assignment; focus
    ''' then moves to txtT01A so typing can start at the first vehicle class.
    ''' </summary>
    Private Sub HabilitarCaja(habilitar As String)
        txtT01A.Enabled = habilitar
        txtT01M.Enabled = habilitar
        txtT02B.Enabled = habilitar
        txtT02C.Enabled = habilitar
        txtT03B.Enabled = habilitar
        txtT03C.Enabled = habilitar
        txtT04B.Enabled = habilitar
        txtT04C.Enabled = habilitar
        txtT05C.Enabled = habilitar
        txtT06C.Enabled = habilitar
        txtT07C.Enabled = habilitar
        txtT08C.Enabled = habilitar
        txtT09C.Enabled = habilitar
        txtL.Enabled = habilitar
        txtP.Enabled = habilitar

        chekPersonalizarEE.Enabled = habilitar
        txtT01A.Focus()
    End Sub

    ''' <summary>
    ''' Enter (character 13) is marked as handled so the box does not process it, and a Tab is sent
    ''' instead, moving focus through the amount boxes in tab order.
    ''' </summary>
    Private Sub SimularTab(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Returns False after showing the first problem found, checked in this order: custom axle
    ''' rates that were never captured, no payment types, end date not after today, no caseta, no
    ''' tramo, any empty amount box, and finally any non-numeric amount. The dates are parsed from
    ''' the label text in the yyyy-MM-dd HH:mm:ss format that the form writes.
    ''' </summary>
    Private Function SonDatosValidos() As Boolean
        Dim fechaInicio As Date = lblFechaInicio.Text
        Dim fechaFin As Date = lblFechaFin.Text

        Dim importeT01A As String = IIf(String.IsNullOrEmpty(txtT01A.Text), "0", txtT01A.Text)
        Dim importeT01M As String = IIf(String.IsNullOrEmpty(txtT01M.Text), "0", txtT01M.Text)
        Dim importeT02C As String = IIf(String.IsNullOrEmpty(txtT02C.Text), "0", txtT02C.Text)
        Dim importeT02B As String = IIf(String.IsNullOrEmpty(txtT02B.Text), "0", txtT02B.Text)
        Dim importeT03B As String = IIf(String.IsNullOrEmpty(txtT03B.Text), "0", txtT03B.Text)
        Dim importeT03C As String = IIf(String.IsNullOrEmpty(txtT03C.Text), "0", txtT03C.Text)
        Dim importeT04C As String = IIf(String.IsNullOrEmpty(txtT04C.Text), "0", txtT04C.Text)
        Dim importeT04B As String = IIf(String.IsNullOrEmpty(txtT04B.Text), "0", txtT04B.Text)
        Dim importeT05C As String = IIf(String.IsNullOrEmpty(txtT05C.Text), "0", txtT05C.Text)
        Dim importeT06C As String = IIf(String.IsNullOrEmpty(txtT06C.Text), "0", txtT06C.Text)
        Dim importeT07C As String = IIf(String.IsNullOrEmpty(txtT07C.Text), "0", txtT07C.Text)
        Dim importeT08C As String = IIf(String.IsNullOrEmpty(txtT08C.Text), "0", txtT08C.Text)
        Dim importeT09C As String = IIf(String.IsNullOrEmpty(txtT09C.Text), "0", txtT09C.Text)
        Dim importeL As String = IIf(String.IsNullOrEmpty(txtL.Text), "0", txtL.Text)
        Dim importeP As String = IIf(String.IsNullOrEmpty(txtP.Text), "0", txtP.Text)

        'Valida que todos los importes se hallan capturado
        Dim _mensaje As String = ""

        ' This check uses the data layer's own EsFuenteDatosValido on the axle DataSet; it applies
        ' only while per-vehicle axle rates are chosen.
        If chekPersonalizarEE.Checked AndAlso Not _datos.EsFuenteDatosValido(_dataSetEjes) Then
            _mensaje = "Tarifa Ejes excedentes no capturada."
        Else
            If (cboTipoPago.Items.Count <= 0) Then
                _mensaje = "El tipo de pago está vació."
            ElseIf (Date.Compare(fechaFin.Date, Now.Date) <= 0) Then
                _mensaje = "La fecha fin es menor o igual a la fecha actual."
            ElseIf cboCasetaID.Items.Count <= 0 Then
                _mensaje = "El número de caseta no es válido"
            ElseIf cboTramoID.Items.Count <= 0 Then
                _mensaje = "El número de tramo no es válido"
            ElseIf (txtT01A.Text.Length <= 0 Or txtT01M.Text.Length <= 0 Or txtT02C.Text.Length <= 0 Or
                txtT02B.Text.Length <= 0 Or txtT03B.Text.Length <= 0 Or txtT03C.Text.Length <= 0 Or
                txtT04C.Text.Length <= 0 Or txtT04B.Text.Length <= 0 Or txtT05C.Text.Length <= 0 Or
                txtT06C.Text.Length <= 0 Or txtT07C.Text.Length <= 0 Or txtT08C.Text.Length <= 0 Or
                txtT03C.Text.Length <= 0 Or txtT09C.Text.Length <= 0 Or
                txtL.Text.Length <= 0 Or txtP.Text.Length <= 0) Then
                _mensaje = "Falta capturar importe de la clase vehícular."
            End If
        End If

        'Salir indicando que faltan datos
        If Not String.IsNullOrEmpty(_mensaje) Then
            MessageBox.Show(_mensaje, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If Not String.IsNullOrEmpty(_mensaje) Then
            MessageBox.Show(_mensaje, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        'Valida que los importes sea numéricos
        If Not IsNumeric(txtT01A.Text) Or
           Not IsNumeric(txtT01M.Text) Or
           Not IsNumeric(txtT02C.Text) Or
           Not IsNumeric(txtT02B.Text) Or
           Not IsNumeric(txtT03B.Text) Or
           Not IsNumeric(txtT03C.Text) Or
           Not IsNumeric(txtT04C.Text) Or
           Not IsNumeric(txtT04B.Text) Or
           Not IsNumeric(txtT05C.Text) Or
           Not IsNumeric(txtT06C.Text) Or
           Not IsNumeric(txtT07C.Text) Or
           Not IsNumeric(txtT08C.Text) Or
           Not IsNumeric(txtT03C.Text) Or
           Not IsNumeric(txtT09C.Text) Or
           Not IsNumeric(txtL.Text) Or
           Not IsNumeric(txtP.Text) Then
            ' IsNumeric accepts any text Visual Basic can convert to a number, which matches the
            ' CDec conversions that LlenarTarifa and Guardar perform later.
            _mensaje = "Importe incorrecto."
        End If

        'Salir indicando que faltan datos
        If Not String.IsNullOrEmpty(_mensaje) Then
            MessageBox.Show(_mensaje, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Defines the staging schema with typed columns. Because Importe and the axle columns are
    ''' Decimal, assigning box text to them converts it on assignment, and text that cannot be
    ''' converted raises an exception inside LlenarTarifa.
    ''' </summary>
    Private Sub CrearTablaTarifa()
        dataSetTarifa = New DataSet
        dataSetTarifa.Tables.Add("Tarifa")

        dataSetTarifa.Tables(0).Columns.Add("CasetaID")
        dataSetTarifa.Tables(0).Columns("CasetaID").DataType = System.Type.GetType("System.Int32")

        dataSetTarifa.Tables(0).Columns.Add("TramoID")
        dataSetTarifa.Tables(0).Columns("TramoID").DataType = System.Type.GetType("System.Int32")

        dataSetTarifa.Tables(0).Columns.Add("TipoPagoID")
        dataSetTarifa.Tables(0).Columns("TipoPagoID").DataType = System.Type.GetType("System.String")

        dataSetTarifa.Tables(0).Columns.Add("Importe")
        dataSetTarifa.Tables(0).Columns("Importe").DataType = System.Type.GetType("System.Decimal")

        dataSetTarifa.Tables(0).Columns.Add("VehiculoID")
        dataSetTarifa.Tables(0).Columns("VehiculoID").DataType = System.Type.GetType("System.String")

        dataSetTarifa.Tables(0).Columns.Add("FechaInicio")
        dataSetTarifa.Tables(0).Columns("FechaInicio").DataType = System.Type.GetType("System.DateTime")

        dataSetTarifa.Tables(0).Columns.Add("HoraInicio")
        dataSetTarifa.Tables(0).Columns("HoraInicio").DataType = System.Type.GetType("System.String")

        dataSetTarifa.Tables(0).Columns.Add("FechaFin")
        dataSetTarifa.Tables(0).Columns("FechaFin").DataType = System.Type.GetType("System.DateTime")

        dataSetTarifa.Tables(0).Columns.Add("HoraFin")
        dataSetTarifa.Tables(0).Columns("HoraFin").DataType = System.Type.GetType("System.String")

        dataSetTarifa.Tables(0).Columns.Add("ImporteEjeLigero")
        dataSetTarifa.Tables(0).Columns("ImporteEjeLigero").DataType = System.Type.GetType("System.Decimal")

        dataSetTarifa.Tables(0).Columns.Add("ImporteEjePesado")
        dataSetTarifa.Tables(0).Columns("ImporteEjePesado").DataType = System.Type.GetType("System.Decimal")

    End Sub

    ''' <summary>
    ''' Returns the exception instead of throwing it, and reports through existe whether any row
    ''' matches caseta, tramo, payment type and start date. The start date is compared as text, so
    ''' the database must accept the yyyy-MM-dd HH:mm:ss label format.
    ''' </summary>
    Private Function ExisteTarifa(casetaID As Integer, tramoID As Integer, fecha As String,
                                  pagoID As String, ByRef existe As Boolean) As Exception
        Try
            'Verificar si la tarifa ya existe
            existe = False

            _fuenteDatos = New DataSet

            _consulta = "select * from Tarifa where CasetaID=" & casetaID & " and TramoID=" & tramoID & " and TipoPagoID='" & pagoID & "' and FechaInicio='" & fecha & "'"
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
            If EsFuenteDatosValido(_fuenteDatos) Then
                existe = True
            End If

            Return Nothing

        Catch ex As Exception
            Return ex
        End Try
    End Function

    ''' <summary>
    ''' Finds the row for the given vehicle class and payment type in the editor's table named
    ''' "Tarifa". It returns the light- or heavy-axle amount of the first match, or 0 when none
    ''' matches. If the lookup throws, it shows the cause and returns 0.
    ''' </summary>
    Private Function ObtenerTarifaEEL(tipoPagoID As String, vehiculoID As String, esEjeLigero As Boolean) As Decimal
        Dim importe As Decimal = 0D

        Try
            Dim filas As DataRow() = _dataSetEjes.Tables("Tarifa").Select("VehiculoID='" & vehiculoID & "'  And TipoPagoID='" & tipoPagoID & "'")

            If filas.Length > 0 Then
                If esEjeLigero Then
                    importe = CDec(filas(0)("ImporteEjeLigero"))
                Else
                    importe = CDec(filas(0)("ImporteEjePesado"))
                End If
            End If

            Return importe

        Catch ex As Exception
            MessageBox.Show("Falla al calcular la tarifa EE Lijero. Causa: " & ex.Message)
            Return importe
        End Try

    End Function

    ''' <summary>
    ''' Clears the staging table and adds 13 rows, T01A through T09C, sharing caseta, tramo, payment
    ''' type and dates, each with its own amount. With custom axle rates, T01A and T01M take a
    ''' light-axle amount and 0 heavy; the others take 0 light and a heavy amount. For example, a
    ''' T02B heavy rate of 35 gives ImporteEjeLigero 0 and ImporteEjePesado 35. Otherwise every row
    ''' copies txtL and txtP.
    ''' </summary>
    Private Function LlenarTarifa() As Exception
        Try

            If Me.dataSetTarifa IsNot Nothing Then
                If Me.dataSetTarifa.Tables.Count > 0 Then
                    If Me.dataSetTarifa.Tables(0).Rows.Count > 0 Then
                        ' Clear removes the rows but keeps the columns from CrearTablaTarifa, so
                        ' NewRow below still has the full schema.
                        Me.dataSetTarifa.Clear()
                    End If
                End If
            End If

            ' Raises an error if CrearTablaTarifa never ran, because the DataSet then has no
            ' table; the Catch returns that exception to btnGuardar_Click.
            Dim fila As DataRow = Me.dataSetTarifa.Tables(0).NewRow

            _tarifa.CasetaID = CInt(Me.cboCasetaID.SelectedValue)
            _tarifa.TramoID = CInt(Me.cboTramoID.SelectedValue)
            _tarifa.FechaInicio = lblFechaInicio.Text
            _tarifa.FechaFin = lblFechaFin.Text
            _tarifa.ImporteEjeLigero = CDec(txtL.Text)
            _tarifa.ImporteEjePesado = CDec(txtP.Text)
            _tarifa.TipoPagoID = Me.cboTipoPago.Text

            ' CheckState converts to its number: Unchecked is 0 and gives False, while Checked (1)
            ' and Indeterminate (2) both give True.
            Dim esEE As Boolean = CBool(chekPersonalizarEE.CheckState)

            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            ' The box text goes straight into the Decimal column, which converts it;
            ' SonDatosValidos has already required every box to be numeric.
            fila("Importe") = txtT01A.Text
            fila("VehiculoID") = "T01A"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin

            If esEE Then
                fila("ImporteEjeLigero") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T01A", True)
                fila("ImporteEjePesado") = 0
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If

            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = Me.dataSetTarifa.Tables(0).NewRow()
            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            fila("Importe") = txtT01M.Text
            fila("VehiculoID") = "T01M"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin
            If esEE Then
                fila("ImporteEjeLigero") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T01M", True)
                fila("ImporteEjePesado") = 0
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If
            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = Me.dataSetTarifa.Tables(0).NewRow()
            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            fila("Importe") = txtT02B.Text
            fila("VehiculoID") = "T02B"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin
            If esEE Then
                fila("ImporteEjeLigero") = 0
                fila("ImporteEjePesado") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T02B", False)
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If
            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = Me.dataSetTarifa.Tables(0).NewRow()
            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            fila("Importe") = txtT02C.Text
            fila("VehiculoID") = "T02C"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin
            If esEE Then
                fila("ImporteEjeLigero") = 0
                fila("ImporteEjePesado") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T02C", False)
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If
            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = Me.dataSetTarifa.Tables(0).NewRow()
            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            fila("Importe") = txtT03B.Text
            fila("VehiculoID") = "T03B"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin
            If esEE Then
                fila("ImporteEjeLigero") = 0
                fila("ImporteEjePesado") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T03B", False)
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If
            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = Me.dataSetTarifa.Tables(0).NewRow()
            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            fila("Importe") = txtT03C.Text
            fila("VehiculoID") = "T03C"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin
            If esEE Then
                fila("ImporteEjeLigero") = 0
                fila("ImporteEjePesado") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T03C", False)
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If
            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = Me.dataSetTarifa.Tables(0).NewRow()
            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            fila("Importe") = txtT04B.Text
            fila("VehiculoID") = "T04B"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin
            If esEE Then
                fila("ImporteEjeLigero") = 0
                fila("ImporteEjePesado") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T04B", False)
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If
            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = Me.dataSetTarifa.Tables(0).NewRow()
            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            fila("Importe") = txtT04C.Text
            fila("VehiculoID") = "T04C"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin
            If esEE Then
                fila("ImporteEjeLigero") = 0
                fila("ImporteEjePesado") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T04C", False)
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If
            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = Me.dataSetTarifa.Tables(0).NewRow()
            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            fila("Importe") = txtT05C.Text
            fila("VehiculoID") = "T05C"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin
            If esEE Then
                fila("ImporteEjeLigero") = 0
                fila("ImporteEjePesado") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T05C", False)
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If
            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = Me.dataSetTarifa.Tables(0).NewRow()
            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            fila("Importe") = txtT06C.Text
            fila("VehiculoID") = "T06C"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin
            If esEE Then
                fila("ImporteEjeLigero") = 0
                fila("ImporteEjePesado") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T06C", False)
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If
            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = Me.dataSetTarifa.Tables(0).NewRow()
            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            fila("Importe") = txtT07C.Text
            fila("VehiculoID") = "T07C"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin
            If esEE Then
                fila("ImporteEjeLigero") = 0
                fila("ImporteEjePesado") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T07C", False)
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If
            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = Me.dataSetTarifa.Tables(0).NewRow()
            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            fila("Importe") = txtT08C.Text
            fila("VehiculoID") = "T08C"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin
            If esEE Then
                fila("ImporteEjeLigero") = 0
                fila("ImporteEjePesado") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T08C", False)
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If
            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = Me.dataSetTarifa.Tables(0).NewRow()
            fila("CasetaID") = _tarifa.CasetaID
            fila("TramoID") = _tarifa.TramoID
            fila("TipoPagoID") = _tarifa.TipoPagoID
            fila("Importe") = txtT09C.Text
            fila("VehiculoID") = "T09C"
            fila("FechaInicio") = _tarifa.FechaInicio
            fila("FechaFin") = _tarifa.FechaFin
            If esEE Then
                fila("ImporteEjeLigero") = 0
                fila("ImporteEjePesado") = ObtenerTarifaEEL(_tarifa.TipoPagoID, "T09C", False)
            Else
                fila("ImporteEjeLigero") = _tarifa.ImporteEjeLigero
                fila("ImporteEjePesado") = _tarifa.ImporteEjePesado
            End If
            Me.dataSetTarifa.Tables(0).Rows.Add(fila)

            ' A last guard: the table must hold at least one row, otherwise the save is refused
            ' with "Tarifa no cargada".
            If Not EsFuenteDatosValido(dataSetTarifa) Then
                Throw New Exception("Tarifa no cargada")
            End If

            Return Nothing

        Catch ex As Exception
            Return ex
        End Try
    End Function

    ''' <summary>
    ''' Copies each staged row into _tarifa and saves it through the data layer with Activo False
    ''' and Enproceso True, taking MEE from the axle check box. The first failure stops the loop and
    ''' is returned; rows saved before it remain, and btnGuardar_Click deletes them by their
    ''' Enproceso flag.
    ''' </summary>
    Private Function Guardar(dataSetTarifa As DataSet) As Exception
        Try
            For Each fila As DataRow In dataSetTarifa.Tables(0).Rows

                _tarifa.CasetaID = CInt(fila("CasetaID"))
                _tarifa.TramoID = CInt(fila("TramoID"))
                _tarifa.TipoPagoID = fila("TipoPagoID").ToString
                _tarifa.VehiculoID = fila("VehiculoID").ToString
                ' The value goes through ToString and back, so CDec and CDate parse it with the
                ' current culture.
                _tarifa.Importe = CDec(fila("Importe").ToString)
                _tarifa.FechaInicio = CDate(fila("FechaInicio").ToString)
                _tarifa.FechaFin = CDate(fila("FechaFin").ToString)
                _tarifa.ImporteEjeLigero = CDec(fila("ImporteEjeLigero").ToString)
                _tarifa.ImporteEjePesado = CDec(fila("ImporteEjePesado").ToString)
                _tarifa.Activo = False
                _tarifa.Enproceso = True
                _tarifa.MEE = CBool(chekPersonalizarEE.CheckState)

                _excepcion = Nothing
                _excepcion = _datos.GuardarDatosTarifa(_tarifa)

                If _excepcion IsNot Nothing Then
                    Throw New Exception(_excepcion.Message)
                End If
            Next

            Return Nothing

        Catch ex As Exception
            Return ex
        End Try
    End Function

    ''' <summary>
    ''' Opens the loaded tariff for changes: the amount boxes and Save are enabled, and the caseta,
    ''' validity and payment groups are locked. This keeps the key fields unchanged, so
    ''' btnGuardar_Click can look up and replace the same record. btnNuevo ends up enabled because
    ''' the second assignment wins.
    ''' </summary>
    Private Sub Editar()
        HabilitarCaja(True)
        btnGuardar.Enabled = True
        btnNuevo.Enabled = False

        btnGuardar.Enabled = True
        btnNuevo.Enabled = True
        grpCaseta.Enabled = False
        grpVigencia.Enabled = False
        grpPago.Enabled = False
    End Sub

#Region "Formato a lectura de datos"
    ''' <summary>
    ''' Each amount box sends its key presses to SimularTab, so pressing Enter moves to the next
    ''' box.
    ''' </summary>
    Private Sub txtT01A_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtT01A.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtT01M_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT01M.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtT02B_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT02B.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtT02C_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT02C.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtT03B_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT03B.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtT03C_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT03C.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtT04B_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT04B.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtT04C_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT04C.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtT05C_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT05C.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtT06C_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT06C.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtT07C_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT07C.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtT08C_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT08C.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtT09C_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT09C.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtL_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtL.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtP.KeyPress
        SimularTab(e)
    End Sub
#End Region

#Region "Llamadas al teclado numérico"
    ''' <summary>
    ''' The keypad receives this form and is shown without blocking it. The picture is disabled
    ''' first, so further clicks do nothing until it is enabled again. The location is set after
    ''' Show, so the keypad is moved once it is already visible.
    ''' </summary>
    Private Sub PictureTeclado_Click(sender As Object, e As EventArgs) Handles PictureTeclado.Click
        Me.PictureTeclado.Enabled = False
        Dim tecladoNumerico As New frmTecladoNumerico(Me)
        tecladoNumerico.Show()
        tecladoNumerico.Location = New Point(500, 250)
    End Sub
#End Region

#Region "Obtener foco en caja de texto"
    ''' <summary>
    ''' Every amount box uses the same pair of handlers: gaining focus highlights it and records it
    ''' in _objetoTextBox, and losing focus restores the white background.
    ''' </summary>
    Private Sub txtT01A_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT01A.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT01A_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT01A.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtT01M_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT01M.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT01M_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT01M.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtT02B_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT02B.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT02B_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT02B.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtT02C_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT02C.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT02C_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT02C.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtT03B_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT03B.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT03B_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT03B.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtT03C_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT03C.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT03C_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT03C.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtT04B_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT04B.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT04B_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT04B.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtT04C_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT04C.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT04C_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT04C.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtT05C_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT05C.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT05C_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT05C.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtT06C_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT06C.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT06C_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT06C.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtT07C_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT07C.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT07C_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT07C.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtT08C_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT08C.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT08C_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT08C.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtT09C_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT09C.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtT09C_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtT09C.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtL_GotFocus(sender As Object, e As EventArgs) Handles txtL.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtL_LostFocus(sender As Object, e As EventArgs) Handles txtL.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtP_GotFocus(sender As Object, e As EventArgs) Handles txtP.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtP_LostFocus(sender As Object, e As EventArgs) Handles txtP.LostFocus
        PerderFoco(sender, e)
    End Sub
#End Region

#Region "Cabeceras para los iconos"
    ''' <summary>
    ''' The name of the clicked column decides the action; a click on the row header gives a
    ''' negative column index and is ignored, as is a click on an empty grid.
    ''' </summary>
    Private Sub dgvLista_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLista.CellClick
        If Me.dgvLista Is Nothing Then Exit Sub
        If Me.dgvLista.RowCount <= 0 Then Exit Sub
        If e.ColumnIndex < 0 Then Exit Sub

        Dim accion As String = Me.dgvLista.Columns(e.ColumnIndex).Name

        Select Case accion
            Case "btnEditar"
                ObtenerFilaGrid(accion)
            Case Else

        End Select
    End Sub

#End Region
    ''' <summary>
    ''' Opens the date picker for the start date; on cancel the label keeps its old text, otherwise
    ''' it takes the picker's _fecha text.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Dim fecha As New frmFecha
        fecha.ShowDialog()
        If fecha._cancel Then Exit Sub
        lblFechaInicio.Text = fecha._fecha

    End Sub

    ''' <summary>
    ''' Same as the start-date picker, but it sets the end date that SonDatosValidos compares
    ''' against today.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Dim fecha As New frmFecha
        fecha.ShowDialog()
        If fecha._cancel Then Exit Sub
        lblFechaFin.Text = fecha._fecha
    End Sub

    ''' <summary>
    ''' Opens the axle-rate editor for the current payment type, tramo, caseta and start date. If
    ''' cancelled, it discards any rates and unchecks the box, which re-enables the manual axle
    ''' fields. Otherwise it keeps the returned DataSet and shows the first row's axle amounts in
    ''' txtL and txtP.
    ''' </summary>
    Private Sub MostrarTarifaEE(texto As String)
        Try
            Dim tarifaEE As New frmEdicionTarifa(CStr(cboTipoPago.SelectedValue), CInt(cboTramoID.SelectedValue), CInt(cboCasetaID.SelectedValue), lblFechaInicio.Text, texto)
            tarifaEE.ShowDialog()

            If tarifaEE._cancel Then
                _dataSetEjes = New DataSet
                chekPersonalizarEE.Checked = False
                Exit Sub
            End If

            _dataSetEjes = tarifaEE.dataSetTarifa
            If Not _datos.EsFuenteDatosValido(_dataSetEjes) Then
                Exit Sub
            End If

            ' txtL and txtP stay disabled here; they only display the first returned row, while
            ' LlenarTarifa takes the per-vehicle amounts from _dataSetEjes.
            txtL.Text = _dataSetEjes.Tables(0).Rows(0)("ImporteEjeLigero")
            txtP.Text = _dataSetEjes.Tables(0).Rows(0)("ImporteEjePesado")

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Checking the box, whether by the user or by cboTipoPagoID_SelectedValueChanged, disables the
    ''' manual axle boxes and opens the editor; unchecking re-enables them.
    ''' </summary>
    Private Sub chekPersonalizarEE_CheckedChanged(sender As Object, e As EventArgs) Handles chekPersonalizarEE.CheckedChanged
        If Not chekPersonalizarEE.Checked Then
            Call ActivarEE(True)
        Else
            Call ActivarEE(False)
            Call MostrarTarifaEE(_texto)
        End If
    End Sub

    ''' <summary>
    ''' A left-button press anywhere on the form's surface starts a window drag through moverForm.
    ''' </summary>
    Private Sub frmTarifa_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Call moverForm()
        End If
    End Sub
    ''' <summary>
    ''' After the tariff dialog closes, the payment-type list is rebuilt, so changes in activation
    ''' are reflected in the "-Activo"/"-Inactivo" suffixes.
    ''' </summary>
    Private Sub btnActivar_Click(sender As Object, e As EventArgs) Handles btnActivar.Click
        Dim consultaTarifas As New frmConsultaTarifas
        consultaTarifas.ShowDialog()

        ObtenerTipoPagoID()
    End Sub

    ''' <summary>
    ''' Loads a stored tariff for editing. For an item such as "X1-Activo", the text before the
    ''' first hyphen ("X1") is the payment type, and an "A" right after it gives activo 1; any other
    ''' letter gives 0. The matching rows are then copied into the form. Each row fills the box of
    ''' its vehicle class, while dates, caseta, tramo, axle amounts, status and the MEE flag end up
    ''' with the values of the last row read.
    ''' </summary>
    Private Sub cboTipoPagoID_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboTipoPagoID.SelectedValueChanged
        Dim casetaID As Integer
        Dim tramoID As Integer

        ' Index 0 is the placeholder and -1 means no selection; neither loads anything.
        If cboTipoPagoID.SelectedIndex <= 0 Then Exit Sub

        ' Unchecking first means that a later Checked = True is a real change, so the axle editor
        ' opens again for a tariff that uses per-vehicle axle rates.
        chekPersonalizarEE.Checked = False

        Dim strCadena As String = cboTipoPagoID.Text.Substring(0, cboTipoPagoID.Text.IndexOf("-"))

        Dim strActivo As String = cboTipoPagoID.Text.Substring(cboTipoPagoID.Text.IndexOf("-") + 1, 1)
        Dim activo As Integer = 0
        Select Case strActivo.ToUpper
            Case "A" : activo = 1
        End Select

        ' Loads the rows of this payment type and status across all casetas and tramos, replacing
        ' the grid's previous content.
        ObtenerCatalogoTarifas(strCadena, activo)
        Dim filtro As String = strCadena
        Dim personalizarEE As Boolean = False

        If filtro Is String.Empty Or filtro.Length = 0 Then
            'Si la búsqueda no se especifica, mostrar todo el catálogo
            With dvLista
                .RowFilter = True
            End With
        Else
            'Buscar las coincidencias
            Dim searchExpression As String = String.Format("{0} LIKE '*{1}*'", "TipoPagoID", filtro)
            ' The view already holds only rows whose TipoPagoID equals strCadena, so this
            ' substring filter keeps all of them.
            With dvLista
                .RowFilter = searchExpression
            End With
        End If
        ' Counts the grid rows, which follow the filtered view rather than the underlying table.
        lblFilasEncontradas.Text = "Regs. " & dgvLista.Rows.Count

        For Each drv As System.Data.DataRowView In dvLista

            txtL.Text = drv.Item("ImporteEjeLigero").ToString
            txtP.Text = drv.Item("ImporteEjePesado").ToString

            Dim fechaInicio As Date = CDate(drv.Item("FechaInicio").ToString)
            Dim fechaFin As Date = CDate(drv.Item("FechaFin").ToString)
            lblFechaInicio.Text = fechaInicio.ToString("yyyy-MM-dd HH:mm:ss")
            lblFechaFin.Text = fechaFin.ToString("yyyy-MM-dd HH:mm:ss")

            casetaID = CInt(drv.Item("CasetaID").ToString)
            tramoID = CInt(drv.Item("TramoID").ToString)

            ' FindString selects the first payment type whose text starts with the stored key, or
            ' sets -1 when none does.
            cboTipoPago.SelectedIndex = cboTipoPago.FindString(drv.Item("TipoPagoID").ToString())

            Dim activado As Boolean
            Select Case drv.Item("VehiculoID").ToString
                Case "T01A"
                    txtT01A.Text = drv.Item("Importe").ToString
                Case "T01M"
                    txtT01M.Text = drv.Item("Importe").ToString
                Case "T02B"
                    txtT02B.Text = drv.Item("Importe").ToString
                Case "T02C"
                    txtT02C.Text = drv.Item("Importe").ToString
                Case "T03B"
                    txtT03B.Text = drv.Item("Importe").ToString
                Case "T03C"
                    txtT03C.Text = drv.Item("Importe").ToString
                Case "T04B"
                    txtT04B.Text = drv.Item("Importe").ToString
                Case "T04C"
                    txtT04C.Text = drv.Item("Importe").ToString
                Case "T05C"
                    txtT05C.Text = drv.Item("Importe").ToString
                Case "T06C"
                    txtT06C.Text = drv.Item("Importe").ToString
                Case "T07C"
                    txtT07C.Text = drv.Item("Importe").ToString
                Case "T08C"
                    txtT08C.Text = drv.Item("Importe").ToString
                Case "T09C"
                    txtT09C.Text = drv.Item("Importe").ToString
            End Select

            activado = CBool(drv.Item("Activo"))
            ' Stores the status as 1 or 0 so that btnGuardar_Click can write it back onto the rows
            ' of an edited tariff.
            lblActivo.Text = IIf(drv.Item("Activo") = True, 1, 0)
            If lblActivo.Text = 1 Then
                lblEstatusTexto.Text = "Activo"
            Else
                lblEstatusTexto.Text = "Inactivo"
            End If

            personalizarEE = CBool(drv.Item("mee"))
        Next

        ' Setting the caseta raises cboCasetaID_SelectedIndexChanged, which reloads the tramos
        ' before the tramo is searched. FindString then matches the start of "TramoID-Descripcion"
        ' in ascending id order.
        cboCasetaID.SelectedValue = casetaID
        cboTramoID.SelectedIndex = cboTramoID.FindString(tramoID)
        ' Marks the form as editing, so btnGuardar_Click requires the record to exist and replaces
        ' it instead of adding a new one.
        _edicion = True

        Editar()

        ' Restores the stored MEE flag; checking the box opens the axle editor so the per-vehicle
        ' rates can be loaded again.
        If personalizarEE Then
            chekPersonalizarEE.Checked = True
        Else
            chekPersonalizarEE.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Replaces the whole tariff table with the statements read from a chosen file. Truncate and
    ''' script run inside one transaction, and with XACT_ABORT ON a runtime error rolls the whole
    ''' transaction back, so a failing script leaves the earlier rows in place. The read text is
    ''' checked for content only after the user confirms.
    ''' </summary>
    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click

        Dim ofd As OpenFileDialog = New OpenFileDialog
        Dim cSql As String = ""

        With ofd
            .Title = "Selecciona un archivo."
            .Filter = "Ficheros (*.txt)|*.sql|Todos los ficheros (*.*)|*.*"
            .Multiselect = False
            .CheckFileExists = False
            .InitialDirectory = "C:\"

            If .ShowDialog() = DialogResult.OK Then

                Dim o As New Negocio.OperacionCarril(Nothing)
                cSql = o.LeerSQL(.FileName)

                Dim resp As DialogResult
                resp = MessageBox.Show("¿Desea Actualizar las tarifas?", "Aviso", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If resp = System.Windows.Forms.DialogResult.Yes Then

                    Dim excepcion As Exception
                    If String.IsNullOrWhiteSpace(cSql) Then
                        MessageBox.Show("Falla al leer el archivo de tarifas.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                    excepcion = Nothing

                    excepcion = _datos.Actualizar("SET XACT_ABORT ON; BEGIN TRANSACTION; Truncate Table Tarifa;" & vbCrLf & cSql & vbCrLf & "; COMMIT TRANSACTION;")
                    If excepcion IsNot Nothing Then
                        MessageBox.Show("Falla al insertar tabla tarifas. Causa:" & excepcion.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                    MessageBox.Show("Tarifas Actualizados con éxito.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            End If
        End With

    End Sub
End Class

End Namespace
