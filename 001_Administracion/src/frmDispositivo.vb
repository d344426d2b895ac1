' Shows the Dispositivo rows of one active Caseta in a grid, lets the user filter them by device
' name or active flag, and opens frmEdicionDispositivo to add or edit a device. On load both
' filter combos are set, and each selection change calls ObtenerDispositivos, which rebuilds the
' query, rebinds dgvLista and formats it through GenerarFormatoGrid. Clicking the Editar button
' column copies the row into the edit form, decrypting some fields when Marca is MYSQL. The public
' guadar method encrypts the same kinds of fields, stores the record through the shared _datos
' connection and reloads the list. The user ID in lblUsuarioID decides whether the IP fields are
' encrypted or decrypted.
Imports Negocio
Namespace Administracion
Public Class frmDispositivo
    'Variables a utilizar'
    Private _excepcion As Exception = Nothing
    Private _mensaje As String = String.Empty
    Private _edicion As Boolean
    'Conexion de la Base de datos'
    Private _datos As New ConexionDatos(True)
    Private _fuenteDatos As New DataSet
    Private _dataAdapter As New SqlClient.SqlDataAdapter
    Private _consulta As String = String.Empty
    ''' <summary>
    ''' Read from lblUsuarioID in Inicializar; the value 1 turns on decryption of the IP fields when
    ''' a row is loaded for editing.
    ''' </summary>
    Private _usuarioID As Integer

    ''' <summary>
    ''' Used on save by Convertir and EncriptarDatos, and by ObtenerFilaGrid to decrypt stored
    ''' values.
    ''' </summary>
    Private _encripta As New Encriptar()
    Dim _dataSetUsuario As DataSet
    Dim _casetaID As Integer
    Private Sub frmDispositivo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Inicializar()
    End Sub
    Private Sub Inicializar()
        ' Changing this index raises cboActivo_SelectedIndexChanged, and MostrarDispositivos
        ' selecting index 0 raises the other combo's handler, so the grid is bound several times
        ' during load; the next call binds the full list last.
        cboActivo.SelectedIndex = 0
        MostrarDispositivos()
        ObtenerDispositivos("Dispositivo", "Todos")
        'Obtener indentificador de usuario
        _usuarioID = lblUsuarioID.Text
    End Sub
    Private Sub MostrarDispositivos()
        Try
            _fuenteDatos = New DataSet
            _consulta = "select Distinct  Dispositivo From Dispositivo" & vbCrLf &
                        "where CasetaID In(select Top 1 CasetaID from Caseta where EsActivo=1)" & vbCrLf &
                        "order by Dispositivo asc;"

            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
            If _fuenteDatos.Tables(0).Rows.Count > 0 Then
                cboDispositivo.Items.Add("Todos")
                For Each _renglon As DataRow In _fuenteDatos.Tables(0).Rows
                    If (_renglon("Dispositivo") Is DBNull.Value) = False Then
                        cboDispositivo.Items.Add(_renglon("Dispositivo"))
                    End If
                Next
                ' Selecting index 0 raises cboDispositivo_SelectedIndexChanged, which loads the
                ' unfiltered list.
                cboDispositivo.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Sub ObtenerDispositivos(ByVal campo As String, ByVal valor As String)
        Try
            _fuenteDatos = New DataSet
            Select Case campo
                Case "Dispositivo"
                    If (valor = "Todos") Then
                        ' TCP2 is wrapped in IsNull so the grid never holds DBNull there, which
                        ' ObtenerFilaGrid relies on when it copies it straight into a TextBox.
                        _consulta = "Select DispositivoID as ID,Dispositivo,SubMarca,Marca,Activo,IPInterna,IPExterna,TCP,FTP,SerialSuperior," &
                                    "SerialInferior,Velocidad,BarreraPre,BarreraPosAbre,BarreraPosCierra,SemaforoAlto,SemaforoSigue," &
                                    "MarquesinaCR,MarquesinaIAV,MarquesinaOperacion,SonidoAlarma,Retardo,IP,ClaveID,Password,ComandoPrefijo," &
                                    "ComandoAbre,ComandoCierre,IsNull(TCP2,0) as TCP2,Catalogo From Dispositivo " &
                                    "where CasetaID In(select Top 1 CasetaID from Caseta where EsActivo=1) order by DispositivoID desc"
                    Else
                        _consulta = "Select DispositivoID as ID,Dispositivo,SubMarca,Marca,Activo,IPInterna,IPExterna,TCP,FTP,SerialSuperior," &
                                    "SerialInferior,Velocidad,BarreraPre,BarreraPosAbre,BarreraPosCierra,SemaforoAlto,SemaforoSigue," &
                                    "MarquesinaCR,MarquesinaIAV,MarquesinaOperacion,SonidoAlarma,Retardo,IP,ClaveID,Password,ComandoPrefijo," &
                                    "ComandoAbre,ComandoCierre,IsNull(TCP2,0) as TCP2,Catalogo From Dispositivo " &
                                    "where CasetaID In(select Top 1 CasetaID from Caseta where EsActivo=1) AND Dispositivo='" & Replace(valor, "'", "''") & "'"

                    End If

                Case "Activo"
                    If (valor = "Todos") Then
                        ' This column order puts Catalogo before ClaveID, unlike the Dispositivo
                        ' branch; ObtenerFilaGrid reads the columns from IP onward by name, so
                        ' only positions up to Retardo must match across branches.
                        _consulta = "Select DispositivoID as ID,Dispositivo,SubMarca,Marca,Activo,IPInterna,IPExterna,TCP,FTP,SerialSuperior," &
                                    "SerialInferior,Velocidad,BarreraPre,BarreraPosAbre,BarreraPosCierra,SemaforoAlto,SemaforoSigue," &
                                    "MarquesinaCR,MarquesinaIAV,MarquesinaOperacion,SonidoAlarma,Retardo,IP,Catalogo,ClaveID,Password,ComandoPrefijo," &
                                    "ComandoAbre,ComandoCierre,IsNull(TCP2,0) as TCP2 From Dispositivo " &
                                    "where CasetaID In(select Top 1 CasetaID from Caseta where EsActivo=1) order by DispositivoID desc"
                    Else
                        _consulta = "Select DispositivoID as ID,Dispositivo,SubMarca,Marca,Activo,IPInterna,IPExterna,TCP,FTP,SerialSuperior," &
                                    "SerialInferior,Velocidad,BarreraPre,BarreraPosAbre,BarreraPosCierra,SemaforoAlto,SemaforoSigue," &
                                    "MarquesinaCR,MarquesinaIAV,MarquesinaOperacion,SonidoAlarma,Retardo,IP,Catalogo,ClaveID,Password,ComandoPrefijo," &
                                    "ComandoAbre,ComandoCierre,IsNull(TCP2,0) as TCP2 From Dispositivo " &
                                    "where CasetaID In(select Top 1 CasetaID from Caseta where EsActivo=1) AND Activo ='" & Replace(valor, "'", "''") & "'"
                    End If

                Case "Todos"
                    _consulta = "Select DispositivoID as ID,Dispositivo,SubMarca,Marca,Activo,IPInterna,IPExterna,TCP,FTP,SerialSuperior," &
                                "SerialInferior,Velocidad,BarreraPre,BarreraPosAbre,BarreraPosCierra,SemaforoAlto,SemaforoSigue," &
                                "MarquesinaCR,MarquesinaIAV,MarquesinaOperacion,SonidoAlarma,Retardo,IP,Catalogo,ClaveID,Password,ComandoPrefijo," &
                                "ComandoAbre,ComandoCierre,IsNull(TCP2,0) as TCP2 From Dispositivo " &
                                "where CasetaID In(select Top 1 CasetaID from Caseta where EsActivo=1) order by DispositivoID desc"
            End Select
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
            dgvLista.DataSource = _fuenteDatos.Tables(0)
            dgvLista.Refresh()
            GenerarFormatoGrid(dgvLista)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets row colours and fonts, shrinks the detail, command and credential columns to width 5
    ''' while the identifying and connection columns keep their widths, and adds the Editar button
    ''' column once.
    ''' </summary>
    Private Sub GenerarFormatoGrid(dgvLista As DataGridView)
        Try
            With dgvLista
                'Color de filas y columnas
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.SkyBlue
                .AlternatingRowsDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
                .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
                'Ancho de las columnas
                .Columns(0).Width = 65
                .Columns("ID").ReadOnly = True
                .Columns("Activo").Width = 60
                ' 5 is the narrowest width a column accepts; 0 throws and skips the rest of the formatting.
                .Columns("BarreraPre").Width = 5
                .Columns("BarreraPosAbre").Width = 5
                .Columns("BarreraPosCierra").Width = 5
                .Columns("SemaforoAlto").Width = 5
                .Columns("SemaforoSigue").Width = 5
                .Columns("MarquesinaCR").Width = 5
                .Columns("MarquesinaIAV").Width = 5
                .Columns("MarquesinaOperacion").Width = 5
                .Columns("SonidoAlarma").Width = 5
                .Columns("Retardo").Width = 5

                .Columns("IP").Width = 5
                .Columns("ClaveID").Width = 5
                .Columns("Password").Width = 5
                .Columns("ComandoPrefijo").Width = 5
                .Columns("ComandoAbre").Width = 5
                .Columns("ComandoCierre").Width = 5
                .Columns("TCP2").Width = 5
                .Columns("Catalogo").Width = 5
            End With
            ' Stops a second button column being added on every rebind.
            If dgvLista.Columns(0).Name = "btnEditar" Then Exit Sub
            ''Agergar columna de boton en grid
            'Button
            Dim _btnEditar As New DataGridViewButtonColumn
            ' Columns.Add appends at the end of the collection; DisplayIndex 0 only moves it to
            ' the left on screen, so its Index stays last until the next rebind.
            dgvLista.Columns.Add(_btnEditar)
            dgvLista.Columns(dgvLista.Columns.Count - 1).DisplayIndex = 0
            _btnEditar.HeaderText = "Accion"
            _btnEditar.Text = "Editar"
            _btnEditar.Name = "btnEditar"
            _btnEditar.FlatStyle = FlatStyle.Popup
            _btnEditar.ToolTipText = "Haz click"
            _btnEditar.UseColumnTextForButtonValue = True

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub
    ''' <summary>
    ''' Encrypts a non-empty value only when lblUsuarioID reads 1; other users, empty input and an
    ''' encryption error all return the input unchanged.
    ''' </summary>
    Private Function Convertir(cadena As String) As String
        Dim _cadena As String = cadena
        Try
            If lblUsuarioID.Text = 1 Then
                If Not String.IsNullOrEmpty(_cadena) Then _cadena = _encripta.Encriptar(_cadena)
            End If

            Return _cadena
        Catch ex As Exception
            Return _cadena
        End Try
    End Function
    ''' <summary>
    ''' Like Convertir but with no user check; empty or null strings are returned as they are.
    ''' </summary>
    Private Function EncriptarDatos(cadena As String) As String
        Dim _cadena As String = cadena
        Try

            If Not String.IsNullOrEmpty(_cadena) Then _cadena = _encripta.Encriptar(_cadena)
            Return _cadena
        Catch ex As Exception
            Return _cadena
        End Try
    End Function
    ''' <summary>
    ''' Every value arrives as a string and only Activo is converted here; storage is delegated to
    ''' GuardarDispositivo, which signals failure by returning an Exception instead of throwing.
    ''' edicion only selects the success message here and is passed on to the data layer.
    ''' </summary>
    Public Sub guadar(tcp2 As String, abre As String, cierra As String, prefijo As String,
                      UserID As String, PWS As String, DispositivoID As String, Dispositivo As String,
                      SubMarca As String, Marca As String, ipInterna As String, IPExterna As String,
                      TCP As String, ftp As String, SerialInferior As String,
                      SerialSuperior As String, Velocidad As String, Activo As String, Catalogo As String,
                      ClaveID As String, Password As String, BarreraPre As String, BarreraPosAbre As String,
                      BarreraPosCierra As String, SemaforoAlto As String, SemaforoSigue As String,
                      MarquesinaCR As String, MarquesinaIAV As String, MarquesinaOperacion As String,
                      SonidoAlarma As String, Retardo As String, IP As Boolean, edicion As Boolean)
        Try

            ' This and the later locals shadow the form fields of the same names, so a save does
            ' not overwrite the _consulta and _fuenteDatos used by the list.
            Dim _excepcion As Exception = Nothing
            'esta parte se encarga de validar los datos y guardarlos'
            If Marca.ToUpper() = "MYSQL" Then
                ipInterna = Convertir(ipInterna)
                IPExterna = Convertir(IPExterna)
                UserID = EncriptarDatos(UserID)
                PWS = EncriptarDatos(PWS)
                TCP = EncriptarDatos(TCP)
                Catalogo = EncriptarDatos(Catalogo)
            End If
            Dim _casetaID As Integer = 0
            'Variables para obtener el id del grupo'
            Dim _consulta As String = "select Top 1 CasetaID from Caseta where EsActivo=1"
            Dim _fuenteDatos As New DataSet
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
            ' If the data layer rejects the Caseta result, nothing is saved and only a warning is
            ' shown.
            If Not _datos.EsFuenteDatosValido(_fuenteDatos) Then
                MessageBox.Show("CasetaID vació.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The device is tied to the same TOP 1 active Caseta the list queries filter on, so a
            ' new device shows up in the reloaded list.
            _casetaID = _fuenteDatos.Tables(0).Rows(0).Item("CasetaID")
            ' IP goes to the data layer as 1 or 0; CBool(Activo) needs "True", "False" or a
            ' numeric string, and anything else throws and is caught below.
            _excepcion = _datos.GuardarDispositivo(_casetaID, tcp2, abre, cierra, prefijo, UserID, PWS, DispositivoID, Dispositivo, SubMarca, Marca,
                                                   ipInterna, IPExterna, TCP, ftp, SerialInferior, SerialSuperior, Velocidad,
                                                   CBool(Activo), Catalogo, ClaveID, Password, BarreraPre, BarreraPosAbre, BarreraPosCierra,
                                                   SemaforoAlto, SemaforoSigue, MarquesinaCR, MarquesinaIAV, MarquesinaOperacion,
                                                   SonidoAlarma, Retardo, IIf(IP = True, 1, 0), edicion)

            If _excepcion IsNot Nothing Then
                txtEstatus.Text = _excepcion.Message
                MessageBox.Show(_excepcion.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' edicion True gives "Edición con éxito.", False gives "Alta con éxito."; the status
            ' box keeps the text after the message closes.
            txtEstatus.Text = IIf(edicion = True, "Edición con éxito.", "Alta con éxito.")
            MessageBox.Show(txtEstatus.Text, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ObtenerDispositivos("Dispositivo", "Todos")
            ' Button2's handler reloads the unfiltered list again, so after a save the list is
            ' queried twice.
            Button2.PerformClick()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cboDispositivo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDispositivo.SelectedIndexChanged
        Dim _operacion As String = cboDispositivo.Text
        If cboDispositivo.SelectedIndex = 0 Then
            _operacion = "Todos"
        End If
        ObtenerDispositivos("Dispositivo", _operacion)
    End Sub

    Private Sub cboActivo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboActivo.SelectedIndexChanged
        Dim _operacion As String = ""
        If cboActivo.Text = "Todos" Then
            _operacion = "Todos"
        Else
            _operacion = IIf(cboActivo.Text = "Activo", 1, 0)
        End If

        ObtenerDispositivos("Activo", _operacion)
    End Sub


    ''' <summary>
    ''' Opens an empty edit form modally; a _dispositivoID of 0 sets it apart from the edit path,
    ''' which passes the row's ID.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim _frmEdicion As New frmEdicionDispositivo
        _frmEdicion._dispositivoID = 0
        _frmEdicion.cboActivo.SelectedIndex = 0
        _frmEdicion.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only clicks on the Editar column open the editor; the column is matched by name because its
    ''' index changes after rebinding.
    ''' </summary>
    Private Sub dgvLista_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLista.CellClick
        ' Para ver si un botón se ha hecho clic'
        If dgvLista Is Nothing Then Exit Sub
        If dgvLista.RowCount <= 0 Then Exit Sub
        ' Header clicks have a negative row or column index and are ignored.
        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim _tagProcesos As String = dgvLista.Columns(e.ColumnIndex).Name

        If _tagProcesos = "btnEditar" Then ObtenerFilaGrid(_tagProcesos)
    End Sub
    ''' <summary>
    ''' Copies the clicked row into a new edit form by moving CurrentCell from cell to cell and
    ''' reading each value, so the row's TCP2 cell is selected at the end. Positional cells 1 to 22
    ''' assume the button column is at index 0, making ID cell 1. Any conversion error goes to the
    ''' Catch, which shows the full exception, and the form is not opened.
    ''' </summary>
    Private Sub ObtenerFilaGrid(proceso As String)
        Try
            Dim indice As Integer = dgvLista.CurrentCell.RowIndex
            If indice < 0 Then
                Exit Sub
            End If
            Select Case proceso
                Case "btnImpresion"

                Case "btnEditar"
                    Dim _frmEdicion As New frmEdicionDispositivo
                    '''''Obtener fila seleccionada''''''
                    'Primer columna'
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(1)
                    _frmEdicion._dispositivoID = dgvLista.CurrentCell.Value
                    'Segunda columna'
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(2)
                    _frmEdicion.txtDispositivo.Text = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(3)
                    _frmEdicion.txtSubMarca.Text = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(4)
                    _frmEdicion.txtMarca.Text = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(5)
                    ' CStr of the Activo bit value gives "True" or "False", which Boolean.Parse
                    ' accepts; True selects index 0, the same default Button1 sets for a new
                    ' device.
                    Dim _activo As Boolean = Boolean.Parse(CStr(dgvLista.CurrentCell.Value))
                    _frmEdicion.cboActivo.SelectedIndex = IIf(_activo = True, 0, 1)
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(6)
                    Dim _valor As String = dgvLista.CurrentCell.Value.ToString()
                    ' Decryption happens for brand MYSQL, compared case-insensitively as on save,
                    ' and for the IP fields only for user 1. Any other brand gets the
                    ' stored text as it is.
                    If _usuarioID = 1 And _frmEdicion.txtMarca.Text.ToUpper() = "MYSQL" Then
                        If Not String.IsNullOrEmpty(_valor) Then _frmEdicion.txtIPInterna.Text = _encripta.DesEncriptrar(_valor)
                    Else
                        _frmEdicion.txtIPInterna.Text = _valor
                    End If
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(7)
                    _valor = dgvLista.CurrentCell.Value.ToString()
                    If _usuarioID = 1 And _frmEdicion.txtMarca.Text.ToUpper() = "MYSQL" Then
                        If Not String.IsNullOrEmpty(_valor) Then _frmEdicion.txtIPExterna.Text = _encripta.DesEncriptrar(_valor)
                    Else
                        _frmEdicion.txtIPExterna.Text = _valor
                    End If
                    If _usuarioID = 1 And _frmEdicion.txtMarca.Text.ToUpper() = "MYSQL" Then
                        If Not String.IsNullOrEmpty(_valor) Then _frmEdicion.txtIPExterna.Text = _encripta.DesEncriptrar(_valor)
                    Else
                        _frmEdicion.txtIPExterna.Text = _valor
                    End If
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(8)
                    _valor = dgvLista.CurrentCell.Value.ToString()
                    ' TCP is decrypted for MYSQL whatever the user, matching guadar, which always
                    ' encrypts TCP through EncriptarDatos.
                    If _frmEdicion.txtMarca.Text.ToUpper() = "MYSQL" Then
                        If Not String.IsNullOrEmpty(_valor) Then _frmEdicion.txtTCP.Text = _encripta.DesEncriptrar(_valor)
                    Else
                        _frmEdicion.txtTCP.Text = _valor
                    End If
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(9)
                    _frmEdicion.txtFTP.Text = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(10)
                    ' Each cell value is converted to Decimal on assignment; a value outside the
                    ' control's Minimum and Maximum throws.
                    _frmEdicion.NumericSerialSuperior.Value = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(11)
                    _frmEdicion.NumericSerialInferior.Value = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(12)
                    _frmEdicion.NumericVelocidad.Value = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(13)
                    _frmEdicion.NumericBarreraPRE.Value = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(14)
                    _frmEdicion.NumericBarreraPosAbre.Value = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(15)
                    _frmEdicion.NumericBarreraPosCierra.Value = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(16)
                    _frmEdicion.NumericSemaforoAlto.Value = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(17)
                    _frmEdicion.NumericSemaforoSigue.Value = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(18)
                    _frmEdicion.NumericMarquesinaCR.Value = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(19)
                    _frmEdicion.NumericMarquesinaIAV.Value = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(20)
                    _frmEdicion.NumericMarquesinaOperacion.Value = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(21)
                    _frmEdicion.NumericSonidoAlarma.Value = dgvLista.CurrentCell.Value
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells(22)
                    ' The text is trimmed before it is converted, so padded text such as " 3 "
                    ' becomes 3.
                    _frmEdicion.NumericRetardo.Value = dgvLista.CurrentCell.Value.ToString().Trim().TrimEnd().TrimStart
                    'Booleano'
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("IP")
                    Dim _IPValor As Boolean = dgvLista.CurrentCell.Value
                    ' The IP bit column maps True to "SI" and False to "NO".
                    _frmEdicion.cboIP.Text = IIf(_IPValor = True, "SI", "NO")
                    'Obtener identificador de usuario'
                    _frmEdicion.lblUsuarioID.Text = lblUsuarioID.Text
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("Catalogo")
                    _valor = dgvLista.CurrentCell.Value
                    If _frmEdicion.txtMarca.Text.ToUpper() = "MYSQL" Then
                        If Not String.IsNullOrEmpty(_valor) Then _frmEdicion.txtCatalogo.Text = _encripta.DesEncriptrar(_valor)
                    Else
                        _frmEdicion.txtCatalogo.Text = _valor
                    End If


                    ' ClaveID and the Password below are decrypted for MYSQL whatever the user, as
                    ' are TCP and Catalogo.
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("ClaveID")
                    _valor = dgvLista.CurrentCell.Value
                    If _frmEdicion.txtMarca.Text.ToUpper() = "MYSQL" Then
                        If Not String.IsNullOrEmpty(_valor) Then _frmEdicion.txtClaveID.Text = _encripta.DesEncriptrar(_valor)
                    Else
                        _frmEdicion.txtClaveID.Text = _valor
                    End If
                    _valor = String.Empty
                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("Password")
                    _valor = dgvLista.CurrentCell.Value
                    If _frmEdicion.txtMarca.Text.ToUpper() = "MYSQL" Then
                        If Not String.IsNullOrEmpty(_valor) Then _frmEdicion.txtPws.Text = _encripta.DesEncriptrar(_valor)
                    Else
                        _frmEdicion.txtPws.Text = _valor
                    End If

                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("ComandoPrefijo")
                    _frmEdicion.txtPrefijo.Text = dgvLista.CurrentCell.Value

                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("ComandoAbre")
                    _frmEdicion.txtAbre.Text = dgvLista.CurrentCell.Value

                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("ComandoCierre")
                    _frmEdicion.txtCierra.Text = dgvLista.CurrentCell.Value

                    dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("TCP2")
                    ' TCP2 is never DBNull because every query wraps it in IsNull(TCP2,0); a
                    ' missing value shows as "0".
                    _frmEdicion.txtTCP2.Text = dgvLista.CurrentCell.Value

                    ' Shown modally; this method does not refresh the list after the dialog
                    ' closes.
                    _frmEdicion.ShowDialog()
                Case Else
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the unfiltered list without resetting either filter combo; guadar also triggers it
    ''' through PerformClick.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ObtenerDispositivos("Dispositivo", "Todos")
    End Sub
End Class
End Namespace
