Namespace Administracion
Public Class frmFecha
    ''' <summary>
    ''' Fecha y hora elegidas, como texto yyyy-MM-dd HH:mm:ss (frmTarifa la pone en sus etiquetas).
    ''' </summary>
    Public _fecha As String = ""
    ''' <summary>
    ''' Queda en True salvo que se pulse Aceptar, como cierre la ventana.
    ''' </summary>
    Public _cancel As Boolean = True

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        _fecha = dtpFecha.Value.ToString("yyyy-MM-dd") & " " & dtpHora.Value.ToString("HH:mm:ss")
        _cancel = False
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        _cancel = True
        Me.Close()
    End Sub
End Class
End Namespace
