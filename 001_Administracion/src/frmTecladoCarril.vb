' Provides an on-screen keyboard that types into a text box belonging to the form that opened it.
' Every key handler passes a string to Escribir, which appends it to the caller's _objetoTextBox,
' or removes the last character when the backspace handler has first raised _esBotonDelete. Letter
' keys send their own caption, so Mayusculas switches the typed case by rewriting the letter
' captions and tracking the state in _esMayuscula. The caller is held as a late-bound Object, so
' at run time it must expose _objetoTextBox and PictureTeclado members.
Namespace Administracion
Public Class frmTecladoCarril
    Private _esSoloNumeros As Boolean
    Dim _objetoTextBox As TextBox
    ''' <summary>
    ''' One-shot flag: the backspace handler sets it just before calling Escribir, and Escribir
    ''' clears it after deleting, so only that one call takes the delete path.
    ''' </summary>
    Dim _esBotonDelete As Boolean
    Dim _tipoAcceso As String

    ''' <summary>
    ''' Form that opened the keyboard, typed as Object so that its _objetoTextBox and PictureTeclado
    ''' members are resolved by late binding at run time rather than checked at compile time.
    ''' </summary>
    Dim _frm As Object
    ''' <summary>
    ''' True while the letter captions are uppercase; the constructor sets it to True, so the first
    ''' caps press switches the captions to lowercase.
    ''' </summary>
    Private _esMayuscula As Boolean

    ''' <summary>
    ''' InitializeComponent runs before anything else so that the designer buttons exist before any
    ''' handler can fire.
    ''' </summary>
    Sub New(frm As Form)
        InitializeComponent()
        _frm = frm
        _esMayuscula = True
    End Sub

    ''' <summary>
    ''' Flips the case of every letter button caption, including ñ. Letter handlers send the caption
    ''' text, so this decides whether typed letters come out upper or lower case; digit and symbol
    ''' keys are left alone.
    ''' </summary>
    Private Sub Mayusculas()
        If _esMayuscula = True Then
            bt_a.Text = bt_a.Text.ToLower
            bt_b.Text = bt_b.Text.ToLower
            bt_c.Text = bt_c.Text.ToLower
            bt_d.Text = bt_d.Text.ToLower
            bt_e.Text = bt_e.Text.ToLower
            bt_f.Text = bt_f.Text.ToLower
            bt_g.Text = bt_g.Text.ToLower
            bt_h.Text = bt_h.Text.ToLower
            bt_i.Text = bt_i.Text.ToLower
            bt_j.Text = bt_j.Text.ToLower
            bt_k.Text = bt_k.Text.ToLower
            bt_L.Text = bt_L.Text.ToLower
            bt_m.Text = bt_m.Text.ToLower
            bt_n.Text = bt_n.Text.ToLower
            bt_ñ.Text = bt_ñ.Text.ToLower
            bt_o.Text = bt_o.Text.ToLower
            bt_p.Text = bt_p.Text.ToLower
            bt_q.Text = bt_q.Text.ToLower
            bt_r.Text = bt_r.Text.ToLower
            bt_s.Text = bt_s.Text.ToLower
            bt_t.Text = bt_t.Text.ToLower
            bt_u.Text = bt_u.Text.ToLower
            bt_v.Text = bt_v.Text.ToLower
            bt_w.Text = bt_w.Text.ToLower
            bt_x.Text = bt_x.Text.ToLower
            bt_y.Text = bt_y.Text.ToLower
            bt_z.Text = bt_z.Text.ToLower
            ' The state changes after the captions so the next press takes the other branch; coral
            ' marks lowercase mode.
            _esMayuscula = False
            'Color
            bt_caps.BackColor = Color.Coral
        Else
            bt_a.Text = bt_a.Text.ToUpper
            bt_b.Text = bt_b.Text.ToUpper
            bt_c.Text = bt_c.Text.ToUpper
            bt_d.Text = bt_d.Text.ToUpper
            bt_e.Text = bt_e.Text.ToUpper
            bt_f.Text = bt_f.Text.ToUpper
            bt_g.Text = bt_g.Text.ToUpper
            bt_h.Text = bt_h.Text.ToUpper
            bt_i.Text = bt_i.Text.ToUpper
            bt_j.Text = bt_j.Text.ToUpper
            bt_k.Text = bt_k.Text.ToUpper
            bt_L.Text = bt_L.Text.ToUpper
            bt_m.Text = bt_m.Text.ToUpper
            bt_n.Text = bt_n.Text.ToUpper
            bt_ñ.Text = bt_ñ.Text.ToUpper
            bt_o.Text = bt_o.Text.ToUpper
            bt_p.Text = bt_p.Text.ToUpper
            bt_q.Text = bt_q.Text.ToUpper
            bt_r.Text = bt_r.Text.ToUpper
            bt_s.Text = bt_s.Text.ToUpper
            bt_t.Text = bt_t.Text.ToUpper
            bt_u.Text = bt_u.Text.ToUpper
            bt_v.Text = bt_v.Text.ToUpper
            bt_w.Text = bt_w.Text.ToUpper
            bt_x.Text = bt_x.Text.ToUpper
            bt_y.Text = bt_y.Text.ToUpper
            bt_z.Text = bt_z.Text.ToUpper
            _esMayuscula = True
            'Color
            bt_caps.BackColor = Color.Green
            ' Processes pending window messages so the new captions and the green color are
            ' painted before the handler returns.
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' Writes one key into the caller's text box. In delete mode the argument is ignored and the
    ''' last character is dropped: for "AB1" the length is 3, and Substring(0, 2) leaves "AB".
    ''' Otherwise the string is appended, so "AB" followed by the 1 key gives "AB1".
    ''' </summary>
    Private Sub Escribir(ByVal cadenaTexto As String)
        ' Any exception, including a failed late-bound lookup on the caller, is caught and
        ' discarded, so the key press has no effect.
        Try
            If _esBotonDelete Then
                Dim longitud As Integer = _frm._objetoTextBox.Text.Length
                ' An empty text box is left as it is, which keeps Substring from being given a
                ' length of -1; the flag is still cleared below.
                If longitud > 0 Then
                    _frm._objetoTextBox.Text = _frm._objetoTextBox.Text.Substring(0, longitud - 1)
                End If
                _esBotonDelete = False
            Else
                ' Appends at the end of the text no matter where the caret sits in the text box.
                _frm._objetoTextBox.Text += cadenaTexto
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each key handler forwards its own caption, so changing a button's Text in the designer
    ''' changes what that key types.
    ''' </summary>
    Private Sub bt_1_Click(sender As Object, e As EventArgs) Handles bt_1.Click
        Escribir(bt_1.Text) 'Muestra en el textbox valor
    End Sub

    Private Sub bt_2_Click(sender As Object, e As EventArgs) Handles bt_2.Click
        Escribir(bt_2.Text)
    End Sub

    Private Sub bt_3_Click(sender As Object, e As EventArgs) Handles bt_3.Click
        Escribir(bt_3.Text)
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

    Private Sub bt_7_Click(sender As Object, e As EventArgs) Handles bt_7.Click
        Escribir(bt_7.Text)
    End Sub

    Private Sub bt_8_Click(sender As Object, e As EventArgs) Handles bt_8.Click
        Escribir(bt_8.Text)
    End Sub

    Private Sub bt_9_Click(sender As Object, e As EventArgs) Handles bt_9.Click
        Escribir(bt_9.Text)
    End Sub

    Private Sub bt_0_Click(sender As Object, e As EventArgs) Handles bt_0.Click
        Escribir(bt_0.Text)
    End Sub

    ''' <summary>
    ''' Raises the delete flag before the call; the button name passed along is never written,
    ''' because Escribir checks the flag first.
    ''' </summary>
    Private Sub bt_backspace_Click(sender As Object, e As EventArgs) Handles bt_backspace.Click
        _esBotonDelete = True
        Escribir(bt_backspace.Name)
    End Sub

    Private Sub bt_q_Click(sender As Object, e As EventArgs) Handles bt_q.Click
        Escribir(bt_q.Text)
    End Sub

    Private Sub bt_w_Click(sender As Object, e As EventArgs) Handles bt_w.Click
        Escribir(bt_w.Text)
    End Sub

    Private Sub bt_e_Click(sender As Object, e As EventArgs) Handles bt_e.Click
        Escribir(bt_e.Text)
    End Sub

    Private Sub bt_r_Click(sender As Object, e As EventArgs) Handles bt_r.Click
        Escribir(bt_r.Text)

    End Sub

    Private Sub bt_t_Click(sender As Object, e As EventArgs) Handles bt_t.Click
        Escribir(bt_t.Text)

    End Sub

    Private Sub bt_y_Click(sender As Object, e As EventArgs) Handles bt_y.Click
        Escribir(bt_y.Text)

    End Sub

    Private Sub bt_u_Click(sender As Object, e As EventArgs) Handles bt_u.Click
        Escribir(bt_u.Text)

    End Sub

    Private Sub bt_i_Click(sender As Object, e As EventArgs) Handles bt_i.Click
        Escribir(bt_i.Text)

    End Sub

    Private Sub bt_o_Click(sender As Object, e As EventArgs) Handles bt_o.Click
        Escribir(bt_o.Text)

    End Sub

    Private Sub bt_p_Click(sender As Object, e As EventArgs) Handles bt_p.Click
        Escribir(bt_p.Text)

    End Sub

    ''' <summary>
    ''' Appends vbCrLf, a carriage return plus a line feed, as two characters of text.
    ''' </summary>
    Private Sub bt_enter_Click(sender As Object, e As EventArgs) Handles bt_enter.Click
        Escribir(vbCrLf)


    End Sub

    ''' <summary>
    ''' Only toggles the captions; nothing is written to the caller's text box.
    ''' </summary>
    Private Sub bt_caps_Click(sender As Object, e As EventArgs) Handles bt_caps.Click
        Mayusculas()
    End Sub

    Private Sub bt_a_Click(sender As Object, e As EventArgs) Handles bt_a.Click
        Escribir(bt_a.Text)

    End Sub

    Private Sub bt_s_Click(sender As Object, e As EventArgs) Handles bt_s.Click
        Escribir(bt_s.Text)

    End Sub

    Private Sub bt_d_Click(sender As Object, e As EventArgs) Handles bt_d.Click
        Escribir(bt_d.Text)

    End Sub

    Private Sub bt_f_Click(sender As Object, e As EventArgs) Handles bt_f.Click
        Escribir(bt_f.Text)

    End Sub

    Private Sub bt_g_Click(sender As Object, e As EventArgs) Handles bt_g.Click
        Escribir(bt_g.Text)

    End Sub

    Private Sub bt_h_Click(sender As Object, e As EventArgs) Handles bt_h.Click
        Escribir(bt_h.Text)

    End Sub

    Private Sub bt_j_Click(sender As Object, e As EventArgs) Handles bt_j.Click
        Escribir(bt_j.Text)

    End Sub

    Private Sub bt_k_Click(sender As Object, e As EventArgs) Handles bt_k.Click
        Escribir(bt_k.Text)

    End Sub

    Private Sub bt_L_Click(sender As Object, e As EventArgs) Handles bt_L.Click
        Escribir(bt_L.Text)

    End Sub

    Private Sub bt_ñ_Click(sender As Object, e As EventArgs) Handles bt_ñ.Click
        Escribir(bt_ñ.Text)
    End Sub

    ''' <summary>
    ''' Symbol keys send their caption just as letter keys do, but Mayusculas never changes them, so
    ''' the caps state does not affect them.
    ''' </summary>
    Private Sub btnGuinBajo_Click(sender As Object, e As EventArgs) Handles btnGuinBajo.Click
        Escribir(btnGuinBajo.Text)
    End Sub

    Private Sub btn2puntos_Click(sender As Object, e As EventArgs) Handles btn2puntos.Click
        Escribir(btn2puntos.Text)
    End Sub

    Private Sub bt_z_Click(sender As Object, e As EventArgs) Handles bt_z.Click
        Escribir(bt_z.Text)

    End Sub

    Private Sub bt_x_Click(sender As Object, e As EventArgs) Handles bt_x.Click
        Escribir(bt_x.Text)

    End Sub

    Private Sub bt_c_Click(sender As Object, e As EventArgs) Handles bt_c.Click
        Escribir(bt_c.Text)

    End Sub

    Private Sub bt_v_Click(sender As Object, e As EventArgs) Handles bt_v.Click
        Escribir(bt_v.Text)

    End Sub

    Private Sub bt_b_Click(sender As Object, e As EventArgs) Handles bt_b.Click
        Escribir(bt_b.Text)

    End Sub

    Private Sub bt_n_Click(sender As Object, e As EventArgs) Handles bt_n.Click
        Escribir(bt_n.Text)

    End Sub

    Private Sub bt_m_Click(sender As Object, e As EventArgs) Handles bt_m.Click
        Escribir(bt_m.Text)

    End Sub


    Private Sub btnDiagional_Click(sender As Object, e As EventArgs) Handles btnDiagional.Click
        Escribir(btnDiagional.Text)
    End Sub

    Private Sub btn_Bajo_Click(sender As Object, e As EventArgs) Handles btn_Bajo.Click
        Escribir(btn_Bajo.Text)
    End Sub

    ''' <summary>
    ''' Sends a literal space instead of the button's caption.
    ''' </summary>
    Private Sub bt_space_Click(sender As Object, e As EventArgs) Handles bt_space.Click
        Escribir(" ")
    End Sub

    ''' <summary>
    ''' Re-enables the caller's PictureTeclado control before this form closes, so that control is
    ''' active again once the keyboard is gone.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        _frm.PictureTeclado.Enabled = True
        Me.Close()
    End Sub
End Class
End Namespace
