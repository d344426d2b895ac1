' Windows form for maintaining caseta records: it lists them in a grid, filters the list while the
' user types, adds or updates one record, and flips a record's active flag from the grid. The
' fields update and id carry edit mode from an "Editar" click to the save button. Nuevo, Cancelar
' and a save each reset that state. After a save or a toggle, the grid is reloaded with no filter.
Imports Negocio
Namespace Administracion
Public Class FormCaseta
    
    ''' <summary>
    ''' One connection object is shared by every query on the form.
    ''' </summary>
    Dim conexion As New ConexionDatos(True, 0)
    ''' <summary>
    ''' 1 while a grid row is loaded for editing, 0 when adding; id holds that row's Id.
    ''' </summary>
    Dim update As Integer = 0
    Dim id As Integer = 0
    Private Sub ListCasetas(searchText As String)
        Try
            ' Single quotes are doubled, so O'Neil is sent as 'O''Neil'; empty text sends an empty
            ' string argument.
            Dim sql As String = "EXECUTE " + IIf(searchText = "", "stp_list_casetas ''", "stp_list_casetas '" + Replace(searchText, "'", "''") + "'") + ", 1"
            Dim dataSet As DataSet
            dataSet = conexion.ObtenerFuenteDeDatos(sql)
            ' Rows are cleared first and then added in query order, so Rows(i) below is the row
            ' just added.
            If dgvcaseta.Rows.Count > 0 Then
                dgvcaseta.Rows.Clear()
            End If
            For i As Integer = 0 To dataSet.Tables(0).Rows.Count - 1 Step 1
                Dim id As String = Convert.ToString(dataSet.Tables(0).Rows(i).Item("Id"))
                Dim nombreCaseta As String = dataSet.Tables(0).Rows(i).Item("Nombre")
                dgvcaseta.Rows.Add(id, nombreCaseta)
                Dim theActive As Integer = dataSet.Tables(0).Rows(i).Item("Estado")
                ' Estado 0 shows unchecked; any other value shows checked.
                dgvcaseta.Rows(i).Cells(2).Value = IIf(theActive = 0, False, True)
                dgvcaseta.Rows(i).Cells(3).Value = "Editar"
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub FormCaseta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtcaseta.Select()
        ListCasetas("")
    End Sub
    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        txtcaseta.Text = ""
        chkactive.Checked = False
        txtCasetaID.Text = ""
        txtCasetaID.Enabled = True
        txtcaseta.Select()
        update = 0
        id = 0
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        Dim nombreCaseta As String = txtcaseta.Text
        Dim casetaid As Integer = 0
        Dim active As Integer = IIf(chkactive.Checked = True, 1, 0)
        Dim sql As String = ""

        If String.IsNullOrEmpty(nombreCaseta) Then
            MessageBox.Show("El campo caseta no puede ir vacío", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Try
                If update = 1 Then
                    ' Updates use the Id taken from the grid, not the text box, which is disabled
                    ' while editing.
                    sql = "EXECUTE stp_update_caseta '" & Replace(nombreCaseta, "'", "''") & "', " & active.ToString & ", " & id.ToString
                Else
                    ' Adding converts the typed number to Integer; non-numeric text throws and
                    ' goes to the Catch below.
                    casetaid = txtCasetaID.Text
                    sql = "EXECUTE stp_add_caseta " & casetaid & ",'" & Replace(nombreCaseta, "'", "''") & "', " & active.ToString
                End If
                Dim save As DataSet = conexion.ObtenerFuenteDeDatos(sql)
                ' The message shown is the affected_rows column of the first result row.
                Dim message As String = save.Tables(0).Rows(0).Item("affected_rows")
                MessageBox.Show(message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The reset runs after the Try, whether the save succeeded or failed.
            update = 0
            id = 0
            txtcaseta.Text = ""
            txtCasetaID.Text = ""
            txtCasetaID.Enabled = True
            txtcaseta.Select()
            chkactive.Checked = False
            ListCasetas("")
        End If
    End Sub

    Private Sub txtbuscar_KeyUp(sender As Object, e As EventArgs) Handles txtbuscar.KeyUp
        Dim searchText As String = txtbuscar.Text
        If String.IsNullOrEmpty(searchText) Then
            ListCasetas("")
        Else
            ListCasetas(searchText)
        End If
    End Sub

    Private Sub dgvcaseta_CellMouseClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvcaseta.CellClick
        Try
            ' A header click gives RowIndex -1, which throws here and is swallowed by the empty
            ' outer Catch.
            Dim fila As DataGridViewRow = dgvcaseta.Rows(e.RowIndex)

            Select Case e.ColumnIndex
                Case 2
                    Try
                        ' The new state is the inverse of the check shown when clicked: checked
                        ' gives 0, unchecked gives 1.
                        Dim state As String = IIf(fila.Cells(2).Value = True, 0, 1)
                        Dim sql As String = "UPDATE Caseta SET EsActivo = " + state + " WHERE CasetaID = " + fila.Cells(0).Value
                        Dim updateState As DataSet = conexion.ObtenerFuenteDeDatos(sql)
                        ' Reloading redraws the check box from the stored value.
                        ListCasetas("")
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Case 3
                    Dim linkedName As String = fila.Cells(1).Value
                    txtcaseta.Text = linkedName
                    Dim linkedState As Boolean = fila.Cells(2).Value
                    chkactive.Checked = linkedState
                    Dim linkedID As Integer = fila.Cells(0).Value
                    id = linkedID
                    txtCasetaID.Text = id
                    update = 1
                    ' The number is locked while editing; Nuevo, Cancelar and a save unlock it.
                    txtCasetaID.Enabled = False
            End Select

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Same reset as Cancelar, except focus is not moved to the name box.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        txtCasetaID.Text = ""
        txtcaseta.Text = ""
        chkactive.Checked = False
        id = 0
        update = 0
        txtCasetaID.Enabled = True
    End Sub
End Class
End Namespace
