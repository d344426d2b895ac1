Imports System.IO
Imports Negocio

Namespace Administracion
Public Class frmVisor
    Private _encripta As New Encriptar()
    Private _archivo As String

    ''' <summary>
    ''' archivo: TXT a mostrar al abrir; con Nothing el usuario lo elige con Abrir.
    ''' </summary>
    Public Sub New(archivo As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _archivo = archivo
    End Sub

    Private Sub frmVisor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not String.IsNullOrEmpty(_archivo) Then MostrarArchivo(_archivo)
    End Sub

    ''' <summary>
    ''' Muestra el TXT del carril; cada renglón cifrado (Encriptar) se muestra descifrado, los demás tal cual.
    ''' </summary>
    Private Sub MostrarArchivo(archivo As String)
        Try
            Dim renglones As String() = File.ReadAllLines(archivo)
            For i As Integer = 0 To renglones.Length - 1
                Try
                    renglones(i) = _encripta.DesEncriptrar(renglones(i).Trim)
                Catch ex As Exception
                    ' No está cifrado: se deja como está.
                End Try
            Next
            txtVisor.Lines = renglones
            lblArchivo.Text = archivo
        Catch ex As Exception
            MessageBox.Show("Falla al abrir el archivo. Causa: " + ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnAbrir_Click(sender As Object, e As EventArgs) Handles btnAbrir.Click
        OpenFileDialog1.Filter = "Archivos TXT (*.txt)|*.txt|Todos los archivos (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then MostrarArchivo(OpenFileDialog1.FileName)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
End Namespace
