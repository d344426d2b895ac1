' Edits one device record. The user fills in text boxes, numeric spinners and combo boxes, and
' Save checks the required fields, then passes every value positionally to frmDispositivo.guadar
' and closes the form. The caller sets _dispositivoID before the form runs, and Save derives the
' final flag passed to guadar from it. Shared helpers highlight the focused text box, turn Enter
' into Tab, and let the user drag the window by its body or by Panel1 through a Win32 system-move
' message.
Imports Negocio
Namespace Administracion
Public Class frmEdicionDispositivo

    ''' <summary>
    ''' Device identifier supplied by the caller, default 0. It is read only in btnGuardar_Click,
    ''' where it is passed on and also turned into the last argument of guadar.
    ''' </summary>
    Public _dispositivoID As Integer = 0
    Private Const WM_SYSCOMMAND = &H112
    Private Const MOUSE_MOVE = &HF012

    Private Declare Sub ReleaseCapture Lib "user32.DLL" Alias "ReleaseCapture" ()
    Private Declare Sub SendMessage Lib "user32.DLL" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)

#Region "Métodos del formulario"


    ''' <summary>
    ''' Releasing the mouse capture the click gave this control comes first, so the WM_SYSCOMMAND
    ''' sent to this form's own handle can start Windows' window-move loop, which follows the
    ''' pointer until the button is released.
    ''' </summary>
    Private Sub moverForm()
        ReleaseCapture()
        SendMessage(Me.Handle, WM_SYSCOMMAND, MOUSE_MOVE, 0)
    End Sub

    ''' <summary>
    ''' Método que cambia el colo de fondo del TEXTBOX cuando este obtiene el Focus
    ''' </summary>
    ''' <param name="sender">El objeto responsable del evento</param>
    ''' <param name="e">Argumentos del Evento</param>
    ''' <remarks></remarks>
    Private Sub ObtenerFoco(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The cast throws if sender is not a TextBox, so this should be wired only to text box
        ' focus events, as the handlers below are.
        CType(sender, TextBox).BackColor = Color.LightGoldenrodYellow
    End Sub

    ''' <summary>
    ''' Método que restablece el color de fondo del TEXTBOX cuando este pierde el Focus
    ''' </summary>
    ''' <param name="sender">El objeto responsable del evento</param>
    ''' <param name="e">Argumentos del Evento</param>
    ''' <remarks></remarks>
    Private Sub PerderFoco(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(sender, TextBox).BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Sub rutina que intercepta las teclas presionadas y simula la tecla TAB.
    ''' </summary>
    ''' <param name="e">Argumentos del evento</param>
    ''' <remarks></remarks>
    Private Sub SimularTab(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only Enter is intercepted; every other key reaches the text box unchanged.
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Marking the key handled stops the Enter character reaching the control, and the
            ' simulated Tab then moves focus to the next control in tab order.
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

#End Region


    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmEdicionDispositivo_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        ' Only the left button starts a drag, so right or middle clicks on the form background do
        ' nothing.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            moverForm()
        End If
    End Sub

    ''' <summary>
    ''' Same drag behaviour for Panel1, which covers part of the form and would otherwise swallow
    ''' the MouseDown.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            moverForm()
        End If
    End Sub

    ''' <summary>
    ''' Each of the seven text boxes gets a GotFocus/LostFocus pair that highlights it while it has
    ''' focus and resets it to white afterwards.
    ''' </summary>
    Private Sub txtDispositivo_GotFocus(sender As Object, e As EventArgs) Handles txtDispositivo.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtDispositivo_LostFocus(sender As Object, e As EventArgs) Handles txtDispositivo.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtSubMarca_GotFocus(sender As Object, e As EventArgs) Handles txtSubMarca.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtSubMarca_LostFocus(sender As Object, e As EventArgs) Handles txtSubMarca.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtMarca_GotFocus(sender As Object, e As EventArgs) Handles txtMarca.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtMarca_LostFocus(sender As Object, e As EventArgs) Handles txtMarca.LostFocus
        PerderFoco(sender, e)
    End Sub


    Private Sub txtIPInterna_GotFocus(sender As Object, e As EventArgs) Handles txtIPInterna.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtIPInterna_LostFocus(sender As Object, e As EventArgs) Handles txtIPInterna.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtIPExterna_GotFocus(sender As Object, e As EventArgs) Handles txtIPExterna.GotFocus
        ObtenerFoco(sender, e)
    End Sub
    Private Sub txtIPExterna_LostFocus(sender As Object, e As EventArgs) Handles txtIPExterna.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtTCP_GotFocus(sender As Object, e As EventArgs) Handles txtTCP.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtTCP_LostFocus(sender As Object, e As EventArgs) Handles txtTCP.LostFocus
        PerderFoco(sender, e)
    End Sub
    Private Sub txtFTP_GotFocus(sender As Object, e As EventArgs) Handles txtFTP.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtFTP_LostFocus(sender As Object, e As EventArgs) Handles txtFTP.LostFocus
        PerderFoco(sender, e)
    End Sub
    ''' <summary>
    ''' The same seven text boxes route KeyPress to SimularTab, so Enter moves between them.
    ''' </summary>
    Private Sub txtDispositivo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDispositivo.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtSubMarca_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSubMarca.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtMarca_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMarca.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtIPInterna_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIPInterna.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtIPExterna_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIPExterna.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtTCP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTCP.KeyPress
        SimularTab(e)
    End Sub
    Private Sub txtFTP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFTP.KeyPress
        SimularTab(e)
    End Sub
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Only device name and brand are required. A value of only spaces passes this check, and
        ' the other fields may be left empty.
        If String.IsNullOrEmpty(txtDispositivo.Text) Or String.IsNullOrEmpty(txtMarca.Text) Then
            MessageBox.Show("Campo Dispositivo o marca vació", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' The user ID label is copied onto frmDispositivo before guadar is called.
        frmDispositivo.lblUsuarioID.Text = lblUsuarioID.Text

        ' The arguments are positional, so their order must match guadar's parameter list exactly.
        ' Combo text becomes 1/0 flags: "Activo" gives 1 and any other text gives 0, and "SI"
        ' gives 1. The last argument is 1 when _dispositivoID is positive, for example 7 gives 1,
        ' and the default 0 gives 0.
        frmDispositivo.guadar(txtTCP2.Text, txtAbre.Text, txtCierra.Text, txtPrefijo.Text, txtClaveID.Text, txtPws.Text, _dispositivoID, txtDispositivo.Text, txtSubMarca.Text, txtMarca.Text, _
        txtIPInterna.Text, txtIPExterna.Text, txtTCP.Text, txtFTP.Text, NumericSerialInferior.Value, NumericSerialSuperior.Value, NumericVelocidad.Value, _
        IIf(cboActivo.Text = "Activo", 1, 0), txtCatalogo.Text, "", "", NumericBarreraPRE.Value, _
        NumericBarreraPosAbre.Value, NumericBarreraPosCierra.Value, NumericSemaforoAlto.Value, NumericSemaforoSigue.Value, NumericMarquesinaCR.Value, NumericMarquesinaIAV.Value, NumericMarquesinaOperacion.Value, _
        NumericSonidoAlarma.Value, NumericRetardo.Value, IIf(cboIP.Text = "SI", 1, 0), IIf(_dispositivoID > 0, 1, 0))
        ' The form closes only after guadar returns. If guadar throws, the form stays open with
        ' its values intact.
        Me.Close()
    End Sub

End Class
End Namespace
