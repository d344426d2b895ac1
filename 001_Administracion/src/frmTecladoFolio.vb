' On-screen numeric keypad that edits a text box held by the calling frmFolio form. Each digit and
' point button passes its caption to Escribir, which appends it to frmFolio._objetoTextBox. The
' backspace button first raises _esBotonDelete, so Escribir deletes a character instead of
' appending. Closing the keypad re-enables the caller's PictureTecladoA control.
Namespace Administracion
Public Class frmTecladoFolio


    Private _incidencia As String
    Private _esSoloNumeros As Boolean
    Private _esBotonDelete As Boolean

    Private _tipoAcceso As String
    Private _idBitacoraAcceso As Integer = 0


    'cria una variable donde se guarda la referencia al objeto que manda a llamar este formulario


    Private _frmFolio As frmFolio


    ''' <summary>
    ''' Keeps the calling form so that every keypress reaches whichever text box that form currently
    ''' holds in _objetoTextBox.
    ''' </summary>
    Public Sub New(ByVal frmFolio As frmFolio)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        'inicia la referencia al objeto que manda a llamar este formulario
        Me._frmFolio = frmFolio


    End Sub


    ''' <summary>
    ''' When _esBotonDelete is set, this gives the target box focus and sends a Backspace keystroke,
    ''' because SendKeys acts only on the focused control. An empty box is left alone. Otherwise it
    ''' appends cadenaTexto, so "12" followed by bt_3 becomes "123". Any exception is caught and
    ''' dropped, which leaves the text as it was.
    ''' </summary>
    Private Sub Escribir(ByVal cadenaTexto As String)
        Try

            'valida si el simbolo de retroceso esta activado
            If _esBotonDelete Then


                Dim NumChar As Integer = Me._frmFolio._objetoTextBox.Text.Length

                If NumChar > 0 Then
                    Me._frmFolio._objetoTextBox.Focus()
                    SendKeys.Send("{BACKSPACE}")
                End If

                ' Clearing the flag makes one backspace press delete a single character, and the
                ' next key appends again.
                _esBotonDelete = False
            Else
                ' Appending always writes at the end of the text, whatever the caret position.
                Me._frmFolio._objetoTextBox.Text = Me._frmFolio._objetoTextBox.Text & cadenaTexto
            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Sub ObtenerFoco(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Highlights the box that received focus. PerderFoco restores a different colour when
        ' focus leaves.
        CType(sender, TextBox).BackColor = Color.LightGoldenrodYellow
        frmTarifa._objetoTextBox = CType(sender, TextBox)
    End Sub

    Private Sub PerderFoco(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(sender, TextBox).BackColor = Color.LightCyan
    End Sub


    Private Sub bt_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_7.Click
        Escribir(bt_7.Text)
    End Sub

    Private Sub bt_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_8.Click
        Escribir(bt_8.Text)
    End Sub

    Private Sub bt_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_9.Click
        Escribir(bt_9.Text)
    End Sub

    Private Sub bt_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_4.Click
        Escribir(bt_4.Text)
    End Sub

    Private Sub bt_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_5.Click
        Escribir(bt_5.Text)
    End Sub

    Private Sub bt_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_6.Click
        Escribir(bt_6.Text)
    End Sub

    Private Sub bt_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_1.Click
        Escribir(bt_1.Text)
    End Sub

    Private Sub bt_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_2.Click
        Escribir(bt_2.Text)
    End Sub

    Private Sub bt_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_3.Click
        Escribir(bt_3.Text)
    End Sub

    Private Sub bt_point_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_point.Click
        Escribir(bt_point.Text)
    End Sub

    Private Sub bt_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_0.Click
        Escribir(bt_0.Text)
    End Sub

    Private Sub bt_backspace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_backspace.Click
        ' The flag must be set before the call, since it makes Escribir ignore the button name
        ' passed here.
        _esBotonDelete = True
        Escribir(bt_backspace.Name)
    End Sub


    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' Re-enables the caller's keypad picture before this form closes.
        _frmFolio.PictureTecladoA.Enabled = True
        Me.Close()
    End Sub
End Class
End Namespace
