Namespace Administracion
Public Class FormTramo
    Dim conexion As New Negocio.ConexionDatos(True, 0)
    ''' <summary>
    ''' Edit-mode flag: 1 makes the save button call stp_update_tramo for the row held in id, and 0
    ''' makes it insert with the ID typed by the user.
    ''' </summary>
    Dim actualizar As Integer = 0
    Dim id As Integer = 0
    Private Sub ListTramos(filtro As String)
        Try
            ' The filter's single quotes are doubled so the text stays inside one SQL string
            ' literal; for example, O'Neil becomes 'O''Neil'. An empty filter sends an empty
            ' literal.
            Dim consulta As String = "EXECUTE " + IIf(filtro = "", "stp_list_tramos ''", "stp_list_tramos '" + filtro.Replace("'", "''") + "'")
            Dim dtsDatos As DataSet = conexion.ObtenerFuenteDeDatos(consulta)
            ' The grid is emptied before it is refilled, so repeated searches replace the rows
            ' instead of adding to them, and row i lines up with result row i.
            If dgvtramo.Rows.Count > 0 Then
                dgvtramo.Rows.Clear()
            End If
            For i As Integer = 0 To dtsDatos.Tables(0).Rows.Count - 1
                Dim idTramo As String = Convert.ToString(dtsDatos.Tables(0).Rows(i).Item("Id"))
                Dim Nombre As String = dtsDatos.Tables(0).Rows(i).Item("Nombre")
                dgvtramo.Rows.Add(idTramo, Nombre)
                ' Column 2 holds the "Editar" text that the cell-click handler treats as the edit
                ' button.
                dgvtramo.Rows(i).Cells(2).Value = "Editar"
            Next i
        Catch ex As Exception
            MessageBox.Show(ex.Message(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to insert mode and leaves the grid as it is.
    ''' </summary>
    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        txttramo.Text = ""
        txtTramoID.Text = ""
        txtTramoID.Enabled = True
        txttramo.Select()
        actualizar = 0
        id = 0
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        Dim tramo As String = txttramo.Text
        Dim sqlCommand As String = ""
        If (String.IsNullOrEmpty(tramo)) Then
            MessageBox.Show("El campo tramo no puede ir vacío", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Try
                ' An update keeps the stored id and changes only the name. An insert needs an ID
                ' that the user types in.
                If (actualizar = 1) Then
                    sqlCommand = "EXECUTE stp_update_tramo '" & tramo.Replace("'", "''") & "', " & id.ToString()
                Else
                    If Not (txtTramoID.Text.Trim.Length > 0) Then
                        MessageBox.Show("El campo tramoID no puede ir vacío", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    Dim tramoId As Long
                    ' The input is trimmed before parsing, so " 42 " becomes 42, while "12a" is
                    ' rejected.
                    If Not Long.TryParse(txtTramoID.Text.Trim, tramoId) Then
                        MessageBox.Show("El campo tramoID debe ser numérico", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    sqlCommand = "EXECUTE stp_add_tramo " + tramoId.ToString() + ",'" & tramo.Replace("'", "''") & "'"
                End If
                Dim dsdResponse As DataSet = conexion.ObtenerFuenteDeDatos(sqlCommand)
                ' The message shows the affected_rows column from the first row of the first table
                ' returned.
                Dim response As String = dsdResponse.Tables(0).Rows(0).Item("affected_rows")
                MessageBox.Show(response, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' This reset runs after a save succeeds or after a caught error. It does not run after
            ' the earlier Exit Sub validation exits, so typed input is kept there.
            txttramo.Text = ""
            txtTramoID.Text = ""
            txtTramoID.Enabled = True
            actualizar = 0
            id = 0
            txttramo.Select()
            ListTramos("")
        End If
    End Sub

    ''' <summary>
    ''' The grid is queried again on every key release, so the list follows the search box as the
    ''' user types.
    ''' </summary>
    Private Sub txtbuscar_KeyUp(sender As Object, e As EventArgs) Handles txtbuscar.KeyUp
        Dim busqueda As String = txtbuscar.Text
        If (String.IsNullOrEmpty(busqueda) = True) Then
            ListTramos("")
        Else
            ListTramos(busqueda)
        End If
    End Sub

    Private Sub FormTramo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txttramo.Select()
        ListTramos("")
    End Sub

    Private Sub dgvtramo_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvtramo.CellClick
        Try
            Dim index As Integer = e.RowIndex
            Dim row As DataGridViewRow = dgvtramo.Rows(index)
            Dim indexColumns As Integer = e.ColumnIndex
            ' A click on a header cell gives RowIndex -1, so Rows(index) throws and the empty
            ' Catch ends the handler.
            Select Case indexColumns
                Case 2
                    id = row.Cells(0).Value
                    txttramo.Text = row.Cells(1).Value
                    actualizar = 1
                    ' The ID box is disabled so the key cannot change while a row is being edited.
                    txtTramoID.Text = id
                    txtTramoID.Enabled = False
                Case Else
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        txtTramoID.Enabled = True
        txtTramoID.Text = ""
        txttramo.Text = ""
        ' id is not cleared here, but the insert path never reads it.
        actualizar = 0
    End Sub
End Class
End Namespace
