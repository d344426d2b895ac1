' Maintains shift (Turno) records on a Windows Forms screen. The grid lists rows from a DataSet
' obtained through a ConexionDatos instance, and a click copies the chosen row into the edit
' boxes. Guardar sends the boxes to GuardarDatosTurno and then writes a log entry. The _edicion
' flag records whether the boxes were loaded from the grid or cleared by Nuevo, and it is passed
' to the save call. Load runs Inicializar before CargarCaseta, and a successful save runs
' Inicializar again to re-query and rebind the grid.
Imports Negocio
Namespace Administracion
Public Class frmTurno
    Dim _excepcion As Exception = Nothing
    Dim _mensaje As String = String.Empty
    ''' <summary>
    ''' True after a grid row is clicked, False after Nuevo, Cancelar or a successful save; it is
    ''' the last argument of GuardarDatosTurno.
    ''' </summary>
    Dim _edicion As Boolean
    Dim _datos As New ConexionDatos(True, 0)
    'Declaracion de objeto de tipo DataSet que almacenará el resultado de la consulta
    Dim _fuenteDatos As New DataSet
    'Declaracion de objeto de tipo adaptador, este ejecutara la consulta y llenará el objeto DataSet 
    Dim _dataAdapter As New System.Data.SqlClient.SqlDataAdapter
    'Declaramos una consulta que sera la base o fuente de datos que se mostrara en el datagrid
    Dim _consulta As String = "select * From Turno where CasetaID In (select CasetaID from Carril where Activo=1) order by 1;"
    ''' <summary>
    ''' Supplied by the caller; Guardar reads UsuarioID from the first row of its first table for
    ''' the log entry, so that table needs at least one row.
    ''' </summary>
    Private _dataSetUsuario As DataSet
    Public Sub New(ByVal datasetUsuario As DataSet)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _dataSetUsuario = datasetUsuario
    End Sub
    Private Sub frmTurno_Load(sender As Object, e As EventArgs) Handles Me.Load
        Inicializar()
        CargarCaseta()
    End Sub
    ''' <summary>
    ''' Clears the boxes, runs _consulta into a fresh DataSet, rebinds the grid and disables the ID,
    ''' name and hour boxes.
    ''' </summary>
    Private Sub Inicializar()
        LimpiarCaja("")
        _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)

        CargarGrid()
        Me.KeyPreview = True
        HabilitarCaja(False)

    End Sub
    Private Sub CargarGrid()
        Try
            dvLista.Table = _fuenteDatos.Tables(0)
            dvLista.Table.TableName = "Lista"
            ' The view is read-only, so the grid cannot add, edit or delete rows; changes go only
            ' through Guardar.
            dvLista.AllowDelete = False
            dvLista.AllowEdit = False
            dvLista.AllowNew = False
            dvLista.Sort = "TurnoID"
            dgvLista.DataSource = dvLista
            lblFilasEncontradas.Text = "Total Registros: " & dvLista.Table.Rows.Count
            GenerarFormatoGrid(dgvLista)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub GenerarFormatoGrid(ByVal dgvLista As DataGridView)
        ' Styling errors are caught and ignored, so a failure here never interrupts CargarGrid.
        Try

            With dgvLista
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.SkyBlue
                .AlternatingRowsDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
                .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
            End With
        Catch ex As Exception

        End Try
    End Sub
    Public Sub LlenarDesdeGrid()
        If dgvLista.CurrentCell Is Nothing Then Exit Sub
        ' Cells 0 to 4 are read by position, so they must stay in the order TurnoID, Turno,
        ' HoraInicio, HoraFin, Activo as returned by select *; only CasetaID is looked up by name.
        ' Each assignment moves CurrentCell, which leaves the selection on the CasetaID cell.
        Dim intFila As Integer = dgvLista.CurrentCell.RowIndex
        If intFila >= 0 Then
            dgvLista.CurrentCell = dgvLista.Rows(intFila).Cells(0)
            txtTurnoID.Text = dgvLista.CurrentCell.Value

            dgvLista.CurrentCell = dgvLista.Rows(intFila).Cells(1)
            txtTurno.Text = dgvLista.CurrentCell.Value

            dgvLista.CurrentCell = dgvLista.Rows(intFila).Cells(2)
            txtHoraInicio.Text = dgvLista.CurrentCell.Value

            dgvLista.CurrentCell = dgvLista.Rows(intFila).Cells(3)
            txtHoraFin.Text = dgvLista.CurrentCell.Value

            dgvLista.CurrentCell = dgvLista.Rows(intFila).Cells(4)
            cboActivo.Text = dgvLista.CurrentCell.Value

            dgvLista.CurrentCell = dgvLista.Rows(intFila).Cells("CasetaID")
            cboCasetaID.SelectedValue = dgvLista.CurrentCell.Value
        End If


    End Sub
    Private Sub LimpiarCaja(limpiar As String)
        txtTurnoID.Text = limpiar
        txtTurno.Text = limpiar
        txtHoraInicio.Text = limpiar
        txtHoraFin.Text = limpiar
        ' cboActivo always goes back to its first item and txtEstatus is always emptied, whatever
        ' value is passed; cboCasetaID keeps its current selection.
        cboActivo.SelectedIndex = 0
        txtEstatus.Text = ""
    End Sub
    ''' <summary>
    ''' Only the four text boxes are toggled; both combo boxes stay enabled.
    ''' </summary>
    Private Sub HabilitarCaja(habilitar As String)
        txtTurnoID.Enabled = habilitar
        txtTurno.Enabled = habilitar
        txtHoraInicio.Enabled = habilitar
        txtHoraFin.Enabled = habilitar

    End Sub
    Public Sub Guardar()
        Try
            Dim mensajeValidaCaja As String = String.Empty

            ' Checks run in this order and only the first empty field is reported. For example,
            ' with TurnoID filled and both hours empty, the message names HoraInicio. The Turno
            ' name is not checked.
            If (Not txtTurnoID.Text.Trim.Length > 0) Then

                mensajeValidaCaja = "TurnoID está vació."
            ElseIf (Not txtHoraInicio.Text.Trim.Length > 0) Then
                mensajeValidaCaja = "HoraInicio está vació."
            ElseIf (Not txtHoraFin.Text.Trim.Length > 0) Then
                mensajeValidaCaja = "HoraFin está vació."
            End If
            If mensajeValidaCaja.Trim.Length > 0 Then
                MessageBox.Show(mensajeValidaCaja)
                Return
            End If
            ' CInt converts the TurnoID text, so a non-numeric value throws and lands in the catch
            ' below, which shows the message in txtEstatus.
            _excepcion = _datos.GuardarDatosTurno(CInt(cboCasetaID.SelectedValue), CInt(txtTurnoID.Text), txtTurno.Text, txtHoraInicio.Text, txtHoraFin.Text, cboActivo.Text, _edicion)
            Dim colorMensaje As Color
            ' A Nothing result means success: the form reloads and _edicion is reset after
            ' Inicializar. Otherwise the boxes keep the typed values so the user can correct them.
            If _excepcion Is Nothing Then
                _mensaje = "Proceso con éxito."
                colorMensaje = Color.DarkGreen
                Inicializar()
                _edicion = False
            Else
                _mensaje = _excepcion.Message
                colorMensaje = Color.Coral
            End If
            txtEstatus.Text = _mensaje
            txtEstatus.ForeColor = colorMensaje
            ' The log entry is written after both a successful and a failed save, but not when
            ' validation returned early. If ObtenerDatosCarril returns Nothing, the Tables access
            ' throws and the catch replaces the status text with that exception message.
            Dim dataSetDatosCarril As DataSet = New DataSet
            dataSetDatosCarril = ObtenerDatosCarril()


            ' Logs action code 21 with the user ID and the trimmed CarrilID and Cuerpo of the
            ' first Carril row.
            _datos.GuardarDatosLog(_dataSetUsuario.Tables(0).Rows(0).Item("UsuarioID").ToString, 21, " edición de Turno", dataSetDatosCarril.Tables(0).Rows(0).Item("CarrilID").ToString.Trim, dataSetDatosCarril.Tables(0).Rows(0).Item("Cuerpo").ToString.Trim)
        Catch ex As Exception

            txtEstatus.Text = ex.Message
        End Try

    End Sub
    Public Function ObtenerDatosCarril() As DataSet
        Try
            Dim datasetDatosCarril As DataSet = New DataSet
            Dim consulta As String
            ' Takes whichever row Top 1 returns, with no ordering, as the lane to log against.
            consulta = "Select Top 1 * from Carril;"
            datasetDatosCarril = _datos.ObtenerFuenteDeDatos(consulta)

            ' On an invalid result the user sees a message and the caller receives Nothing.
            If Not _datos.EsFuenteDatosValido(datasetDatosCarril) Then
                MessageBox.Show("Datos no encontrados.")
                Return Nothing
            End If
            Return datasetDatosCarril
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Return Nothing
        End Try

    End Function
    Private Sub CargarCaseta()
        Try
            ' The display text joins ID and description with a dash, e.g. CasetaID 5 with
            ' Descripcion Norte shows 5-Norte. SelectedValue stays the numeric CasetaID used by
            ' Guardar and LlenarDesdeGrid.
            Dim consulta As String = "select CasetaID, (Cast(CasetaID as varchar(10)) + '-' + Descripcion) as Descripcion  from Caseta" & vbCrLf & "where EsActivo=1;"
            Dim fuenteDatos As DataSet = New DataSet
            fuenteDatos = _datos.ObtenerFuenteDeDatos(consulta)
            ' If no valid data comes back, the combo is left unbound.
            If Not _datos.EsFuenteDatosValido(fuenteDatos) Then
                Exit Sub
            End If

            cboCasetaID.DataSource = fuenteDatos.Tables(0)
            cboCasetaID.ValueMember = "CasetaID"
            cboCasetaID.DisplayMember = "Descripcion"
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try
    End Sub
    Private Sub dgvLista_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLista.CellClick
        HabilitarCaja(True)
        LimpiarCaja("")
        LlenarDesdeGrid()
        _edicion = True
        ' TurnoID is disabled again after HabilitarCaja enabled it, so in edit mode only the other
        ' fields can change. Clearing before filling keeps values from the previous row out of the
        ' boxes.
        txtTurnoID.Enabled = False
    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        HabilitarCaja(True)
        LimpiarCaja(String.Empty)
        _edicion = False
        txtTurnoID.Enabled = True
        txtTurnoID.Focus()
    End Sub
    Private Sub btnGuardarr_Click(sender As Object, e As EventArgs) Handles btnGuardarr.Click
        Guardar()
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Rebinds the grid from the DataSet already held in _fuenteDatos without querying the
        ' database and without clearing the boxes.
        CargarGrid()
        HabilitarCaja(False)
        _edicion = False
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        Dim strBuscar As String = txtBuscar.Text.TrimStart.TrimEnd
        If strBuscar Is String.Empty Or strBuscar.Length = 0 Then
            With dvLista
                .RowFilter = True
            End With
        Else
            ' Escapes the typed text for a DataView LIKE pattern: *, %, [ and ] are wrapped in
            ' brackets and a quote is doubled. For example, typing a*b's gives Turno LIKE
            ' '*a[*]b''s*'.
            Dim sbFiltro As New System.Text.StringBuilder
            For Each caracter As Char In strBuscar
                If caracter = "*"c OrElse caracter = "%"c OrElse caracter = "["c OrElse caracter = "]"c Then
                    sbFiltro.Append("[").Append(caracter).Append("]")
                ElseIf caracter = "'"c Then
                    sbFiltro.Append("''")
                Else
                    sbFiltro.Append(caracter)
                End If
            Next
            Dim strDataBusqueda As String = String.Format("{0} LIKE '*{1}*'", "Turno", sbFiltro.ToString)
            With dvLista
                .RowFilter = strDataBusqueda
            End With
        End If
        ' The count comes from the grid rows, which reflect the current filter, unlike
        ' CargarGrid's count of all table rows.
        lblFilasEncontradas.Text = "Total Registros: " & dgvLista.Rows.Count
    End Sub
    Private Sub SimularTab(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter (character 13) is swallowed and replaced by a Tab key press, moving focus to the
        ' next control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub txtTurnoID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTurnoID.KeyPress
        ' Only numeric characters and Backspace reach TurnoID.
        If Not IsNumeric(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        ' Enter is not numeric, so the check above already marks it handled, and SimularTab still
        ' sends the Tab.
        SimularTab(e)
    End Sub
    Private Sub txtTurno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTurno.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtHoraInicio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHoraInicio.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtHoraFin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHoraFin.KeyPress
        SimularTab(e)
    End Sub
    Private Sub cboActivo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboActivo.KeyPress
        SimularTab(e)
    End Sub
End Class
End Namespace
