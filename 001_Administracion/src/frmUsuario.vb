Imports System.Linq
Imports System.Data

Imports Negocio

Namespace Administracion
''' <summary>
''' Windows form for maintaining user records. On load it fills the booth combo with active booths,
''' then lists the users of the selected booth in a read-only, filterable grid and fills the
''' user-type combo. What the logged-in user (row 0 of the data set passed to the constructor) may
''' see depends on its UsuarioTipoID: 3 or 4 see only types 3, 4 and 5, while 1 sees every type.
''' Clicking a grid row copies that record into the text boxes in edit mode, Nuevo clears them for
''' an insert, and Guardar sends either one to ConexionDatos and reloads the list. The _edicion flag
''' carries the insert-or-edit choice between these steps.
''' </summary>
Public Class frmUsuario
    Private _excepcion As Exception = Nothing
    Private _mensaje As String = String.Empty
    Private _edicion As Boolean
    ''' <summary>
    ''' Shared connection helper for every query on this form: booths, users, user types and lanes,
    ''' plus the save call.
    ''' </summary>
    Private _datos As ConexionDatos = New ConexionDatos(True, 0)
    ''' <summary>
    ''' Latest user list, bound to the grid through dvLista; LlenarDesdeGrid also reads it to
    ''' recover the stored password of a selected row.
    ''' </summary>
    Private _fuenteDatos As DataSet = New DataSet
    Private _dataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter
    Private _consulta As String = "" 'variable para la sentencia
    ''' <summary>
    ''' Cached form returned by Instancia; once it is set, later calls return the same object and
    ''' ignore their dataSetUsuario argument.
    ''' </summary>
    Private Shared _instancia As frmUsuario
    Public _esSoloNumeros As Boolean
    ''' <summary>
    ''' Last text box that received focus, set by ObtenerFoco.
    ''' </summary>
    Public _objetoTextBox As TextBox
    Public _esBotonDelete As Boolean
    ''' <summary>
    ''' Logged-in user's data; every role check reads UsuarioTipoID from Tables(0).Rows(0), so it
    ''' needs at least one row.
    ''' </summary>
    Private _dataSetUsuario As DataSet
    Public Sub New(ByVal dataSetUsuario As DataSet)
        InitializeComponent()
        Me._dataSetUsuario = dataSetUsuario
    End Sub
    ''' <summary>
    ''' Creates the form on the first call only; the field is never cleared in this class, so every
    ''' later call returns that first instance.
    ''' </summary>
    Public Shared Function Instancia(ByVal dataSetUsuario As DataSet) As frmUsuario
        If _instancia Is Nothing Then
            _instancia = New frmUsuario(dataSetUsuario)
        End If
        Return _instancia
    End Function
    Private Sub ObtenerFoco(sender As Object, e As EventArgs)
        Dim txtbox As TextBox = CType(sender, TextBox)
        txtbox.BackColor = System.Drawing.Color.LightGoldenrodYellow
        ' Records which box has focus so code outside this class can reach it through the public
        ' field.
        _objetoTextBox = txtbox
    End Sub
    Private Sub PerderFoco(sender As Object, e As EventArgs)
        Dim txtbox As TextBox = CType(sender, TextBox)
        txtbox.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub frmUsuario_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The booth combo must be filled first, because Inicializar builds its user query from
        ' cboCasetaID.SelectedValue.
        CargarCaseta()
        Inicializar()
    End Sub
    Private Sub CargarCaseta()
        Try

            ' Display text joins the ID and description, so booth 7 with description "Norte" shows
            ' as "7-Norte", while the value stays 7.
            Dim Consultaid As String = "select CasetaID, (Cast(CasetaID as varchar(10)) + '-' + Descripcion) as Descripcion  from Caseta" & vbNewLine &
                                       "where EsActivo=1;"
            Dim dtsCaseta As New DataSet
            dtsCaseta = _datos.ObtenerFuenteDeDatos(Consultaid)
            'Valida el dataset
            If Not _datos.EsFuenteDatosValido(dtsCaseta) Then
                ' With no active booths the combo stays unbound, and the later user query is built
                ' with an empty CasetaID.
                Exit Sub
            End If
            'Carga el combo
            cboCasetaID.DataSource = dtsCaseta.Tables(0)
            cboCasetaID.ValueMember = "CasetaID"
            cboCasetaID.DisplayMember = "Descripcion"
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the user-list query from the logged-in role and the selected booth. For booth 2 and
    ''' role 1 the filter reads "where CasetaID=2". For a role other than 1, 3 or 4, _consulta keeps
    ''' whatever it held before.
    ''' </summary>
    Private Sub Inicializar()
        ' Clearing runs before LlenarTipoUsuario binds the type combo, which is why LimpiarCaja
        ' checks that the combo has items.
        LimpiarCaja("")
        'Si es gerente de tienda, oficina o recibidor
        If _dataSetUsuario.Tables(0).Rows(0).Item("UsuarioTipoID") = 3 Or _dataSetUsuario.Tables(0).Rows(0).Item("UsuarioTipoID") = 4 Then
            _consulta = "Select Us.UsuarioID,US.Nombre,US.ApellidoPaterno,US.ApellidoMaterno,Us.Password,Us.UsuarioTipoID,Ut.Descripcion,US.Activo,US.Fecha,US.CasetaID From Usuario US INNER JOIN UsuarioTipo UT" & vbNewLine &
                        "ON US.UsuarioTipoID=UT.UsuarioTipoID where CasetaID=" & cboCasetaID.SelectedValue & " And Us.UsuarioTipoId In ('5','3','4') order by 2 asc"
        End If
        'Si es Administrador
        If _dataSetUsuario.Tables(0).Rows(0).Item("UsuarioTipoID") = 1 Then
            _consulta = "Select Us.UsuarioID,US.Nombre,US.ApellidoPaterno,US.ApellidoMaterno,Us.Password,Us.UsuarioTipoID,Ut.Descripcion,US.Activo,US.Fecha,US.CasetaID From Usuario US INNER JOIN UsuarioTipo UT" & vbNewLine &
                        "ON US.UsuarioTipoID=UT.UsuarioTipoID where CasetaID=" & cboCasetaID.SelectedValue & " order by Us.ApellidoPaterno asc"
        End If
        _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
        CargarGrid()
        ' KeyPreview lets the form see key events before the focused control does.
        Me.KeyPreview = True
        HabilitarCaja(False)
        LlenarTipoUsuario()
    End Sub
    Private Sub CargarGrid()
        Try
            ' dvLista wraps the new table read-only and sorted by Nombre; the record count shows
            ' every table row, with no filter applied.
            dvLista.Table = _fuenteDatos.Tables(0)
            dvLista.Table.TableName = "Lista"
            dvLista.AllowDelete = False
            dvLista.AllowEdit = False
            dvLista.AllowNew = False
            dvLista.Sort = "Nombre"
            dgvLista.DataSource = dvLista
            lblFilasEncontradas.Text = "Total Registros: " & dvLista.Table.Rows.Count
            GenerarFormatoGrid(dgvLista)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub GenerarFormatoGrid(ByVal dgvLista As DataGridView)
        Try
            With dgvLista
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.SkyBlue
                .AlternatingRowsDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 11)
                .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 11)
                ' 5 is the narrowest width a column accepts; 0 throws and skips the rest of the formatting.
                .Columns("UsuarioTipoID").Width = 5
                .Columns("Nombre").Width = 150
                .Columns("ApellidoPaterno").Width = 150
                .Columns("ApellidoMaterno").Width = 150
            End With
            ' Password and Fecha stay in the bound table for LlenarDesdeGrid, but are hidden from
            ' view.
            dgvLista.Columns("Password").Visible = False
            dgvLista.Columns("Fecha").Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the edit controls. Each value is read by moving CurrentCell
    ''' to the named column, so the row's CasetaID cell is left as the current cell at the end.
    ''' </summary>
    Public Sub LlenarDesdeGrid()
        If dgvLista.CurrentCell Is Nothing Then Exit Sub
        Dim rowIndex As Integer = dgvLista.CurrentCell.RowIndex
        If rowIndex >= 0 Then
            dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells("UsuarioID")
            ' Setting the ID fires txtUsuarioID_TextChanged, which overwrites txtPassword with the
            ' ID. That is why the password is cleared and then reloaded from the table below.
            txtUsuarioID.Text = dgvLista.CurrentCell.Value
            dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells("Nombre")
            txtNombre.Text = dgvLista.CurrentCell.Value
            dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells("ApellidoPaterno")
            txtPaterno.Text = dgvLista.CurrentCell.Value
            dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells("ApellidoMaterno")
            txtMaterno.Text = dgvLista.CurrentCell.Value
            'Con el UsuarioID de la fila seleccionada se busca su contraseña original
            Dim sId As String = txtUsuarioID.Text
            txtPassword.Text = ""

            If Not String.IsNullOrEmpty(sId) Then
                'Obtenemos la fila seleccionada de a la tabla
                Dim rowArray As DataRow() = _fuenteDatos.Tables(0).Select("UsuarioID=" & CInt(sId) & "")

                If rowArray.Length > 0 Then
                    'buscamos su contraseña original y lo asignamos al texBox
                    txtPassword.Text = rowArray(0)("Password")
                End If
            End If

            dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells("UsuarioTipoID")
            cboTipoUsuario.SelectedValue = dgvLista.CurrentCell.Value
            dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells("Activo")
            cboActivo.Text = dgvLista.CurrentCell.Value
            dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells("CasetaID")
            ' Selecting the row's booth in the combo also changes the booth that later list
            ' queries use.
            cboCasetaID.SelectedValue = dgvLista.CurrentCell.Value
        End If
    End Sub
    ''' <summary>
    ''' Fills every text box with the given string and puts both combos back on their first item;
    ''' the type combo is only reset when it already has items.
    ''' </summary>
    Private Sub LimpiarCaja(ByVal limpiar As String)
        txtUsuarioID.Text = limpiar
        txtNombre.Text = limpiar
        txtPaterno.Text = limpiar
        txtMaterno.Text = limpiar
        txtPassword.Text = limpiar
        cboActivo.SelectedIndex = 0
        'Reiniciar combos
        If cboTipoUsuario.Items.Count > 0 Then
            cboTipoUsuario.SelectedIndex = 0
        End If
        txtEstatus.Text = ""
    End Sub

    ''' <summary>
    ''' Toggles only the text boxes; the combos stay enabled either way.
    ''' </summary>
    Private Sub HabilitarCaja(ByVal habilitar As String)
        txtUsuarioID.Enabled = habilitar
        txtNombre.Enabled = habilitar
        txtPaterno.Enabled = habilitar
        txtMaterno.Enabled = habilitar
        txtPassword.Enabled = habilitar
    End Sub

    ''' <summary>
    ''' Returns True only when the data set has at least one table and that first table has at least
    ''' one row.
    ''' </summary>
    Private Function EsFuenteDatosValido(ByVal datSet As DataSet) As Boolean
        Try
            If datSet Is Nothing Then Return False
            If datSet.Tables.Count <= 0 Then Return False
            If datSet.Tables(0).Rows.Count <= 0 Then Return False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    Private Sub LlenarTipoUsuario()
        Try
            If Not EsFuenteDatosValido(_dataSetUsuario) Then Exit Sub

            'Si es gerente de tienda
            If _dataSetUsuario.Tables(0).Rows(0).Item("UsuarioTipoID") = 3 Or _dataSetUsuario.Tables(0).Rows(0).Item("UsuarioTipoID") = 4 Then
                ' Roles 3 and 4 can assign only types 3 and 4; ordering by column 2 sorts by
                ' Descripcion.
                _consulta = "select UsuarioTipoID,Descripcion from UsuarioTipo where UsuarioTipoID In (3,4) order by 2 asc"
            End If
            'Si es administrador
            If _dataSetUsuario.Tables(0).Rows(0).Item("UsuarioTipoID") = 1 Then
                _consulta = "select * From UsuarioTipo order by 2 asc"
            End If


            Dim _dataSetTipoUsuario = New DataSet
            _dataSetTipoUsuario = _datos.ObtenerFuenteDeDatos(_consulta)
            If Not EsFuenteDatosValido(_dataSetTipoUsuario) Then
                Exit Sub
            End If
            cboTipoUsuario.DataSource = _dataSetTipoUsuario.Tables(0)
            cboTipoUsuario.DisplayMember = "Descripcion"
            cboTipoUsuario.ValueMember = "UsuarioTipoID"
            cboTipoUsuario.SelectedIndex = 0 'Seleccionar el primer elemento de la lista
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Enter is consumed and replaced by a Tab keystroke, so focus moves to the next control in tab
    ''' order.
    ''' </summary>
    Private Sub SimularTab(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Saves the edit controls through GuardarDatosUsuario. It passes _edicion, which is True after
    ''' a grid click and False after Nuevo. The returned exception decides whether the status shows
    ''' success in green or the error text in coral.
    ''' </summary>
    Public Sub Guardar()
        Try

            'validar campos
            If txtUsuarioID.Text.Trim.Length <= 0 Or txtNombre.Text.Length <= 0 Or txtPaterno.Text.Length <= 0 Or txtMaterno.Text.Length <= 0 Or txtPassword.Text.Length <= 0 Then
                txtEstatus.Text = "Campos vaciós."
                Exit Sub
            End If
            _excepcion = _datos.GuardarDatosUsuario(CInt(cboCasetaID.SelectedValue), CInt(txtUsuarioID.Text), txtNombre.Text, txtPaterno.Text, txtMaterno.Text, CInt(txtPassword.Text), CStr(cboTipoUsuario.SelectedValue), cboActivo.Text, _edicion)
            Dim colorEstatus As System.Drawing.Color
            If _excepcion Is Nothing Then
                _mensaje = "Proceso con éxito."
                colorEstatus = Color.DarkGreen
                ' On success the list is reloaded with the current booth. Inicializar disables the
                ' boxes and Nuevo turns them back on for the next insert.
                Inicializar()
                _edicion = False
                LimpiarCaja(String.Empty)
                _edicion = False
                txtUsuarioID.Enabled = True
                txtUsuarioID.Focus()
                Nuevo()
            Else
                _mensaje = _excepcion.Message
                colorEstatus = Color.Coral
            End If
            txtEstatus.Text = _mensaje
            txtEstatus.ForeColor = colorEstatus
            Dim evento As String = "alta"
            If _edicion = True Then evento = "edicion"
        Catch ex As Exception
            txtEstatus.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first Carril row as a data set. When none is found it shows a message and
    ''' returns Nothing.
    ''' </summary>
    Public Function ObtenerDatosCarrilT() As DataSet
        Try
            Dim dtsCarril As New DataSet
            Dim sqlESTACIONES As String = "Select Top 1 * from Carril;"
            dtsCarril = _datos.ObtenerFuenteDeDatos(sqlESTACIONES)
            'VAlida el DATASET 
            If (_datos.EsFuenteDatosValido(dtsCarril) = False) Then MessageBox.Show("Datos no encontrados.") : Exit Function
            Return dtsCarril
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Puts the form into edit mode for the clicked row; the ID box is locked because it identifies
    ''' the record being changed.
    ''' </summary>
    Private Sub dgvLista_Click(sender As System.Object, e As System.EventArgs) Handles dgvLista.Click
        LimpiarCaja("")
        HabilitarCaja(True)
        LlenarDesdeGrid()
        _edicion = True
        txtUsuarioID.Enabled = False
    End Sub
    Private Sub btnGuardar_Click(sender As System.Object, e As System.EventArgs) Handles btnGuardar.Click
        Guardar()
    End Sub
    ''' <summary>
    ''' Reloads the list from the Usuario table alone, without the UsuarioTipo join, so the grid
    ''' gets that table's columns rather than the ones Inicializar selects.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        'CARGAR LISTA
        If _dataSetUsuario.Tables(0).Rows(0).Item("UsuarioTipoID") = 3 Or _dataSetUsuario.Tables(0).Rows(0).Item("UsuarioTipoID") = 4 Then
            'Si es gerente de tienda, oficina o recibidor
            _consulta = "select * From Usuario where CasetaID=" & cboCasetaID.SelectedValue & " And UsuarioTipoId In ('5','3','4') order by 2 asc"
        End If
        If _dataSetUsuario.Tables(0).Rows(0).Item("UsuarioTipoID") = 1 Then
            _consulta = "select * From Usuario where CasetaID=" & cboCasetaID.SelectedValue & " order by 2 asc"
        End If
        _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
        CargarGrid()
        HabilitarCaja(False)
        _edicion = False
        LimpiarCaja("")
    End Sub
    Private Sub btnSalir_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub txtUsuarioID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUsuarioID.KeyPress
        'CARACTERES 0-9 DEL TECLADO
        If Not IsNumeric(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then e.Handled = True
        SimularTab(e)
    End Sub
    Private Sub txtUsuarioID_TextChanged(sender As Object, e As EventArgs) Handles txtUsuarioID.TextChanged
        ' Typing a new ID sets the password to the same text, so a new user starts with a password
        ' equal to its ID unless it is changed afterwards.
        txtPassword.Text = txtUsuarioID.Text
    End Sub
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        Dim buscar As String = txtBuscar.Text.TrimStart().TrimEnd()
        ' An empty search sets the filter "True", which keeps every row.
        If buscar Is String.Empty Or buscar.Length = 0 Then
            With dvLista
                .RowFilter = CStr(True)
            End With
        Else
            ' Single quotes are doubled so the text stays inside the LIKE literal; searching D'Ar
            ' yields ApellidoPaterno LIKE '*D''Ar*'.
            Dim sFilters As String = String.Format("{0} LIKE '*{1}*'", "ApellidoPaterno", buscar.Replace("'", "''"))
            With dvLista
                .RowFilter = sFilters
            End With
        End If
        ' The count comes from the grid rows, so unlike CargarGrid it reflects the filter.
        lblFilasEncontradas.Text = "Total Registros: " & dgvLista.Rows.Count
    End Sub

    ''' <summary>
    ''' Clears the controls and switches to insert mode, so the next Guardar sends _edicion as
    ''' False.
    ''' </summary>
    Private Sub Nuevo()
        HabilitarCaja(True)
        LimpiarCaja(String.Empty)
        _edicion = False

        txtUsuarioID.Enabled = True
        txtUsuarioID.Focus()
    End Sub
    Private Sub btnNuevo_Click(sender As System.Object, e As System.EventArgs) Handles btnNuevo.Click
        Nuevo()
    End Sub


    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtPaterno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPaterno.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtMaterno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMaterno.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPassword.KeyPress
        SimularTab(e)
    End Sub

    Private Sub cboTipoUsuario_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboTipoUsuario.KeyPress
        SimularTab(e)
    End Sub

    Private Sub cboActivo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboActivo.KeyPress
        SimularTab(e)
    End Sub
    Private Sub PictureTeclado_Click(sender As Object, e As EventArgs) Handles PictureTeclado.Click
        ' The icon stays disabled after opening, so only one keyboard window comes from this
        ' click; the window is placed after Show at a fixed screen point.
        PictureTeclado.Enabled = False
        Dim Formulario As New frmTeclado(Me)
        Formulario.Show()
        Formulario.Location = New Point(575, 100)
    End Sub

    Private Sub txtUsuarioID_GotFocus(sender As Object, e As EventArgs) Handles txtUsuarioID.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtUsuarioID_LostFocus(sender As Object, e As EventArgs) Handles txtUsuarioID.LostFocus
        PerderFoco(sender, e)
    End Sub


    Private Sub txtNombre_GotFocus(sender As Object, e As EventArgs) Handles txtNombre.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtNombre_LostFocus(sender As Object, e As EventArgs) Handles txtNombre.LostFocus
        PerderFoco(sender, e)
    End Sub


    Private Sub txtPaterno_GotFocus(sender As Object, e As EventArgs) Handles txtPaterno.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtPaterno_LostFocus(sender As Object, e As EventArgs) Handles txtPaterno.LostFocus
        PerderFoco(sender, e)
    End Sub


    Private Sub txtMaterno_GotFocus(sender As Object, e As EventArgs) Handles txtMaterno.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtMaterno_LostFocus(sender As Object, e As EventArgs) Handles txtMaterno.LostFocus
        PerderFoco(sender, e)
    End Sub


    Private Sub txtPassword_GotFocus(sender As Object, e As EventArgs) Handles txtPassword.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtPassword_LostFocus(sender As Object, e As EventArgs) Handles txtPassword.LostFocus
        PerderFoco(sender, e)
    End Sub

    ''' <summary>
    ''' Needs a user ID in the box; it opens the address form modally with the ID and the full name
    ''' joined by single spaces.
    ''' </summary>
    Private Sub btnDomicilio_Click(sender As Object, e As EventArgs)
        If String.IsNullOrEmpty(txtUsuarioID.Text) Then Exit Sub

        Dim frm As New frmDomicilio
        frm.lblUsuarioID.Text = txtUsuarioID.Text
        frm.lblUsuarioNombre.Text = txtNombre.Text & Space(1) & txtPaterno.Text & Space(1) & txtMaterno.Text

        frm.ShowDialog()
    End Sub
End Class
End Namespace
