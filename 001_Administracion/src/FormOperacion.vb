' A Windows Forms screen for keeping operation modes: it lists them in a grid through a stored
' procedure, adds or updates one from the input controls, flips a mode's active flag from the
' grid, and loads a grid row into the inputs for editing. The fields actualiza and id hold the
' edit state. Clicking the action column sets id and sets actualiza to 1, so the next save calls
' the update procedure for that id instead of the add procedure. Save and cancel reset both fields
' to 0. Each change is followed by a full reload through ListModoOperacion.
Imports Negocio
Namespace Administracion
Public Class FormOperacion
    ''' <summary>
    ''' 1 means the next save updates the record held in id; 0 means the next save adds a new
    ''' record.
    ''' </summary>
    Dim actualiza As Integer = 0
    Dim id As Integer = 0

    Private conexion As ConexionDatos = New ConexionDatos(True, 0)

    Private Sub ListModoOperacion(ByVal filter As String)

        Try

            Dim consult As String
            ' An empty filter sends '' as the first argument. Otherwise the filter is sent with
            ' each single quote doubled, so O'Neil becomes 'O''Neil'. Both forms pass 1 as the
            ' second argument.
            consult = "EXECUTE " & IIf(filter = "", "stp_list_modo_operacion ''", "stp_list_modo_operacion '" & Replace(filter, "'", "''") & "'") & ", 1"

            Dim dsModoOperacion As DataSet = conexion.ObtenerFuenteDeDatos(consult)

            ' Clearing the grid first makes each call replace the rows instead of appending to
            ' them.
            If dgvmodooperacion.Rows.Count > 0 Then
                dgvmodooperacion.Rows.Clear()
            End If

            ' The grid starts empty and Rows.Add appends in order, so Rows(i) is the row just
            ' added, which is why cells 4 and 5 can be filled afterwards.
            For i = 0 To dsModoOperacion.Tables(0).Rows.Count - 1
                Dim Numero As String = Convert.ToString(dsModoOperacion.Tables(0).Rows(i)("Id"))
                Dim Nombre As String = dsModoOperacion.Tables(0).Rows(i)("Nombre")
                Dim Impresiones As String = dsModoOperacion.Tables(0).Rows(i)("Impresiones")
                Dim Tiempo As String = dsModoOperacion.Tables(0).Rows(i)("Tiempo")
                dgvmodooperacion.Rows.Add(Numero, Nombre, Impresiones, Tiempo)
                Dim Status As Integer = dsModoOperacion.Tables(0).Rows(i)("Estado")
                ' An Estado of 0 shows an unchecked box; any other value shows a checked one.
                dgvmodooperacion.Rows(i).Cells(4).Value = (IIf(Status = 0, False, True))
                dgvmodooperacion.Rows(i).Cells(5).Value = "Editar"
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click

        Dim name As String = txtoperacion.Text
        Dim impresiones As Integer = Convert.ToInt32(nudimpresiones.Value)
        Dim sleep As Integer = Convert.ToInt32(nudsleep.Value)
        Dim actived As Integer = IIf(chkactive.Checked = True, 1, 0)
        Dim consult As String = ""

        ' Only an empty name is rejected; a name made only of spaces still goes to the database.
        If String.IsNullOrEmpty(name) Then
            MessageBox.Show("El campo operación no puede ir vacío", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try

            If actualiza = 1 Then
                consult = "EXECUTE stp_update_modo_operacion '" + name.Replace("'", "''") + "', " + impresiones.ToString() + "," + sleep.ToString() + ", " + actived.ToString() + ", " + id.ToString()
            Else
                consult = "EXECUTE stp_add_modo_operacion '" + name.Replace("'", "''") + "', " + impresiones.ToString() + ", " + sleep.ToString() + ", " + actived.ToString()
            End If

            Dim dsModoOperacion As DataSet = conexion.ObtenerFuenteDeDatos(consult)
            ' The procedure must return a first row with an affected_rows column. If it returns no
            ' rows, the exception is shown by the Catch below.
            Dim affected_rows As String = dsModoOperacion.Tables(0).Rows(0)("affected_rows")

            MessageBox.Show(affected_rows, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' This reset runs even after an error, so a failed update still leaves edit mode.
        actualiza = 0
        id = 0
        txtoperacion.Text = ""
        nudimpresiones.Value = 0
        nudsleep.Value = 0
        chkactive.Checked = False

        ListModoOperacion("")
        txtoperacion.Select()
    End Sub

    Private Sub FormOperacion_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtoperacion.Select()
        ListModoOperacion("")
    End Sub

    Private Sub txtbuscar_KeyUp(sender As Object, e As EventArgs) Handles txtbuscar.KeyUp
        Dim buscar As String
        buscar = txtbuscar.Text

        If String.IsNullOrEmpty(Me.Text) Then
            ListModoOperacion("")
        Else
            ListModoOperacion(buscar)
        End If
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        actualiza = 0
        id = 0
        txtoperacion.Text = ""
        chkactive.Checked = False
        nudimpresiones.Value = 0
        nudsleep.Value = 0
        txtoperacion.Select()
    End Sub

    Private Sub dgvmodooperacion_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvmodooperacion.CellClick
        Try
            ' Clicking a header gives a RowIndex of -1, and Rows(-1) throws. The outer Try
            ' swallows that, so header clicks do nothing.
            Dim index As Integer = e.RowIndex
            Dim selected As DataGridViewRow = dgvmodooperacion.Rows(index)

            Select Case e.ColumnIndex
                Case 4 'Columna estado
                    Try
                        ' The value written is the opposite of the box's current cell value: a
                        ' checked box stores 0 and an unchecked one stores 1.
                        Dim actived As String = IIf(selected.Cells(4).Value = True, 0, 1)
                        Dim consult As String = "UPDATE ModoOperacion SET EsActivo = " + actived + " WHERE OperacionID = " + selected.Cells(0).Value

                        Dim dsModoOperacion As DataSet = conexion.ObtenerFuenteDeDatos(consult)

                        ' The reload shows the stored state, replacing what the grid displayed
                        ' when it was clicked.
                        ListModoOperacion("")
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Case 5 'Columna acción
                    ' Loading the row and setting actualiza to 1 makes the next save update this
                    ' id.
                    id = selected.Cells(0).Value
                    txtoperacion.Text = selected.Cells(1).Value
                    ' A stored value outside a box's range is shown at that box's nearest limit.
                    nudimpresiones.Value = Math.Min(Math.Max(CDec(selected.Cells(2).Value), nudimpresiones.Minimum), nudimpresiones.Maximum)
                    nudsleep.Value = Math.Min(Math.Max(CDec(selected.Cells(3).Value), nudsleep.Minimum), nudsleep.Maximum)
                    chkactive.Checked = selected.Cells(4).Value
                    actualiza = 1
            End Select
        Catch

        End Try
    End Sub
End Class
End Namespace
