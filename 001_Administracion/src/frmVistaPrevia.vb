Namespace Administracion
Public Class frmVistaPrevia
    ''' <summary>
    ''' True solo si se pulsa Aceptar; frmModelo guarda entonces txtVista en TitulacionAlterna.
    ''' </summary>
    Public _actualizar As Boolean = False

    Public Sub New(texto As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        txtVista.Text = texto
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        _actualizar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        _actualizar = False
        Me.Close()
    End Sub
End Class
End Namespace
