' On-screen keypad that types into a text box on the tariff form passed to the constructor. Each
' key handler passes its button caption to Escribir, which appends it to that form's
' _objetoTextBox; the backspace key first sets a flag so that Escribir instead focuses the box and
' sends a backspace keystroke. Shift toggles the ten digit captions between digits and symbols, so
' later clicks write whichever caption is showing. Closing re-enables PictureTeclado on the tariff
' form.
Namespace Administracion
Public Class frmTecladoNumerico

    Private _incidencia As String
    Private _estaActivoShift As Boolean
    Private _esBotonDelete As Boolean
    Private _tipoAcceso As String
    Private _idBitacoraAcceso As Integer = 0
    Private _frmTarifa As frmTarifa
    Private _observacion As String

    ''' <summary>
    ''' Keeps the tariff form because every write and the close handler reach its members.
    ''' </summary>
    Public Sub New(frmTarifa As frmTarifa)

        InitializeComponent()
        _frmTarifa = frmTarifa

    End Sub

    Public ReadOnly Property Observacion As String
        Get
            Return Me._observacion
        End Get
    End Property

    ''' <summary>
    ''' Actualiza los botones para incluir especiales en comparación con los normales
    ''' </summary>
    ''' <param name="estaActivoShift"> Especifica si esta activo el Shift 
    ''' </param>
    Private Sub updateButtonsSpecial(ByRef estaActivoShift As Boolean)
        If Not estaActivoShift Then

            bt_1.Text = "!"
            bt_2.Text = """"
            bt_3.Text = "#"
            bt_4.Text = "$"
            bt_5.Text = "%"
            bt_6.Text = "+"
            bt_7.Text = "¡"
            bt_8.Text = "{"
            bt_9.Text = "}"
            bt_0.Text = "¿"
            estaActivoShift = True
        Else
            bt_1.Text = "1"
            bt_2.Text = "2"
            bt_3.Text = "3"
            bt_4.Text = "4"
            bt_5.Text = "5"
            bt_6.Text = "6"
            bt_7.Text = "7"
            bt_8.Text = "8"
            bt_9.Text = "9"
            bt_0.Text = "0"
            estaActivoShift = False

        End If

    End Sub

    ''' <summary>
    ''' Simulacion de escritura de teclado
    ''' </summary>
    ''' <param name="cadenaTexto">Caracteres a escribir
    ''' </param>
    Private Sub Escribir(cadenaTexto As String)
        Try
            ' The delete flag takes precedence over cadenaTexto and is consumed by one call, so
            ' each backspace click deletes at most one character.
            If Me._esBotonDelete Then
                Dim longitud As Integer = Me._frmTarifa._objetoTextBox.Text.Length


                If longitud > 0 Then
                    ' SendKeys goes to whichever control has focus, so the target box must be
                    ' focused first. The key acts at the caret, which need not be at the end of
                    ' the text.
                    Me._frmTarifa._objetoTextBox.Focus()
                    SendKeys.Send("{BACKSPACE}")
                End If


                Me._esBotonDelete = False
            Else
                ' Example: "12" plus caption "3" gives "123". Text is only ever added at the end,
                ' whatever the caret position.
                Me._frmTarifa._objetoTextBox.Text = Me._frmTarifa._objetoTextBox.Text & cadenaTexto

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Se establece cual es el componente en foco
    ''' </summary>
    ''' <param name="sender">Control en foco
    ''' </param>
    ''' <param name="e"></param>
    Private Sub ObtenerFoco(sender As Object, e As EventArgs)

        ' Highlights the focused box. PerderFoco sets a different colour when focus leaves.
        DirectCast(sender, TextBox).BackColor = Color.LightGoldenrodYellow

        ' Makes the focused box the target of later key presses.
        frmTarifa._objetoTextBox = sender
    End Sub

    ''' <summary>
    ''' Se toma el lugar en que el control en foco pierde el foco 
    ''' </summary>
    ''' <param name="sender">Control que causa evento (foco)
    ''' </param>
    ''' <param name="e">
    ''' </param>
    Private Sub PerderFoco(sender As Object, e As EventArgs)

        DirectCast(sender, TextBox).BackColor = Color.LightCyan

    End Sub

    Private Sub txtObservaciones_GotFocus(sender As Object, e As EventArgs)
        ObtenerFoco(sender, e)
    End Sub

    Private Sub bt_backspace_Click(sender As Object, e As EventArgs) Handles bt_backspace.Click
        ' The flag must be set before the call. The button name passed next is ignored because the
        ' flag branch runs.
        Me._esBotonDelete = True
        Me.Escribir(Me.bt_backspace.Name)

    End Sub

    Private Sub bt_1_Click(sender As Object, e As EventArgs) Handles bt_1.Click
        Me.Escribir(bt_1.Text)
    End Sub

    Private Sub bt_2_Click(sender As Object, e As EventArgs) Handles bt_2.Click
        Me.Escribir(bt_2.Text)
    End Sub

    Private Sub bt_3_Click(sender As Object, e As EventArgs) Handles bt_3.Click
        Me.Escribir(bt_3.Text)
    End Sub

    Private Sub bt_4_Click(sender As Object, e As EventArgs) Handles bt_4.Click
        Me.Escribir(bt_4.Text)
    End Sub

    Private Sub bt_5_Click(sender As Object, e As EventArgs) Handles bt_5.Click
        Me.Escribir(bt_5.Text)

    End Sub

    Private Sub bt_6_Click(sender As Object, e As EventArgs) Handles bt_6.Click
        Me.Escribir(bt_6.Text)

    End Sub

    Private Sub bt_7_Click(sender As Object, e As EventArgs) Handles bt_7.Click
        Me.Escribir(bt_7.Text)
    End Sub

    Private Sub bt_8_Click(sender As Object, e As EventArgs) Handles bt_8.Click
        Me.Escribir(bt_8.Text)
    End Sub

    Private Sub bt_9_Click(sender As Object, e As EventArgs) Handles bt_9.Click
        Me.Escribir(bt_9.Text)
    End Sub

    Private Sub bt_0_Click(sender As Object, e As EventArgs) Handles bt_0.Click
        Me.Escribir(bt_0.Text)

    End Sub

    Private Sub bt_enter_Click(sender As Object, e As EventArgs)
        Me.Escribir(vbCrLf)

    End Sub

    Private Sub bt_point_Click(sender As Object, e As EventArgs) Handles bt_point.Click
        Me.Escribir(bt_point.Text)

    End Sub

    Private Sub bt_shiftL_Click(sender As Object, e As EventArgs)

        ' Passing the field itself lets updateButtonsSpecial record the new shift state.
        updateButtonsSpecial(Me._estaActivoShift)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' Re-enables the tariff form's keyboard picture before closing this keypad.
        _frmTarifa.PictureTeclado.Enabled = True
        Me.Close()
    End Sub

    Private Sub frmTecladoNumerico_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
