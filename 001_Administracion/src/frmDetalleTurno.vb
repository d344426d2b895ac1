Imports Negocio

Namespace Administracion
Public Class frmDetalleTurno
    ''' <summary>
    ''' Uses the local connection string, ConexionAccessLocal.
    ''' </summary>
    Private _datos As New ConexionDatos(True, 0)

    Private Sub frmDetalleTurno_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarGrid()
    End Sub

    ''' <summary>
    ''' Muestra los renglones de DetalleTurno de la caseta activa.
    ''' </summary>
    Private Sub CargarGrid()
        ' If several casetas have EsActivo=1, Top 1 without ORDER BY may return any one of them.
        ' "order by 1" sorts by the first column of DetalleTurno.
        Dim fuente As DataSet = _datos.ObtenerFuenteDeDatos("select * from DetalleTurno where CasetaID In " & _
                                                            "(select Top 1 CasetaID from Caseta where EsActivo=1) order by 1;")
        If _datos.EsFuenteDatosValido(fuente) Then
            dgvLista.DataSource = fuente.Tables(0)
        Else
            ' A failed read or an empty result clears the grid instead of leaving old rows
            ' visible.
            dgvLista.DataSource = Nothing
        End If
    End Sub

    Private Sub btnRefrescar_Click(sender As Object, e As EventArgs) Handles btnRefrescar.Click
        CargarGrid()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
End Namespace
