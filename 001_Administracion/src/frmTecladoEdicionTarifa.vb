' An on-screen numeric keypad that types into the text box exposed by the rate-editing form passed
' to its constructor. Each digit and point button passes its own caption to Escribir, which
' appends it to that text box. The backspace button sets a flag first, so that Escribir deletes
' the last character instead of appending. Closing the keypad re-enables the owner form's keyboard
' picture.
Namespace Administracion
Public Class frmTecladoEdicionTarifa
    Dim _esSoloNumeros As Boolean
    ''' <summary>
    ''' One-shot flag, set only by the backspace handler and cleared by Escribir once the delete
    ''' branch has run.
    ''' </summary>
    Dim _esBotonDelete As Boolean
    Dim _tipoAcceso As String
    Dim _idBitacoraAcceso As Integer = 0
    ''' <summary>
    ''' Owner form whose _objetoTextBox receives every keystroke; it is set once, in the
    ''' constructor.
    ''' </summary>
    Dim _frmTarifa As frmEdicionTarifa

    Public Sub New(frmTarifa As frmEdicionTarifa)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._frmTarifa = frmTarifa
    End Sub

    Private Sub bt_7_Click(sender As Object, e As EventArgs) Handles bt_7.Click
        Escribir(bt_7.Text)
    End Sub

    Private Sub bt_8_Click(sender As Object, e As EventArgs) Handles bt_8.Click
        Escribir(bt_8.Text)
    End Sub

    Private Sub bt_9_Click(sender As Object, e As EventArgs) Handles bt_9.Click
        Escribir(bt_9.Text)
    End Sub

    Private Sub bt_4_Click(sender As Object, e As EventArgs) Handles bt_4.Click
        Escribir(bt_4.Text)
    End Sub

    Private Sub bt_5_Click(sender As Object, e As EventArgs) Handles bt_5.Click
        Escribir(bt_5.Text)
    End Sub

    Private Sub bt_6_Click(sender As Object, e As EventArgs) Handles bt_6.Click
        Escribir(bt_6.Text)
    End Sub

    Private Sub bt_1_Click(sender As Object, e As EventArgs) Handles bt_1.Click
        Escribir(bt_1.Text)
    End Sub

    Private Sub bt_2_Click(sender As Object, e As EventArgs) Handles bt_2.Click
        Escribir(bt_2.Text)
    End Sub

    Private Sub bt_3_Click(sender As Object, e As EventArgs) Handles bt_3.Click
        Escribir(bt_3.Text)
    End Sub

    Private Sub bt_point_Click(sender As Object, e As EventArgs) Handles bt_point.Click
        Escribir(bt_point.Text)
    End Sub

    Private Sub bt_0_Click(sender As Object, e As EventArgs) Handles bt_0.Click
        Escribir(bt_0.Text)
    End Sub

    Private Sub Escribir(ByVal cadenaTexto As String)
        Try
            If _esBotonDelete = True Then
                ' SendKeys delivers keys to the focused control, so the box is focused and the
                ' caret is moved to its end first; e.g. with "12.5" the caret goes to position 4
                ' and the backspace leaves "12.".
                Dim size As Integer = _frmTarifa._objetoTextBox.Text.Length
                If size > 0 Then
                    _frmTarifa._objetoTextBox.Focus()
                    _frmTarifa._objetoTextBox.Select(size, 0)
                    SendKeys.Send("{BACKSPACE}")
                End If
                ' Cleared even when the box is empty, so the next digit is appended rather than
                ' treated as another delete.
                _esBotonDelete = False
            Else
                ' Always appends at the end, whatever the caret position.
                _frmTarifa._objetoTextBox.Text = _frmTarifa._objetoTextBox.Text + cadenaTexto
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' Re-enables the owner's keyboard trigger before this form closes.
        _frmTarifa.PictureTeclado.Enabled = True
        Me.Close()
    End Sub

    Private Sub bt_backspace_Click(sender As Object, e As EventArgs) Handles bt_backspace.Click
        _esBotonDelete = True
        ' The argument is unused on the delete path; only the flag decides the behaviour.
        Escribir(bt_backspace.Name)
    End Sub
End Class
End Namespace
