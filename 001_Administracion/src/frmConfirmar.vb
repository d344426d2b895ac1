' A confirmation dialog shows the constructor's message on load and closes on either button,
' leaving _aceptar True only after btnGuardar, so callers read _aceptar once the form has closed.
Namespace Administracion
Public Class frmConfirmar
    ''' <summary>
    ''' Starts False, so closing the form without either button counts as not accepted.
    ''' </summary>
    Public _aceptar As Boolean = False
    Public _msj As String = ""
    Public Sub New(msj As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Kept here rather than shown at once; frmConfirmar_Load copies it into txtmsj.
        _msj = msj

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        _aceptar = True
        Me.Close()
    End Sub

    Private Sub frmConfirmar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtmsj.Text = _msj
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        _aceptar = False
        Me.Close()
    End Sub
End Class
End Namespace
