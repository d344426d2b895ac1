' Shows a dialog that edits the amounts stored in the Tarifa table for one TipoPagoID and TramoID,
' and hands the edited values back to the caller. On Load, InicializarTarifa sets every box to 0
' and fixes which box of each pair can be edited, CrearTablaTarifa builds the empty output schema,
' and ObtenerTarifa copies the stored amounts into the boxes. On save, LlenarTarifa rebuilds
' dataSetTarifa from the boxes, with one row per vehicle control, and on success _cancel becomes
' False before the form closes. The caller reads the public _cancel and dataSetTarifa after the
' form closes. Each VehiculoID is taken from the Name property of the matching T0x control, so
' loading and saving must use the same controls in the same pairing.
Imports System.Security
Imports Negocio
Imports System.Data.SqlClient

Namespace Administracion
Public Class frmEdicionTarifa
    ''' <summary>
    ''' Data access object used only by ObtenerTarifa, both to run the query and to check that the
    ''' result has rows.
    ''' </summary>
    Private _datos As New ConexionDatos(True, 0)
    Private _fuenteDatos As New DataSet()
    Private _dataAdapter As New SqlClient.SqlDataAdapter
    Private _consulta As String = ""
    ''' <summary>
    ''' Receives the result of each DataTable.Select in ObtenerTarifa and is overwritten for every
    ''' vehicle, so it only holds the last lookup.
    ''' </summary>
    Private _fila() As DataRow
    ''' <summary>
    ''' Output of the dialog and public so the caller can read it. CrearTablaTarifa replaces it at
    ''' Load, LlenarTarifa fills it on save, and btnCancelar_Click replaces it with a DataSet that
    ''' has no tables.
    ''' </summary>
    Public dataSetTarifa As New DataSet
    Public _esSoloNumeros As Boolean
    ''' <summary>
    ''' Public so code outside this form can reach the text box that last received focus. It is set
    ''' in ObtenerFoco and never cleared, so it still points at that box after focus leaves it.
    ''' </summary>
    Public _objetoTextBox As TextBox
    Public _esBotonDelete As Boolean
    ''' <summary>
    ''' Win32 calls used by moverForm to let the user drag the window by its background or by the
    ''' panels.
    ''' </summary>
    Private Declare Sub ReleaseCapture Lib "user32.DLL" Alias "ReleaseCapture" ()
    Private Declare Sub SendMessage Lib "user32.DLL" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    ''' <summary>
    ''' Passed as the message and wParam of SendMessage, which makes Windows start moving the window
    ''' as if its caption were being dragged.
    ''' </summary>
    Const WM_SYSCOMMAND = &H112
    Const MOUSE_MOVE = &HF012
    Private _tipoPagoID As String
    Private _tramoID As Integer = 0
    Private _casetaID As Integer
    Private _fechaInicio As String = ""
    ''' <summary>
    ''' Starts as True and is set to True again by InicializarTarifa and btnCancelar_Click. Only a
    ''' successful btnGuardar_Click sets it to False, so closing the window any other way reads as a
    ''' cancel.
    ''' </summary>
    Public _cancel As Boolean = True
    Private _texto As String = ""
    ''' <summary>
    ''' Only stores the key values and the label text. No data is read until the Load event, so the
    ''' fields must be set before the form is shown.
    ''' </summary>
    Public Sub New(ByVal tipoPagoID As String, ByVal tramoID As Integer, ByVal casetaID As Integer, fechaInicio As String, texto As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me._tipoPagoID = tipoPagoID
        Me._tramoID = tramoID
        Me._casetaID = casetaID
        Me._fechaInicio = fechaInicio
        Me._texto = texto

    End Sub
    ''' <summary>
    ''' Releasing the mouse capture that the clicked control took on MouseDown is required first.
    ''' Without it the system move started by SendMessage would not receive the drag.
    ''' </summary>
    Private Sub moverForm()
        ReleaseCapture()
        SendMessage(Handle, WM_SYSCOMMAND, MOUSE_MOVE, 0)
    End Sub
    ''' <summary>
    ''' Sets every box to 0 and enables exactly one box per vehicle. Boxes M1 and A1 take the first
    ''' amount and the light-column boxes for the others are disabled. M1P and A1P are disabled and
    ''' every other second-amount box is enabled. dataSetTarifa and _cancel are also reset, so a
    ''' reload starts from a clean state. Assigning the integer 0 to Text stores the string "0".
    ''' </summary>
    Private Sub InicializarTarifa()
        lblTipoPagoID.Text = _tipoPagoID
        lblTexto.Text = _texto
        dataSetTarifa = New DataSet()
        _cancel = True
        txtTarifaM1.Text = 0
        txtTarifaA1.Text = 0
        txtTarifaB2.Text = 0
        txtTarifaC2.Text = 0

        txtTarifaB3.Text = 0
        txtTarifaC3.Text = 0

        txtTarifaB4.Text = 0
        txtTarifaC4.Text = 0

        txtTarifaC5.Text = 0
        txtTarifaC6.Text = 0
        txtTarifaC7.Text = 0
        txtTarifaC8.Text = 0
        txtTarifaC9.Text = 0

        txtTarifaM1.Enabled = True
        txtTarifaA1.Enabled = True
        txtTarifaB2.Enabled = False
        txtTarifaC2.Enabled = False

        txtTarifaB3.Enabled = False
        txtTarifaC3.Enabled = False

        txtTarifaB4.Enabled = False
        txtTarifaC4.Enabled = False

        txtTarifaC5.Enabled = False
        txtTarifaC6.Enabled = False
        txtTarifaC7.Enabled = False
        txtTarifaC8.Enabled = False
        txtTarifaC9.Enabled = False

        txtTarifaM1P.Text = 0
        txtTarifaA1P.Text = 0
        txtTarifaB2P.Text = 0
        txtTarifaC2P.Text = 0

        txtTarifaB3P.Text = 0
        txtTarifaC3P.Text = 0

        txtTarifaB4P.Text = 0
        txtTarifaC4P.Text = 0

        txtTarifaC5P.Text = 0
        txtTarifaC6P.Text = 0
        txtTarifaC7P.Text = 0
        txtTarifaC8P.Text = 0
        txtTarifaC9P.Text = 0

        txtTarifaM1P.Enabled = False
        txtTarifaA1P.Enabled = False
        txtTarifaB2P.Enabled = True
        txtTarifaC2P.Enabled = True

        txtTarifaB3P.Enabled = True
        txtTarifaC3P.Enabled = True

        txtTarifaB4P.Enabled = True
        txtTarifaC4P.Enabled = True

        txtTarifaC5P.Enabled = True
        txtTarifaC6P.Enabled = True
        txtTarifaC7P.Enabled = True
        txtTarifaC8P.Enabled = True
        txtTarifaC9P.Enabled = True
    End Sub
    ''' <summary>
    ''' Runs one query for all rows of this TipoPagoID and TramoID, then filters the result in
    ''' memory once per vehicle control. Single quotes in the ID are doubled in the SQL text. For
    ''' example, O'B is sent as 'O''B'. When the query returns no usable rows the method returns
    ''' early and every box keeps the 0 set by InicializarTarifa. A vehicle with no matching row
    ''' also keeps 0.
    ''' </summary>
    Private Sub ObtenerTarifa()
        Try
            _fuenteDatos = New DataSet
            _consulta = "Select * From Tarifa Where TipoPagoID='" & Replace(_tipoPagoID, "'", "''") & "' and TramoID=" & _tramoID
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
            ' An empty or invalid result is not treated as an error, so the user can enter amounts
            ' for a combination that has no stored rows yet.
            If (Not _datos.EsFuenteDatosValido(_fuenteDatos)) Then
                Return
            End If
            ' If several rows match the same vehicle, only the first one returned by Select is
            ' used. For M and A vehicles the value comes from ImporteEjeLigero.
            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T01M.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                ' Convert.ToDecimal throws on a DBNull value. The Catch then shows the message and
                ' every later box keeps its 0, while the boxes already filled keep their loaded
                ' values.
                txtTarifaM1.Text = Convert.ToDecimal(_fila(0)("ImporteEjeLigero"))
                txtTarifaM1.Enabled = True
            End If
            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T01A.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                txtTarifaA1.Text = Convert.ToDecimal(_fila(0)("ImporteEjeLigero"))
                txtTarifaA1.Enabled = True
            End If
            ' From this vehicle onward the value comes from ImporteEjePesado and goes into the P
            ' box, which matches the box that InicializarTarifa left enabled.
            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T02B.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                txtTarifaB2P.Text = Convert.ToDecimal(_fila(0)("ImporteEjePesado"))
                txtTarifaB2P.Enabled = True
            End If
            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T02C.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                txtTarifaC2P.Text = Convert.ToDecimal(_fila(0)("ImporteEjePesado"))
                txtTarifaC2P.Enabled = True
            End If

            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T03B.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                txtTarifaB3P.Text = Convert.ToDecimal(_fila(0)("ImporteEjePesado"))
                txtTarifaB3P.Enabled = True
            End If
            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T03C.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                txtTarifaC3P.Text = Convert.ToDecimal(_fila(0)("ImporteEjePesado"))
                txtTarifaC3P.Enabled = True
            End If

            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T04B.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                txtTarifaB4P.Text = Convert.ToDecimal(_fila(0)("ImporteEjePesado"))
                txtTarifaB4P.Enabled = True
            End If
            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T04C.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                txtTarifaC4P.Text = Convert.ToDecimal(_fila(0)("ImporteEjePesado"))
                txtTarifaC4P.Enabled = True
            End If

            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T05C.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                txtTarifaC5P.Text = Convert.ToDecimal(_fila(0)("ImporteEjePesado"))
                txtTarifaC5P.Enabled = True
            End If
            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T06C.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                txtTarifaC6P.Text = Convert.ToDecimal(_fila(0)("ImporteEjePesado"))
                txtTarifaC6P.Enabled = True
            End If
            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T07C.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                txtTarifaC7P.Text = Convert.ToDecimal(_fila(0)("ImporteEjePesado"))
                txtTarifaC7P.Enabled = True
            End If
            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T08C.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                txtTarifaC8P.Text = Convert.ToDecimal(_fila(0)("ImporteEjePesado"))
                txtTarifaC8P.Enabled = True
            End If
            _fila = _fuenteDatos.Tables(0).Select("VehiculoID='" & T09C.Name & "' " & " And TipoPagoID='" & _tipoPagoID & "' And TramoID=" & _tramoID)
            If (_fila.Length > 0) Then
                txtTarifaC9P.Text = Convert.ToDecimal(_fila(0)("ImporteEjePesado"))
                txtTarifaC9P.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the schema that LlenarTarifa fills. Each column is added with the default String type
    ''' and then retyped. This works only while the table has no rows, because changing DataType
    ''' after rows exist throws.
    ''' </summary>
    Private Sub CrearTablaTarifa()
        dataSetTarifa = New DataSet

        dataSetTarifa.Tables.Add("Tarifa")
        dataSetTarifa.Tables(0).Columns.Add("TipoPagoID")
        dataSetTarifa.Tables(0).Columns("TipoPagoID").DataType = System.Type.GetType("System.String")
        dataSetTarifa.Tables(0).Columns.Add("VehiculoID")
        dataSetTarifa.Tables(0).Columns("VehiculoID").DataType = System.Type.GetType("System.String")
        dataSetTarifa.Tables(0).Columns.Add("ImporteEjeLigero")
        dataSetTarifa.Tables(0).Columns("ImporteEjeLigero").DataType = System.Type.GetType("System.Decimal")
        dataSetTarifa.Tables(0).Columns.Add("ImporteEjePesado")
        dataSetTarifa.Tables(0).Columns("ImporteEjePesado").DataType = System.Type.GetType("System.Decimal")
    End Sub
    ''' <summary>
    ''' Returns the exception instead of throwing it, so btnGuardar_Click can show the message and
    ''' keep the form open. A result of Nothing means all 13 rows were added. Each row carries the
    ''' amount from its editable box in one column and 0 in the other, matching the pairing used in
    ''' ObtenerTarifa.
    ''' </summary>
    Private Function LlenarTarifa() As Exception
        Try
            ' Clearing the rows, while keeping the schema, lets the user press Guardar again after
            ' a failed attempt without rows piling up. A partial set of rows from the failed
            ' attempt stays until this Clear runs.
            If (Not IsNothing(dataSetTarifa)) Then
                If (dataSetTarifa.Tables.Count > 0) Then
                    If (dataSetTarifa.Tables(0).Rows.Count > 0) Then
                        dataSetTarifa.Clear()
                    End If
                End If
            End If

            ' Requires that Tables(0) exists, which CrearTablaTarifa ensures at Load. If
            ' dataSetTarifa has no tables, this line throws and the exception is returned to the
            ' caller.
            Dim fila As DataRow = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T01M.Name
            ' The text is converted to Decimal by the column when it is assigned. Text that is not
            ' a number, such as "12a", throws here, and that message is what the user sees.
            fila("ImporteEjeLigero") = txtTarifaM1.Text
            fila("ImporteEjePesado") = 0
            dataSetTarifa.Tables(0).Rows.Add(fila)
            fila = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T01A.Name
            fila("ImporteEjeLigero") = txtTarifaA1.Text
            fila("ImporteEjePesado") = 0
            dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T02B.Name
            fila("ImporteEjeLigero") = 0
            ' The B2 row stores its amount in ImporteEjePesado from the P box and forces
            ' ImporteEjeLigero to 0. Every row from here to C9 follows the same pattern.
            fila("ImporteEjePesado") = txtTarifaB2P.Text
            dataSetTarifa.Tables(0).Rows.Add(fila)
            fila = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T02C.Name
            fila("ImporteEjeLigero") = 0
            fila("ImporteEjePesado") = txtTarifaC2P.Text
            dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T03B.Name
            fila("ImporteEjeLigero") = 0
            fila("ImporteEjePesado") = txtTarifaB3P.Text
            dataSetTarifa.Tables(0).Rows.Add(fila)
            fila = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T03C.Name
            fila("ImporteEjeLigero") = 0
            fila("ImporteEjePesado") = txtTarifaC3P.Text
            dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T04B.Name
            fila("ImporteEjeLigero") = 0
            fila("ImporteEjePesado") = txtTarifaB4P.Text
            dataSetTarifa.Tables(0).Rows.Add(fila)
            fila = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T04C.Name
            fila("ImporteEjeLigero") = 0
            fila("ImporteEjePesado") = txtTarifaC4P.Text
            dataSetTarifa.Tables(0).Rows.Add(fila)

            fila = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T05C.Name
            fila("ImporteEjeLigero") = 0
            fila("ImporteEjePesado") = txtTarifaC5P.Text
            dataSetTarifa.Tables(0).Rows.Add(fila)
            fila = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T06C.Name
            fila("ImporteEjeLigero") = 0
            fila("ImporteEjePesado") = txtTarifaC6P.Text
            dataSetTarifa.Tables(0).Rows.Add(fila)
            fila = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T07C.Name
            fila("ImporteEjeLigero") = 0
            fila("ImporteEjePesado") = txtTarifaC7P.Text
            dataSetTarifa.Tables(0).Rows.Add(fila)
            fila = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T08C.Name
            fila("ImporteEjeLigero") = 0
            fila("ImporteEjePesado") = txtTarifaC8P.Text
            dataSetTarifa.Tables(0).Rows.Add(fila)
            fila = dataSetTarifa.Tables(0).NewRow()
            fila("TipoPagoID") = lblTipoPagoID.Text
            fila("VehiculoID") = T09C.Name
            fila("ImporteEjeLigero") = 0
            fila("ImporteEjePesado") = txtTarifaC9P.Text
            dataSetTarifa.Tables(0).Rows.Add(fila)
            If (Not EsFuenteDatosValido(dataSetTarifa)) Then
                Throw New Exception("Tarifa Ejes excedentes no cargada")
            End If
            Return Nothing
        Catch ex As Exception
            ' On failure dataSetTarifa can still hold the rows added before the error. The caller
            ' is only told to trust it when _cancel is False.
            Return ex
        End Try


    End Function
    ''' <summary>
    ''' Returns True only when the DataSet is not null, has at least one table, and its first table
    ''' has at least one row. Tables after the first are not checked. Any exception while checking
    ''' counts as False.
    ''' </summary>
    Private Function EsFuenteDatosValido(ByVal datSet As DataSet) As Boolean
        Try
            If IsNothing(datSet) Then
                Return False
            ElseIf Not datSet.Tables.Count > 0 Then
                Return False
            ElseIf datSet.Tables(0).Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Turns Enter into Tab. Marking the key as handled stops the text box from processing Enter
    ''' itself, and the queued TAB then moves focus in tab order. That move fires PerderFoco on the
    ''' box being left and ObtenerFoco on the next one.
    ''' </summary>
    Private Sub SimularTab(ByVal e As KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' Highlights the box that received focus and records it in _objetoTextBox. The sender must be
    ''' a TextBox, or the DirectCast throws.
    ''' </summary>
    Private Sub ObtenerFoco(sender As Object, e As EventArgs)
        DirectCast(sender, TextBox).BackColor = Color.LightGoldenrodYellow
        _objetoTextBox = sender
    End Sub

    ''' <summary>
    ''' Restores the white background. A box left empty becomes "0", so the decimal conversion in
    ''' LlenarTarifa receives a number instead of an empty string.
    ''' </summary>
    Private Sub PerderFoco(sender As Object, e As EventArgs)
        DirectCast(sender, TextBox).BackColor = Color.White
        If DirectCast(sender, TextBox).Text = "" Then
            DirectCast(sender, TextBox).Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Replacing dataSetTarifa with a DataSet that has no tables means a caller that ignores
    ''' _cancel still gets no amounts from a cancelled edit.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        _cancel = True
        dataSetTarifa = New DataSet()

        Me.Close()
    End Sub

    ''' <summary>
    ''' A left-button press on the form, on Panel1 or on Panel2 starts a window drag through
    ''' moverForm. Other buttons are ignored.
    ''' </summary>
    Private Sub frmEdicionTarifa_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            moverForm()
        End If
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            moverForm()
        End If
    End Sub


    Private Sub Panel2_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel2.MouseDown
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            moverForm()
        End If
    End Sub
#Region "Eventos de la tarifa"
#Region "txtTarifaM1 Eventos"
    ''' <summary>
    ''' Every KeyPress handler in this region only forwards to SimularTab, so Enter moves to the
    ''' next field from any rate box.
    ''' </summary>
    Private Sub txtTarifaM1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaM1.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaA1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaA1.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifa2B_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaB2.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC2.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC3.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaB4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaB4.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC4.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC5.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC6.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC7_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC7.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC8.KeyPress
        SimularTab(e)
    End Sub
    '9 ejes
    Private Sub txtTarifaC9_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC9.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaB3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaB3.KeyPress
        SimularTab(e)
    End Sub
    'eventos gotfocus
    Private Sub txtTarifaM1_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaM1.GotFocus
        ' Every GotFocus and LostFocus pair below is wired to the same two helpers. This keeps the
        ' highlight and the empty-to-zero rule the same for all boxes.
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaM1_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaM1.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtTarifaA1_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaA1.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaA1_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaA1.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtTarifa2B_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaB2.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifa2B_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaB2.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC2_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC2.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC2_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC2.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaB3_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaB3.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaB3_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaB3.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC3_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC3.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC3_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC3.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaB4_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaB4.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaB4_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaB4.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC4_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC4.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC4_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC4.LostFocus
        PerderFoco(sender, e)
    End Sub
    ' 5 ejes 
    Private Sub txtTarifaC5_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC5.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC5_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC5.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC6_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC6.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC6_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC6.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC7_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC7.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC7_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC7.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC8_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC8.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC8_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC8.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC9_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC9.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC9_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC9.LostFocus
        PerderFoco(sender, e)
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' The order matters. InicializarTarifa must run before ObtenerTarifa, or its zeros and Enabled
    ''' settings would overwrite the loaded amounts. CrearTablaTarifa must run after
    ''' InicializarTarifa, because InicializarTarifa replaces dataSetTarifa with an empty DataSet.
    ''' </summary>
    Private Sub frmEdicionTarifa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InicializarTarifa()
        CrearTablaTarifa()
        ObtenerTarifa()
    End Sub

    ''' <summary>
    ''' Only a save that returns no exception clears _cancel and closes the form. On error the
    ''' warning is shown and the form stays open with the user's input intact.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Dim resp As Exception = Nothing
        resp = LlenarTarifa()
        If (resp IsNot Nothing) Then


            ' The text shown is the message of the exception returned by LlenarTarifa, for example
            ' a conversion error from a box holding non-numeric text.
            MessageBox.Show(resp.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            _cancel = False
            Me.Close()
        End If
    End Sub

#Region "txtTarifaP Eventos"
    '-----------------------------------------------------EE PESADO----------------------------------------------
    Private Sub txtTarifaM1P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaM1P.KeyPress
        ' The second-amount boxes use the same Enter-to-Tab handling. Handlers for M1P and A1P are
        ' attached even though InicializarTarifa disables those boxes.
        SimularTab(e)
    End Sub
    Private Sub txtTarifaA1P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaA1P.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaB2P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaB2P.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC2P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC2P.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaB3P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaB3P.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC3P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC3P.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaB4P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaB4P.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC4P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC4P.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC5P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC5P.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC6P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC6P.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC7P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC7P.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC8P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC8P.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTarifaC9P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifaC9P.KeyPress
        SimularTab(e)
    End Sub
    'eventos gotfocus
    Private Sub txtTarifaM1P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaM1P.GotFocus
        ' Focus handling for the second-amount boxes is the same as for the first column, so
        ' focusing any P box also updates _objetoTextBox.
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaM1P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaM1P.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtTarifaA1P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaA1P.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaA1P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaA1P.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtTarifaB2P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaB2P.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaB2P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaB2P.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC2P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC2P.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC2P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC2P.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaB3P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaB3P.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaB3P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaB3P.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC3P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC3P.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC3P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC3P.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaB4P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaB4P.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaB4P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaB4P.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC4P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC4P.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC4P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC4P.LostFocus
        PerderFoco(sender, e)
    End Sub
    '5 ejes
    Private Sub txtTarifaC5P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC5P.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC5P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC5P.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC6P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC6P.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC6P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC6P.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC7P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC7P.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC7P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC7P.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC8P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC8P.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC8P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC8P.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTarifaC9P_GotFocus(sender As Object, e As EventArgs) Handles txtTarifaC9P.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtTarifaC9P_LostFocus(sender As Object, e As EventArgs) Handles txtTarifaC9P.LostFocus
        PerderFoco(sender, e)
    End Sub
#End Region
    ''' <summary>
    ''' Disabling the picture stops a second keyboard form from being opened while one is active.
    ''' The new form receives this form as a constructor argument and is shown modelessly, so this
    ''' form stays usable. Its Location is set after Show, which moves it from wherever it first
    ''' appeared to screen point 500, 250.
    ''' </summary>
    Private Sub PictureTeclado_Click(sender As Object, e As EventArgs) Handles PictureTeclado.Click
        PictureTeclado.Enabled = False
        Dim fr As frmTecladoEdicionTarifa = New frmTecladoEdicionTarifa(Me)
        fr.Show()
        fr.Location = New Point(500, 250)


    End Sub

End Class
End Namespace
