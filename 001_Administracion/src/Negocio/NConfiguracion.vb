Imports System.IO

Namespace Negocio
    ''' <summary>
    ''' Lee Configuracion.xml (el archivo que edita frmXML) junto al programa: un DataSet XML cuya
    ''' primera fila trae las cadenas de conexión ConexionAccessLocal / ConexionAccessRemoto.
    ''' </summary>
    Public Class NConfiguracion
        Public Const Archivo As String = "Configuracion.xml"

        ''' <summary>Valor de la columna indicada en la primera fila; "" si no existe.</summary>
        Public Shared Function ObtenerValor(columna As String) As String
            Try
                Dim ruta As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Archivo)
                Dim ds As New DataSet
                ds.ReadXml(ruta)
                If ds.Tables.Count <= 0 OrElse ds.Tables(0).Rows.Count <= 0 Then Return ""
                If Not ds.Tables(0).Columns.Contains(columna) Then Return ""
                Return ds.Tables(0).Rows(0)(columna).ToString()
            Catch ex As Exception
                Return ""
            End Try
        End Function
    End Class
End Namespace
