' A WinForms maintenance screen for the payment types (TipoPago) of the first active caseta. On
' load, ObtenerCaseta stores that CasetaID, and Inicializar queries its TipoPago rows into a
' DataSet that a DataView shows in the grid. Clicking a row copies its values into the edit boxes
' in edit mode, and Nuevo clears them for a new entry. Guardar sends the boxes and the _edicion
' flag to the data layer and reloads on success. The search box and the filter combo only change
' the DataView's RowFilter; they never query the database again.
Imports Negocio

Namespace Administracion
Public Class frmTipoPago

    'RESULTADO DE EXCEPCION
    Private _excepcion As System.Exception = Nothing
    Private _mensaje As String = String.Empty
    ''' <summary>
    ''' Set to True by a grid click and False by Nuevo, Cancelar or a successful save; it is passed
    ''' unchanged to GuardarDatosTipoPago.
    ''' </summary>
    Private _edicion As Boolean

    'OBJETOS DE ACCESO A DATOS
    Private _datos As New ConexionDatos(True)
    Private _fuenteDatos As New DataSet
    Private _dataAdapter As New SqlClient.SqlDataAdapter

    Private _consulta As String = ""
    ''' <summary>
    ''' Stays 0 when no active caseta is found, so the later queries and saves then use CasetaID 0.
    ''' </summary>
    Private _casetaID As Integer = 0
    ''' <summary>
    ''' The order matters: Inicializar builds its query from _casetaID, so the caseta must be read
    ''' first.
    ''' </summary>
    Private Sub frmTipoPago_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ObtenerCaseta()
        Inicializar()
    End Sub
    Private Sub ObtenerCaseta()
        Try
            Dim eActivo As Integer = 0
            Dim cSentencia As String = "select Top 1 CasetaID from Caseta where EsActivo=1"
            Dim oDatos As New DataSet
            oDatos = _datos.ObtenerFuenteDeDatos(cSentencia)
            ' An empty or invalid result leaves _casetaID unchanged and skips the label update.
            If Not _datos.EsFuenteDatosValido(oDatos) Then
                MessageBox.Show("CasetaID vació.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Top 1 with no ORDER BY gives no stated choice when several casetas have EsActivo=1.
            _casetaID = CType(oDatos.Tables(0).Rows(0)("CasetaID"), Integer)
            lblCasetaID.Text = "CasetaID:" & _casetaID

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Called on load and after every successful save. It clears the boxes, including the status
    ''' text, re-queries the rows, rebuilds the filter list at "NA" and disables the edit boxes.
    ''' </summary>
    Private Sub Inicializar()
        LimpiarCaja(String.Empty)
        ' _casetaID is an Integer, so the concatenation yields text such as "Select * From
        ' TipoPago where CasetaID=5".
        _consulta = "Select * From TipoPago where CasetaID=" & _casetaID
        _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
        CargarGrid()
        CargarCamposFiltro()
        KeyPreview = True

        HabilitarCaja(False)
    End Sub

    Private Sub CargarGrid()
        Try
            ' The grid and the filters need the result to contain the columns Tipo, TipoPagoID,
            ' Activo, EsMarcacion and EsTemporal. A missing Tipo makes the Sort throw, which the
            ' Catch shows in a message box.
            dvLista.Table = _fuenteDatos.Tables(0)
            dvLista.Table.TableName = "Lista"
            dvLista.AllowDelete = False
            dvLista.AllowEdit = False
            dvLista.AllowNew = False
            dvLista.Sort = "Tipo"
            dgvLista.DataSource = dvLista
            ' Counts the table's rows, so the total ignores any RowFilter; the filter handlers
            ' count grid rows instead.
            lblFilasEncontradas.Text = "Total Registros: " & dvLista.Table.Rows.Count
            GenerarFormatoGrid(dgvLista)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Errors while styling are swallowed, so the grid still shows with default styles. The
    ''' parameter has the same name as the form's grid and hides it inside this method.
    ''' </summary>
    Private Sub GenerarFormatoGrid(dgvLista As DataGridView)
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
        ' Does nothing without a current cell, and reads columns by position: 0 code, 1 type,
        ' 2 marcacion flag, 3 Activo/Baja text, as returned by Select *.
        If dgvLista.CurrentCell Is Nothing Then Exit Sub
        Dim iRow As Integer = dgvLista.CurrentCell.RowIndex
        If iRow >= 0 Then
            ' Each assignment moves the grid's current cell, so after this method the selection
            ' rests on column 3 of the clicked row.
            dgvLista.CurrentCell = dgvLista.Rows(iRow).Cells(0)
            txtTipoPagoID.Text = dgvLista.CurrentCell.Value
            dgvLista.CurrentCell = dgvLista.Rows(iRow).Cells(1)
            txtTipoPago.Text = dgvLista.CurrentCell.Value
            dgvLista.CurrentCell = dgvLista.Rows(iRow).Cells(2)
            CheckMarcacion.Checked = dgvLista.CurrentCell.Value
            dgvLista.CurrentCell = dgvLista.Rows(iRow).Cells(3)
            cboActivo.Text = dgvLista.CurrentCell.Value
        End If

    End Sub

    Private Sub LimpiarCaja(limpiar As String)
        txtTipoPagoID.Text = limpiar
        txtTipoPago.Text = limpiar
        ' Assumes cboActivo already holds at least one item; index 0 is the default for a new
        ' record.
        cboActivo.SelectedIndex = 0
        CheckMarcacion.Checked = False
        txtEstatus.Text = ""
    End Sub

    ''' <summary>
    ''' Callers pass True or False, which are converted to and from String for this parameter.
    ''' </summary>
    Private Sub HabilitarCaja(habilitar As String)
        txtTipoPagoID.Enabled = habilitar
        txtTipoPago.Enabled = habilitar
    End Sub

    ''' <summary>
    ''' The marcacion check box goes to the data layer as 1 or 0. A returned exception object means
    ''' failure, and Nothing means success.
    ''' </summary>
    Public Sub Guardar()
        Try
            Dim eMarcacion As Integer = 0
            If CheckMarcacion.Checked Then
                eMarcacion = 1
            End If

            Dim _color As Color
            _excepcion = _datos.GuardarDatosTipoPago(_casetaID, txtTipoPagoID.Text, txtTipoPago.Text,
                                                     cboActivo.Text, eMarcacion, _edicion)

            If _excepcion Is Nothing Then
                _mensaje = "Proceso con éxito."
                _color = Color.DarkGreen
                ' Inicializar clears txtEstatus, so the status text written below still appears
                ' after the reload.
                Inicializar()
                _edicion = False
            Else
                _mensaje = _excepcion.Message
                _color = Color.Coral
            End If
            txtEstatus.Text = _mensaje
            txtEstatus.ForeColor = _color
        Catch ex As Exception
            ' An exception thrown here leaves the status colour as it was before.
            txtEstatus.Text = ex.Message
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Example: typing " 1'2 " trims to "1'2" and gives the filter "TipoPagoID LIKE '*1''2*'". The
    ''' quote is doubled so it stays inside the literal.
    ''' </summary>
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        Dim cTextoBusqueda As String = txtBuscar.Text.TrimStart().TrimEnd()
        'Si la cadena de busqueda es nula o vacia restaura todos los
        'registros disponibles encontrados
        If cTextoBusqueda Is String.Empty Or cTextoBusqueda.Length = 0 Then
            With dvLista
                ' True is converted to the expression text "True", which every row satisfies, so
                ' all rows show again.
                .RowFilter = True
            End With
        Else
            Dim cTextoFiltro As String = String.Format("{0} LIKE '*{1}*'", "TipoPagoID", cTextoBusqueda.Replace("'", "''"))
            'Filtra el objeto de vista con el filtro enunciado en la cadena de filtrado
            With dvLista
                .RowFilter = cTextoFiltro
            End With
        End If

        ' Read after the filter is applied, so it counts only the visible rows; AllowNew is False,
        ' so no blank new-row is counted.
        lblFilasEncontradas.Text = "Total Registros: " & dgvLista.Rows.Count
    End Sub

    ''' <summary>
    ''' The boxes are cleared before the row is copied in, so no field keeps a value from a previous
    ''' row. The ID box is then locked so an edit cannot change the key.
    ''' </summary>
    Private Sub dgvLista_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLista.CellClick
        LimpiarCaja(String.Empty)
        HabilitarCaja(True)
        LlenarDesdeGrid()
        _edicion = True
        txtTipoPagoID.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears the fields and turns off edit mode, so the next save goes out with _edicion False.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        txtTipoPagoID.Focus()
        HabilitarCaja(True)
        LimpiarCaja(String.Empty)
        _edicion = False
        txtTipoPagoID.Enabled = True
        txtTipoPagoID.Focus()
    End Sub

    ''' <summary>
    ''' Binds the DataView to the DataSet already loaded without querying again, and leaves the edit
    ''' boxes' text as it is.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        CargarGrid()
        HabilitarCaja(False)
        _edicion = False

    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Or does not short-circuit, so all three checks are always evaluated; whitespace-only
        ' text passes the length tests.
        If txtTipoPagoID.Text.Length <= 0 Or txtTipoPago.Text.Length <= 0 Or
            cboActivo.SelectedIndex < 0 Then
            txtEstatus.Text = "Faltán campos por llenar."
        Else
            Guardar()
        End If
    End Sub
    Private Sub CargarCamposFiltro()

        cboFiltrar.Items.Clear()
        cboFiltrar.Items.Add("NA")
        cboFiltrar.Items.Add("Activo")
        cboFiltrar.Items.Add("Baja")
        cboFiltrar.Items.Add("EsMarcacion")
        cboFiltrar.Items.Add("NoMarcacion")
        cboFiltrar.Items.Add("EsTemporal")
        cboFiltrar.Items.Add("NoEsTemporal")
        ' Starts at "NA", the choice that shows every row.
        cboFiltrar.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Every branch replaces the whole RowFilter, so the filters never combine with each other or
    ''' with the search text.
    ''' </summary>
    Private Sub cboFiltrar_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboFiltrar.SelectedValueChanged
        If cboFiltrar.Text = "NA" Then
            With dvLista
                .RowFilter = True
            End With
            lblFilasEncontradas.Text = "Total Registros: " & dgvLista.Rows.Count
        Else

            Select Case cboFiltrar.Text
                Case "Activo"
                    Dim cTextoBusqueda As String = "Activo"

                    'Si la cadena de busqueda es nula o vacia restaura todos los
                    'registros disponibles encontrados
                    If cTextoBusqueda Is String.Empty Or cTextoBusqueda.Length = 0 Then
                        With dvLista
                            .RowFilter = True
                        End With
                    Else
                        ' Example: this gives "Activo LIKE '*Activo*'", which matches any Activo
                        ' value containing that word, such as "Activo" but not "Baja".
                        Dim cTextoFiltro As String = String.Format("{0} LIKE '*{1}*'", "Activo", cTextoBusqueda)
                        'Filtra el objeto de vista con el filtro enunciado en la cadena de filtrado
                        With dvLista
                            .RowFilter = cTextoFiltro
                        End With
                    End If

                    lblFilasEncontradas.Text = "Total Registros: " & dgvLista.Rows.Count
                Case "Baja"
                    Dim cTextoBusqueda As String = "Baja"

                    'Si la cadena de busqueda es nula o vacia restaura todos los
                    'registros disponibles encontrados
                    If cTextoBusqueda Is String.Empty Or cTextoBusqueda.Length = 0 Then
                        With dvLista
                            .RowFilter = True
                        End With
                    Else
                        Dim cTextoFiltro As String = String.Format("{0} LIKE '*{1}*'", "Activo", cTextoBusqueda)
                        'Filtra el objeto de vista con el filtro enunciado en la cadena de filtrado
                        With dvLista
                            .RowFilter = cTextoFiltro
                        End With
                    End If

                    lblFilasEncontradas.Text = "Total Registros: " & dgvLista.Rows.Count
                Case "EsMarcacion"
                    Dim eValor As Boolean = True
                    Dim cTextoFiltro As String = ""
                    ' String.Format writes the Boolean as "True", giving "EsMarcacion=True ",
                    ' which compares against the boolean column.
                    cTextoFiltro = String.Format("{0}={1} ", "EsMarcacion", eValor)
                    With dvLista
                        .RowFilter = cTextoFiltro
                    End With

                    lblFilasEncontradas.Text = "Total Registros: " & dgvLista.Rows.Count
                Case "NoMarcacion"
                    Dim eValor As Boolean = False
                    Dim cTextoFiltro As String
                    cTextoFiltro = String.Format("{0} = {1} ", "EsMarcacion", eValor)
                    With dvLista
                        .RowFilter = cTextoFiltro
                    End With

                    lblFilasEncontradas.Text = "Total Registros: " & dgvLista.Rows.Count
                Case "EsTemporal"
                    Dim eValor As Boolean = True
                    Dim cTextoFiltro As String = ""
                    cTextoFiltro = String.Format("{0} = {1}", "EsTemporal", eValor)
                    With dvLista
                        .RowFilter = cTextoFiltro
                    End With

                    lblFilasEncontradas.Text = "Total Registros: " & dgvLista.Rows.Count
                Case "NoEsTemporal"
                    Dim eValor As Boolean = False
                    ' The False value becomes the text "False", so the filter built below reads
                    ' "EsTemporal = False ".
                    Dim cTextoBusqueda As String = eValor

                    'Si la cadena de busqueda es nula o vacia restaura todos los
                    'registros disponibles encontrados
                    If cTextoBusqueda Is String.Empty Or cTextoBusqueda.Length = 0 Then
                        With dvLista
                            .RowFilter = True
                        End With
                    Else
                        'Filtra el objeto de vista con el filtro enunciado en la cadena de filtrado
                        Dim cTextoFiltro As String = String.Format("{0} = {1} ", "EsTemporal", cTextoBusqueda)
                        With dvLista
                            .RowFilter = cTextoFiltro
                        End With
                    End If

                    lblFilasEncontradas.Text = "Total Registros: " & dgvLista.Rows.Count
            End Select
        End If
    End Sub
End Class
End Namespace
