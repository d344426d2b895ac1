Imports System.IO
Imports System.Text

Namespace Negocio
    ''' <summary>
    ''' Operaciones sobre archivos del carril. frmTarifa la crea con New OperacionCarril(Nothing) y
    ''' lee con LeerSQL el script de tarifas que después ejecuta.
    ''' </summary>
    Public Class OperacionCarril
        ''' <summary>datos no se usa: LeerSQL solo lee el archivo (frmTarifa pasa Nothing).</summary>
        Public Sub New(datos As ConexionDatos)
        End Sub

        ''' <summary>Texto completo del archivo .sql indicado.</summary>
        Public Function LeerSQL(archivo As String) As String
            Return File.ReadAllText(archivo, Encoding.UTF8)
        End Function
    End Class
End Namespace
