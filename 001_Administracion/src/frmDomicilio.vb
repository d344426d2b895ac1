' Lists, adds and edits the address rows (Domicilio) that belong to the user whose key is in
' lblUsuarioID. On load, the municipality combo is filled for the state of the first Carril row,
' and then that user's addresses are loaded into dgvLista. Clicking a grid cell copies that row
' into the fields, keeps its DomicilioID and sets _edicion, so the next Guardar runs an UPDATE;
' without a click, Guardar runs an INSERT. Every query method writes its SQL into the shared
' _consulta and puts its result in a new _dataSet, so each call overwrites what the previous query
' left there.
Namespace Administracion
Public Class frmDomicilio
    Private _excepcion As Exception = Nothing
    Private _mensaje As String = String.Empty

    Private _edicion As Boolean
    ''' <summary>
    ''' Shared by every query and write in this form: ObtenerFuenteDeDatos and EsFuenteDatosValido
    ''' for reads, Actualizar for writes.
    ''' </summary>
    Private _datos As New Negocio.ConexionDatos(True, 0)
    Private _dataSet As New DataSet
    Private _dataAdapter As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Holds the SQL of the most recent query; each method rebuilds it before use.
    ''' </summary>
    Private _consulta As String = " Select * From Usuario "
    Private Shared _instancia As frmUsuario

    Public _esSoloNumeros As Boolean
    Public _objetoTextBox As TextBox
    Public _esBotonDelete As Boolean
    Private _estadoID As String

    ''' <summary>
    ''' Closes the form without saving anything.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub btnBuscarDomicilio_Click(sender As Object, e As EventArgs) Handles btnBuscarDomicilio.Click
        ' Cancelling the dialog returns an empty string, which clears any path already in the box.
        txtComprobanteDomicilio.Text = buscarArchivo()
    End Sub
    ''' <summary>
    ''' Highlights the focused box and stores it in the public field _objetoTextBox, where code that
    ''' holds this form can read the last box that had focus.
    ''' </summary>
    Private Sub ObtenerFoco(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, TextBox).BackColor = Color.LightGoldenrodYellow
        _objetoTextBox = DirectCast(sender, TextBox)
    End Sub
    Private Sub PerderFoco(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, TextBox).BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Returns the chosen path, or an empty string on cancel. CheckFileExists is off, so a typed
    ''' name that does not exist is returned as is. PDF is the first filter, with all files as the
    ''' second option.
    ''' </summary>
    Private Function buscarArchivo() As String
        Dim retorno As String = ""
        With openFD

            .Title = "Selecciona un archivo."
            .Filter = "Ficheros (*.PDF)|*.PDF|Todos los ficheros (*.*)|*.*"
            .Multiselect = False
            .CheckFileExists = False
            If .ShowDialog() = DialogResult.OK Then
                retorno = .FileName
            End If
        End With
        Return retorno
    End Function

    Private Sub btnBuscarINE_Click(sender As Object, e As EventArgs) Handles btnBuscarINE.Click
        txtComprobanteINE.Text = buscarArchivo()
    End Sub

    ''' <summary>
    ''' The IsNull wrappers turn NULL columns into empty strings and a NULL Activo into 0.
    ''' LlenarDesdeGrid relies on this, because it copies cell values straight into Text properties
    ''' and into a Boolean.
    ''' </summary>
    Private Sub LlenarDatosDomicilio()
        Try
            ActivarControles(True)
            ' The user key is escaped with EscaparTexto before it goes inside the quoted literal.
            _consulta = "Select IsNull(Calle,'') as Calle,Isnull(Exterior,'') as Exterioir,Isnull(Interior,'') as Interior,IsnUll(Colonia,'') as Colonia,IsNull (MunicipioID,'') as MunicipioID,IsNull(Telefono,'') as Telefono,IsNull(Email,'') as Email,IsNull(Placas,'') as Placas,IsNull(Comprobante,'') as Comprobante,IsNull(Identificacion,'') As Identificacion,IsNull(Activo,0) As Activo,DomicilioID From Domicilio Where UsuarioID ='" & EscaparTexto(lblUsuarioID.Text) & "'"
            _dataSet = New DataSet
            _dataSet = _datos.ObtenerFuenteDeDatos(_consulta)
            ' When the result is not valid, the method returns with the fields left enabled by the
            ' earlier call and the grid unchanged.
            If _datos.EsFuenteDatosValido(_dataSet) = False Then
                Exit Sub
            End If

            ' When rows exist, the fields stay read-only until a grid row is clicked, because
            ' LlenarDesdeGrid enables them again.
            ActivarControles(False)

            dgvLista.DataSource = _dataSet.Tables(0)
            GenerarFormatoGrid(dgvLista)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub LlenarMunicipios()
        Try
            ' Only municipalities of the state of the first Carril row are offered.
            ' ObtenerEstadoID reads that same state for saving.
            _consulta = "select MunicipioID,Municipio From Municipio where EstadoID In (select Top 1 EstadoID From Carril)"
            _dataSet = New DataSet
            _dataSet = _datos.ObtenerFuenteDeDatos(_consulta)
            If _datos.EsFuenteDatosValido(_dataSet) = False Then
                Exit Sub
            End If

            ' Binding to the DataTable keeps the combo's rows even after later queries replace
            ' _dataSet.
            cboMunicipio.DataSource = _dataSet.Tables(0)
            cboMunicipio.DisplayMember = "Municipio"
            cboMunicipio.ValueMember = "MunicipioID"
            cboMunicipio.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the trimmed EstadoID of the first Carril row, or "0" when the query gives no valid
    ''' data or fails. On failure the message is shown before returning.
    ''' </summary>
    Private Function ObtenerEstadoID() As String
        _estadoID = 0
        Try
            _consulta = "select Top 1 EstadoID From Carril"
            _dataSet = New DataSet
            _dataSet = _datos.ObtenerFuenteDeDatos(_consulta)
            If _datos.EsFuenteDatosValido(_dataSet) = False Then
                Return _estadoID
            End If
            _estadoID = _dataSet.Tables(0).Rows(0)("EstadoID").ToString.Trim
            Return _estadoID
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return _estadoID
        End Try
    End Function
    ''' <summary>
    ''' Sets the same nine text boxes to the given value. The municipality and status combos are
    ''' left as they are.
    ''' </summary>
    Private Sub limpiar(ByVal limpiar As String)
        txtCalle.Text = limpiar
        txtInterior.Text = limpiar
        txtExterior.Text = limpiar
        txtColonia.Text = limpiar
        txtTelefono.Text = limpiar
        txtEmail.Text = limpiar
        txtPlacas.Text = limpiar
        txtComprobanteDomicilio.Text = limpiar
        txtComprobanteINE.Text = limpiar
    End Sub
    ''' <summary>
    ''' Turns on or off the same nine text boxes that limpiar fills. Combos and buttons are not
    ''' affected.
    ''' </summary>
    Private Sub ActivarControles(ByVal activar As String)
        txtCalle.Enabled = activar
        txtInterior.Enabled = activar
        txtExterior.Enabled = activar
        txtColonia.Enabled = activar
        txtTelefono.Enabled = activar
        txtEmail.Enabled = activar
        txtPlacas.Enabled = activar
        txtComprobanteDomicilio.Enabled = activar
        txtComprobanteINE.Enabled = activar

    End Sub
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a single-quoted SQL literal. For
    ''' example, O'Neil becomes O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Function EscaparTexto(ByVal valor As String) As String
        If valor Is Nothing Then
            Return String.Empty
        End If
        Return valor.Replace("'", "''")
    End Function
    Private Sub Guardar()
        Dim usuarioID As String = lblUsuarioID.Text
        Dim calle As String = txtCalle.Text
        Dim interior As String = txtInterior.Text
        Dim exterior As String = txtExterior.Text
        Dim colonia As String = txtColonia.Text
        ' This is called before validation, so a failing Carril query shows its message even when
        ' the form then stops on an empty field.
        Dim estadoID As String = ObtenerEstadoID()
        ' With no item selected, SelectedValue is Nothing, and the municipality check below
        ' rejects it.
        Dim municipioID As String = cboMunicipio.SelectedValue
        Dim telefono As String = txtTelefono.Text
        Dim email As String = txtEmail.Text
        Dim placa As String = txtPlacas.Text
        Dim comprobanteDomicilio As String = txtComprobanteDomicilio.Text
        Dim comprobanteINE As String = txtComprobanteINE.Text
        Dim estatus As Integer = If(cboEstatus.Text = "Alta", 1, 0)

        Dim mensaje As String = ""

        ' The checks run in order and only the first empty field is reported. Exterior, phone,
        ' e-mail and both document paths may be left empty.
        If String.IsNullOrEmpty(usuarioID) Then
            mensaje = "Clave de usuario vacio."

        ElseIf String.IsNullOrEmpty(calle) Then
            mensaje = "Calle vacio"

        ElseIf String.IsNullOrEmpty(interior) Then
            mensaje = "número interior vació."
        ElseIf String.IsNullOrEmpty(colonia) Then
            mensaje = "colonia vació."
        ElseIf String.IsNullOrEmpty(municipioID) Then
            mensaje = "municipio vació."
        ElseIf String.IsNullOrEmpty(placa) Then
            mensaje = "placas vació."
        End If
        If String.IsNullOrEmpty(mensaje) = False Then
            MessageBox.Show(mensaje)
            Exit Sub
        End If
        _estadoID = 0

        Try
            If _edicion = True Then
                ' This updates only the Domicilio row picked in the grid. Activo comes from
                ' cboEstatus: "Alta" gives 1, anything else 0.
                _consulta = "Update Domicilio Set Calle='" & EscaparTexto(calle) & "',Exterior='" & EscaparTexto(exterior) & "',Interior='" & EscaparTexto(interior) & "',Colonia='" & EscaparTexto(colonia) & "',EstadoID='" & EscaparTexto(estadoID) & "',MunicipioID='" & EscaparTexto(municipioID) & "',Telefono='" & EscaparTexto(telefono) & "',Email='" & EscaparTexto(email) & "',Placas='" & EscaparTexto(placa) & "',Comprobante='" & EscaparTexto(comprobanteDomicilio) & "',Identificacion='" & EscaparTexto(comprobanteINE) & "',Activo=" & estatus & " where DomicilioID=" & _domicilioID

            Else
                ' A new row is always stored with Activo 1, whatever cboEstatus shows.
                _consulta = "Insert into Domicilio (UsuarioID,Calle,Exterior,Interior,Colonia,EstadoID,MunicipioID,Telefono,Email,Placas,Comprobante,Identificacion,Activo) Values ( '" & EscaparTexto(usuarioID) & "','" & EscaparTexto(calle) & "','" & EscaparTexto(exterior) & "','" & EscaparTexto(interior) & "','" & EscaparTexto(colonia) & "','" & EscaparTexto(estadoID) & "','" & EscaparTexto(municipioID) & "','" & EscaparTexto(telefono) & "','" & EscaparTexto(email) & "','" & EscaparTexto(placa) & "','" & EscaparTexto(comprobanteDomicilio) & "','" & EscaparTexto(comprobanteINE) & "'," & 1 & ")"

            End If
            ' Actualizar returns its exception instead of raising it. It is raised again here so
            ' the Catch below shows it, and the fields are cleared and the grid reloaded only on
            ' success.
            _excepcion = _datos.Actualizar(_consulta)
            If Not _excepcion Is Nothing Then
                Throw New Exception(_excepcion.Message)
            End If
            limpiar(String.Empty)

            LlenarDatosDomicilio()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' This runs on success and on failure alike, so after a failed update the form is back
            ' in insert mode and the user must click the row again.
            _edicion = False
            _domicilioID = 0
        End Try


    End Sub
    ''' <summary>
    ''' Gives plain rows a white background and alternating rows a sky blue one, with a size 12
    ''' font. Any exception here is caught and dropped, so styling never stops the load.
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

        End Try
    End Sub
    ''' <summary>
    ''' Key of the row loaded from the grid and used in the UPDATE's WHERE clause. It is 0 when no
    ''' row is loaded.
    ''' </summary>
    Dim _domicilioID As Integer = 0
    Private openFD As New OpenFileDialog
    Public Sub LlenarDesdeGrid()
        ' Cells are read by position, not by name, so the order here must match the column order
        ' of the SELECT in LlenarDatosDomicilio: Calle, Exterior, Interior, Colonia, MunicipioID,
        ' Telefono, Email, Placas, Comprobante, Identificacion, Activo. The last cell visited,
        ' column 10, stays the current cell. DomicilioID, after them, says which row Guardar updates.
        If dgvLista.CurrentCell Is Nothing Then Exit Sub
        Dim rowIndex As Integer = dgvLista.CurrentCell.RowIndex
        If rowIndex < 0 Then
            Exit Sub
        End If
        dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells(0)
        txtCalle.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells(1)
        txtExterior.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells(2)
        txtInterior.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells(3)
        txtColonia.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells(4)
        cboMunicipio.SelectedValue = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells(5)
        txtTelefono.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells(6)
        txtEmail.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells(7)
        txtPlacas.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells(8)
        txtComprobanteDomicilio.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells(9)
        txtComprobanteINE.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(rowIndex).Cells(10)
        ' Unlike the other cells, the key is read by column name.
        _domicilioID = dgvLista.Rows(rowIndex).Cells("DomicilioID").Value

        ' Column 10 is still the current cell, so this is Activo. True selects the first
        ' cboEstatus item and any other value selects the second.
        Dim estatus As Boolean = dgvLista.CurrentCell.Value
        If estatus = True Then
            cboEstatus.SelectedIndex = 0
        Else
            cboEstatus.SelectedIndex = 1
        End If
        ' The fields become editable again after LlenarDatosDomicilio disabled them.
        ActivarControles(True)
    End Sub

    ''' <summary>
    ''' Municipalities are loaded before the grid so that cboMunicipio already has the values that
    ''' LlenarDesdeGrid selects by MunicipioID.
    ''' </summary>
    Private Sub frmDomicilio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _edicion = False
        _domicilioID = 0
        LlenarMunicipios()
        LlenarDatosDomicilio()
    End Sub

    Private Sub txtCalle_GotFocus(sender As Object, e As EventArgs) Handles txtCalle.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtCalle_LostFocus(sender As Object, e As EventArgs) Handles txtCalle.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtColonia_GotFocus(sender As Object, e As EventArgs) Handles txtColonia.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtColonia_LostFocus(sender As Object, e As EventArgs) Handles txtColonia.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTelefono_GotFocus(sender As Object, e As EventArgs) Handles txtTelefono.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtTelefono_LostFocus(sender As Object, e As EventArgs) Handles txtTelefono.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtPlacas_GotFocus(sender As Object, e As EventArgs) Handles txtPlacas.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtPlacas_LostFocus(sender As Object, e As EventArgs) Handles txtPlacas.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtExterior_GotFocus(sender As Object, e As EventArgs) Handles txtExterior.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtExterior_LostFocus(sender As Object, e As EventArgs) Handles txtExterior.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtInterior_GotFocus(sender As Object, e As EventArgs) Handles txtInterior.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtInterior_LostFocus(sender As Object, e As EventArgs) Handles txtInterior.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtEmail_GotFocus(sender As Object, e As EventArgs) Handles txtEmail.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtEmail_LostFocus(sender As Object, e As EventArgs) Handles txtEmail.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub PictureTeclado_Click(sender As Object, e As EventArgs) Handles PictureTeclado.Click
        ' The picture is disabled before the keyboard window opens, so another click here cannot
        ' open a second window. The window receives this form, and its position is set after Show,
        ' so it moves once it is visible.
        PictureTeclado.Enabled = False
        Dim teclado As New frmTecladoDomicilio(Me)
        teclado.Show()
        teclado.Location = New System.Drawing.Point(500, 300)
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Guardar()
    End Sub

    Private Sub dgvLista_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLista.CellClick
        ' LlenarDesdeGrid uses the grid's current cell, not the row in e, to find the row to load.
        LlenarDesdeGrid()
        ' Set after the fields are filled, so Guardar treats the next save as an update of this
        ' address.
        _edicion = True
    End Sub
End Class
End Namespace
