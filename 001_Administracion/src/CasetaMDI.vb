Namespace Administracion
Public Class CasetaMDI

    ''' <summary>
    ''' Embeds a form inside the given panel after clearing whatever the panel held, so the panel
    ''' shows one embedded form at a time; a failed cast or add is reported in a message box instead
    ''' of being thrown.
    ''' </summary>
    Private Sub add_form_panel(ByVal objeto As Object, ByVal panel As Panel)
        Try
            panel.Controls.Clear()
            Dim formulario As Form = CType(objeto, Form)
            ' A Form must stop being top-level before it can be added to another control's
            ' collection, otherwise WinForms throws on Add.
            formulario.TopLevel = False
            panel.Controls.Add(formulario)
            formulario.Show()
        Catch ex As Exception
            MessageBox.Show("No se pudo agregar el formulario al contenedor", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub btncasetas_Click(sender As Object, e As EventArgs) Handles btncasetas.Click
        add_form_panel(FormCaseta, panelbody)
    End Sub

    Private Sub btntramos_Click(sender As Object, e As EventArgs) Handles btntramos.Click
        add_form_panel(FormTramo, panelbody)
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub

    Private Sub CasetaMDI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        ' Loading the window shows the caseta form in the panel right away, so the panel starts
        ' with a form in it.
        add_form_panel(FormCaseta, panelbody)
    End Sub

    Private Sub btnmodope_Click(sender As Object, e As EventArgs) Handles btnmodope.Click
        add_form_panel(FormOperacion, panelbody)
    End Sub

    Private Sub btnasignar_Click(sender As Object, e As EventArgs) Handles btnasignar.Click
        add_form_panel(FormCasetaTramo, panelbody)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Button1 opens the operation detail form in the same panel.
        add_form_panel(FormDetalleOperacion, panelbody)
    End Sub

    Private Sub btnalarma_Click(sender As Object, e As EventArgs) Handles btnalarma.Click
        add_form_panel(FormAlarma, panelbody)
    End Sub
End Class
End Namespace
