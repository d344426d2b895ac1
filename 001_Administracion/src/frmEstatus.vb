' Form that shows a current status and lets the user pick a new one; after it closes the caller
' reads _nuevoEstatus, which is empty on cancel or "1"/"0" for Activo/Inactivo.
Namespace Administracion
Public Class frmEstatus

    Dim _estatusActual As String
    ''' <summary>
    ''' Public so the caller can read the chosen value once the form has closed.
    ''' </summary>
    Public _nuevoEstatus As String = ""
    Public Sub New(estatusActual As String)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        _estatusActual = estatusActual
    End Sub

    Private Sub frmEstatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtEstatusActual.Text = _estatusActual
        cboActivo.SelectedIndex = 0
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        _nuevoEstatus = ""
        Me.Close()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        _nuevoEstatus = cboActivo.Text
        ' Picking the current status again keeps the form open and shows a message.
        If _nuevoEstatus = txtEstatusActual.Text Then
            lblmsj.Text = "No cambio el estatus. Conserva el mismo estatus."
        Else
            If _nuevoEstatus = "Activo" Then
                ' The number goes into a String field, so it is stored as "1" (and "0" below).
                _nuevoEstatus = 1
            ElseIf _nuevoEstatus = "Inactivo" Then
                _nuevoEstatus = 0
            End If
            Me.Close()
        End If
    End Sub
End Class
End Namespace
