' Lets a user review tariff validity periods and manage them from a grid. On load it reads the
' distinct caseta, tramo and date-range groups from the tarifa table into the main grid, then adds
' Eliminar, Modificar and Ver.. button columns. A click on one of those buttons is routed by
' column name to a handler. The handler reads the current row's keys and then fills the detail
' grid, deletes the group after confirmation, or changes its Activo flag. Every change reloads the
' main grid, and the activation and closing checks run against the rows currently shown rather
' than the table.
Imports Negocio
Imports System.Data
Imports System.Data.SqlClient
Imports Negocio.Entidades
Namespace Administracion
Public Class frmConsultaTarifas
    Private Shared _instancia As frmTarifa
    Dim _excepcion As Exception = Nothing
    Dim _mensaje As String = String.Empty
    Dim _texto As String = "Los cambios se reflejaran al hacer clic en e botón guardar."
    Dim _edicion As Boolean
    ''' <summary>
    ''' Single data access object used for every query and update on this form; its query results
    ''' land in _fuenteDatos.
    ''' </summary>
    Dim _datos As New ConexionDatos(True, 0)
    ''' <summary>
    ''' Shared by the summary and detail queries; each query replaces it with a new DataSet.
    ''' </summary>
    Dim _fuenteDatos As New DataSet
    Dim _dataAdapter As New SqlDataAdapter
    Dim _consulta As String = ""
    Dim _seleccion As String = String.Empty
    Dim _seleccionVista As String = String.Empty
    Dim dataSetTarifa As New DataSet
    Dim _dataSetEjes As New DataSet
    Dim _tarifa As Tarifa
    Public _esSoloNumeros As Boolean
    Public _objetoTextBox As TextBox
    Public _esBotonDelete As Boolean
    Dim fecha As String = String.Empty

    Private Sub frmConsultaTarifas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConsultarVigenciaTarifas()
    End Sub

    ''' <summary>
    ''' Rebuilds the main grid from the tarifa table. DISTINCT over caseta, tramo, dates and Activo
    ''' collapses the per-vehicle rows into one row per tariff period, newest first. Style 120 turns
    ''' the dates into year-month-day hour:minute:second text, which ObtenerFilaGrid later
    ''' reproduces to match rows in its WHERE clauses. Clearing DataSource first means an empty or
    ''' invalid result leaves the grid empty, with only the status label explaining why.
    ''' </summary>
    Private Sub ConsultarVigenciaTarifas()
        Try
            dgvLista.DataSource = Nothing
            _consulta = "select Distinct CasetaID,TramoID, CONVERT(Varchar, FechaInicio,120) as FechaInicio,CONVERT(Varchar,FechaFin,120) as FechaFin,Activo from tarifa order by FechaInicio desc"
            _fuenteDatos = New DataSet
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
            If _datos.EsFuenteDatosValido(_fuenteDatos) Then
                dgvLista.DataSource = _fuenteDatos.Tables(0)
                GenerarFormatoGrid(dgvLista)
            Else
                lblEstatus.Text = "No existe vigencia de tarias."
            End If
        Catch ex As Exception
            lblEstatus.Text = "Falla consulta vigencia tarifas Causa: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Shows every tarifa row of one period (payment type, vehicle, amounts) in the detail grid.
    ''' fechaInicio must have the style-120 text layout, because it is compared to FechaInicio as a
    ''' quoted string.
    ''' </summary>
    Private Sub ConsultarDetalleTarifas(ByVal fechaInicio As String, ByVal casetaID As Integer, tramoID As Integer)
        Try
            _consulta = "select CasetaID,TramoID,TipoPagoID,VehiculoID,Importe,Convert(Varchar,FechaInicio, 120) as FechaIniciio," &
                "Convert(Varchar,FechaFin,120) as FechaFin,ImporteEjeLigero,ImporteEjePesado from tarifa where FechaInicio='" & fechaInicio & "'" &
                " and CasetaID=" & casetaID & " and TramoID=" & tramoID
            _fuenteDatos = New DataSet
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
            If _datos.EsFuenteDatosValido(_fuenteDatos) Then
                dgvListaDetalle.DataSource = _fuenteDatos.Tables(0)
                GenerarFormatoGrid(dgvListaDetalle)
            Else
                lblEstatus.Text = "No existe vigencia de tarias."
            End If
        Catch ex As Exception
            lblEstatus.Text = "Falla consulta vigencia tarifas Causa: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Removes all rows of the selected period for that caseta and tramo, not just the one summary
    ''' row. Actualizar returns an exception instead of throwing, so the result is checked here. The
    ''' main grid is reloaded either way to reflect what the table now holds.
    ''' </summary>
    Private Sub EliminarDetalleTarifas(ByVal fechaInicio As String, ByVal casetaID As Integer, ByVal tramoID As Integer)
        Try
            _consulta = " Delete from tarifa where FechaInicio='" & fechaInicio & "'" &
                " and CasetaID=" & casetaID & " and TramoID=" & tramoID
            _excepcion = _datos.Actualizar(_consulta)
            If Not _excepcion Is Nothing Then
                lblEstatus.Text = "Falla al eliminar el registro. Causa: " & _excepcion.Message
            End If
            ConsultarVigenciaTarifas()
        Catch ex As Exception
            lblEstatus.Text = "Falla consulta vigencia tarifas Causa: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Sets Activo on every row of the selected period. Existe runs after the reload, over the
    ''' refreshed grid, so deactivating the only active period leaves a prompt asking the user to
    ''' activate another.
    ''' </summary>
    Private Sub EditarDetalleTarifas(ByVal fechaInicio As String, ByVal casetaID As Integer, ByVal tramoID As Integer, ByVal activo As Integer)
        Try
            _consulta = "Update Tarifa Set Activo=" & activo & " where FechaInicio='" & fechaInicio & "'" &
                " and CasetaID=" & casetaID & " and TramoID=" & tramoID
            _excepcion = _datos.Actualizar(_consulta)
            If Not _excepcion Is Nothing Then
                lblEstatus.Text = "Falla al eliminar el registro. Causa: " & _excepcion.Message
            End If
            ConsultarVigenciaTarifas()
            If Not (Existe()) Then
                lblEstatus.Text = "Favor de activar la nueva fecha de inicio."
            End If
        Catch ex As Exception
            lblEstatus.Text = "Falla consulta vigencia tarifas Causa: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Applies alternating row colors and font to either grid. The detail grid stops after styling;
    ''' the main grid also gets its key and date columns locked and the action buttons added.
    ''' </summary>
    Private Sub GenerarFormatoGrid(dgvLista As DataGridView)
        Try
            With dgvLista
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.SkyBlue

                .AlternatingRowsDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
                .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)

            End With

            If dgvLista.Name = "dgvListaDetalle" Then
                Return
            End If

            dgvLista.Columns("CasetaID").ReadOnly = True
            dgvLista.Columns("TramoID").ReadOnly = True
            dgvLista.Columns("FechaInicio").ReadOnly = True
            dgvLista.Columns("FechaFin").ReadOnly = True
            dgvLista.Columns("Activo").ReadOnly = False

            ' The summary query yields five columns, so fewer than seven means the buttons are not
            ' yet present. Once added, they stay on the grid across reloads, and this check keeps
            ' them from being added again.
            If dgvLista.ColumnCount < 7 Then
                Dim columnas As Integer = dgvLista.ColumnCount
                'Delete Button column
                Dim btnDelete As DataGridViewButtonColumn = New DataGridViewButtonColumn()
                dgvLista.Columns.Add(btnDelete)
                ' Moves the delete button to the first visible position; the other two buttons
                ' stay at the right end, after the data columns.
                dgvLista.Columns(dgvLista.Columns.Count - 1).DisplayIndex = 0
                btnDelete.HeaderText = "Accion"
                btnDelete.Text = "Eliminar"
                btnDelete.Name = "btnEliminar"
                btnDelete.FlatStyle = FlatStyle.Popup
                btnDelete.ToolTipText = "Haz click"
                btnDelete.UseColumnTextForButtonValue = True

                'Edit Button Column
                Dim btnEstatus As DataGridViewButtonColumn = New DataGridViewButtonColumn()
                dgvLista.Columns.Add(btnEstatus)
                btnEstatus.HeaderText = "Estatus"
                btnEstatus.Text = "Modificar"
                btnEstatus.Name = "btnEditar"
                btnEstatus.FlatStyle = FlatStyle.Popup
                btnEstatus.ToolTipText = "Haz click"
                btnEstatus.UseColumnTextForButtonValue = True

                'Ver Button Column
                Dim btnVer As DataGridViewButtonColumn = New DataGridViewButtonColumn()
                dgvLista.Columns.Add(btnVer)
                btnVer.HeaderText = "Detalles"
                btnVer.Text = "Ver.."
                btnVer.Name = "btnVer"
                btnVer.FlatStyle = FlatStyle.Popup
                btnVer.ToolTipText = "Haz click"
                btnVer.UseColumnTextForButtonValue = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether at least one displayed row has Activo true. Example: rows with Activo true,
    ''' false, false give a count of one, so the result is True. A value CBool cannot convert raises
    ''' an exception, which is shown in the status label and treated as False.
    ''' </summary>
    Private Function Existe() As Boolean
        Try

            Dim totalActivo As Integer = 0
            For Each row As DataGridViewRow In dgvLista.Rows
                Dim valor = CBool(row.Cells("Activo").Value)
                If valor Then totalActivo += 1
            Next

            If Not totalActivo < 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            lblEstatus.Text = "Falla al contabilizar estatus tarifa. Causa: " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the keys of the grid's current row and runs the action named by the clicked button
    ''' column. All three actions take the same caseta, tramo and start date, so these are read once
    ''' up front.
    ''' </summary>
    Private Sub ObtenerFilaGrid(proceso As String)
        Try
            Dim indiceRenglon As Integer = dgvLista.CurrentCell.RowIndex
            If indiceRenglon >= 0 Then

                Dim casetaID As Integer = 0
                Dim tramoID As Integer = 0
                Dim activo As String = ""
                Dim valorActivo As Boolean = False
                Dim fechaInicio = ""
                Dim total As Integer = 0

                casetaID = CInt(dgvLista.Item("CasetaID", dgvLista.CurrentRow.Index).Value)
                tramoID = CInt(dgvLista.Item("TramoID", dgvLista.CurrentRow.Index).Value)
                ' The cell holds the style-120 text. Parsing it with CDate and formatting it as
                ' yyyy-MM-dd HH:mm:ss gives the same layout, so the string compares equal to
                ' FechaInicio in the detail, delete and update queries.
                fechaInicio = CDate(dgvLista.Item("FechaInicio", dgvLista.CurrentRow.Index).Value).ToString("yyyy-MM-dd HH:mm:ss")
                valorActivo = CBool(dgvLista.Item("Activo", dgvLista.CurrentRow.Index).Value)


                Select Case proceso
                    Case "btnVer"
                        ConsultarDetalleTarifas(fechaInicio, casetaID, tramoID)

                    Case "btnEliminar"
                        ' Chr(13) & Chr(10) puts the question on its own line. Deletion runs only
                        ' when the confirmation form's _aceptar flag is set.
                        Dim formularioMensaje = New frmConfirmar("Se eliminará por completo las tarifas con fecha inicio: " & fechaInicio & Chr(13) & Chr(10) & "¿Desea continuar?")
                        formularioMensaje.ShowDialog()
                        If formularioMensaje._aceptar Then
                            EliminarDetalleTarifas(fechaInicio, casetaID, tramoID)
                        End If


                    Case "btnEditar"
                        Dim estatus As String = CStr(IIf(valorActivo, "Activo", "Inactivo"))
                        Dim formulario = New frmEstatus(estatus)
                        formulario.ShowDialog()

                        ' An empty _nuevoEstatus means the status form closed without a choice, so
                        ' nothing is changed.
                        If String.IsNullOrEmpty(formulario._nuevoEstatus) Then
                            Return
                        End If

                        ' Activation is refused while any displayed period is active, including
                        ' the selected row itself, so the current one must be deactivated first.
                        ' Setting a period inactive skips this check.
                        If formulario._nuevoEstatus = "1" Then
                            If Existe() Then
                                lblEstatus.Text = "Ya existe una fecha de inicio activo. Favor de darlo de baja antes de continuar."
                                Return
                            End If
                        End If

                        EditarDetalleTarifas(fechaInicio, casetaID, tramoID, CInt(formulario._nuevoEstatus))

                    Case Else
                End Select

            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
    End Sub


    ''' <summary>
    ''' Closing is allowed when the grid has no rows, or when at least one period is active;
    ''' otherwise the form stays open with a warning.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        If dgvLista.Rows.Count <= 0 Then
            Me.Close()
            Return
        End If

        If Not (Existe()) Then
            lblEstatus.Text = "Debe activar una fecha de incio de tarifas."
        Else
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Clicks in data columns are ignored; only the three button columns, matched by their Name,
    ''' trigger an action. ObtenerFilaGrid reads the grid's current row rather than e.RowIndex.
    ''' </summary>
    Private Sub dgvLista_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLista.CellContentClick
        If dgvLista Is Nothing Then
            Return
        End If
        If dgvLista.RowCount <= 0 Then Return

        If e.ColumnIndex >= 0 Then
            Dim nombreColumna As String = dgvLista.Columns(e.ColumnIndex).Name
            Dim indice = e.RowIndex
            If nombreColumna = "btnVer" Or nombreColumna = "btnEliminar" Or nombreColumna = "btnEditar" Then
                ObtenerFilaGrid(nombreColumna)
            End If
        End If
    End Sub

End Class
End Namespace
