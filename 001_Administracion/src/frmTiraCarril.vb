Imports System.Data.SqlClient
Imports Negocio

Namespace Administracion
Public Class frmTiraCarril
    Private _datos As New ConexionDatos(True, 0)

    Private Sub frmTiraCarril_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each carril appears once, even when Carril has several rows for it.
        Dim fuente As DataSet = _datos.ObtenerFuenteDeDatos("select distinct CarrilID from Carril order by 1;")
        If _datos.EsFuenteDatosValido(fuente) Then
            cboCarril.DisplayMember = "CarrilID"
            ' DisplayMember is set before DataSource so the combo shows CarrilID from the start.
            ' Binding selects the first carril, which raises SelectedIndexChanged and loads its
            ' tira.
            cboCarril.DataSource = fuente.Tables(0)
        End If
    End Sub

    ''' <summary>
    ''' La tira del carril elegido: sus transacciones (Aforo) en orden de fecha.
    ''' </summary>
    Private Sub CargarTira()
        Dim fuente As DataSet = _datos.ObtenerFuenteDeDatos("select * from Aforo where CarrilID=@CarrilID order by Fecha;",
                                                            New SqlParameter("@CarrilID", Val(cboCarril.Text)))
        If _datos.EsFuenteDatosValido(fuente) Then
            dgvTira.DataSource = fuente.Tables(0)
        Else
            ' A carril with no aforos, or a failed read, empties the grid.
            dgvTira.DataSource = Nothing
        End If
    End Sub

    Private Sub cboCarril_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCarril.SelectedIndexChanged
        CargarTira()
    End Sub

    ''' <summary>
    ''' Mueve el renglón actual de la tira; fuera de rango se queda en el primero o el último.
    ''' </summary>
    Private Sub IrA(renglon As Integer)
        ' An empty grid has no row to move to, so this exits.
        If dgvTira.Rows.Count <= 0 Then Exit Sub
        ' Clamps into the valid range. With 10 rows, IrA(-1) goes to row 0 and IrA(12) goes to row
        ' 9.
        renglon = Math.Max(0, Math.Min(renglon, dgvTira.Rows.Count - 1))
        ' Setting CurrentCell also scrolls the grid to that row.
        dgvTira.CurrentCell = dgvTira.Rows(renglon).Cells(0)
    End Sub

    Private Function RenglonActual() As Integer
        ' With no current cell, the count starts from row 0, so Atrás stays on row 0 and Adelante
        ' goes to row 1.
        If dgvTira.CurrentCell Is Nothing Then Return 0
        Return dgvTira.CurrentCell.RowIndex
    End Function

    Private Sub btnPrimero_Click(sender As Object, e As EventArgs) Handles btnPrimero.Click
        IrA(0)
    End Sub

    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        IrA(RenglonActual() - 1)
    End Sub

    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        IrA(RenglonActual() + 1)
    End Sub

    Private Sub btnUltimo_Click(sender As Object, e As EventArgs) Handles btnUltimo.Click
        ' On an empty grid this passes -1, but IrA exits before using it.
        IrA(dgvTira.Rows.Count - 1)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
End Namespace
