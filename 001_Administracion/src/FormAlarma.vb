' A Windows Forms screen for keeping two lists: alarm types, and alarm details that each belong to
' a type. All reads and writes go through one ConexionDatos instance as stored-procedure text.
' Each text box filter refreshes its grid on every key release. Clicking the "Editar" column loads
' that row into the editor and stores its id with an update flag, so the next save runs the update
' procedure instead of the add procedure. Save and cancel clear the flag and id. The type combo
' box is bound to the type table on load and after each type save; editing an alarm rebinds it to
' a dictionary with the row's type first.
Imports Negocio

Namespace Administracion
Public Class FormAlarma

    ''' <summary>
    ''' Every query on the form runs through this one connection object; the constructor arguments
    ''' are passed as they stand.
    ''' </summary>
    Dim conexion As New ConexionDatos(True, 0)
    ''' <summary>
    ''' A value of 1 means the type editor holds an existing row whose id is idupdatetipo; 0 means
    ''' the next save adds a new type.
    ''' </summary>
    Private updatetipo As Integer = 0
    Private idupdatetipo As Integer = 0
    Private Sub ListTipoAlarma(ByVal filter As String)
        Try
            ' Single quotes in the filter are doubled, so O'Neil is sent as 'O''Neil'. An empty
            ' filter sends ''. For a filter of abc the text is EXECUTE stp_list_tipo_alarma 'abc',
            ' 1; the combo loader passes 0 as the second argument instead.
            Dim query As String = ("EXECUTE " & If(filter = "", "stp_list_tipo_alarma ''", "stp_list_tipo_alarma '" & filter.Replace("'", "''") & "'")) & ", 1"

            Dim dtsAdmin As DataSet = conexion.ObtenerFuenteDeDatos(query)

            ' The grid is cleared before refilling, so repeated key-ups replace the rows instead
            ' of appending to them.
            If (dgvtipo.Rows.Count > 0) Then
                dgvtipo.Rows.Clear()
            End If

            For i As Integer = 0 To dtsAdmin.Tables(0).Rows.Count - 1
                Dim id As String = Convert.ToString(dtsAdmin.Tables(0).Rows(i)("Id"))
                Dim nombre As String = dtsAdmin.Tables(0).Rows(i)("Nombre")
                dgvtipo.Rows.Add(New Object() {id, nombre})
                ' Rows(i) matches the i-th added row only because the grid was just cleared.
                ' Column 2 carries the text that dgvtipo_CellClick reacts to.
                dgvtipo.Rows(i).Cells(2).Value = "Editar"
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Each keystroke re-queries the database with the whole current text.
    ''' </summary>
    Private Sub txtbuscartipo_KeyUp(sender As Object, e As EventArgs) Handles txtbuscartipo.KeyUp
        Dim filter As String = txtbuscartipo.Text

        If (String.IsNullOrEmpty(filter)) Then
            Call ListTipoAlarma("")
        Else
            Call ListTipoAlarma(filter)
        End If
    End Sub
    Private Sub ListAlarmas(ByVal filter As String)
        Try
            ' Quotes in the filter are doubled and empty input is sent as '', the same way as in
            ' the type listing.
            Dim query As String = ("EXECUTE " & If(filter = "", "stp_list_alarmas ''", "stp_list_alarmas '" & filter.Replace("'", "''") & "'")) & ", 1"

            Dim dtsAdmin As DataSet = conexion.ObtenerFuenteDeDatos(query)

            If (dgvalarma.Rows.Count > 0) Then
                dgvalarma.Rows.Clear()
            End If

            For i As Integer = 0 To dtsAdmin.Tables(0).Rows.Count - 1
                Dim id As String = Convert.ToString(dtsAdmin.Tables(0).Rows(i)("Id"))
                Dim idTipo As String = dtsAdmin.Tables(0).Rows(i)("IdTipo")
                Dim tipo As String = dtsAdmin.Tables(0).Rows(i)("Tipo")
                Dim descripcion As String = dtsAdmin.Tables(0).Rows(i)("Descripcion")
                dgvalarma.Rows.Add(New Object() {id, idTipo, tipo, descripcion})
                ' Column 4 is the action column that dgvalarma_CellClick checks.
                dgvalarma.Rows(i).Cells(4).Value = "Editar"
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub txtbuscaralarma_KeyUp(sender As Object, e As EventArgs) Handles txtbuscaralarma.KeyUp
        Dim filter As String = txtbuscaralarma.Text

        If (String.IsNullOrEmpty(filter)) Then
            Call ListAlarmas("")
        Else
            Call ListAlarmas(filter)
        End If
    End Sub
    ''' <summary>
    ''' Binds the combo to every type, with Id as the value and Nombre as the shown text.
    ''' </summary>
    Private Sub ListTipoAlarmas()
        Dim querylisttipoalarmas As String = "EXECUTE stp_list_tipo_alarma '', 0"
        Dim dtstipoalarma As DataSet = conexion.ObtenerFuenteDeDatos(querylisttipoalarmas)

        cmbtipo.DataSource = dtstipoalarma.Tables(0)
        cmbtipo.ValueMember = "Id"
        cmbtipo.DisplayMember = "Nombre"
    End Sub
    Private Sub dgvtipo_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvtipo.CellClick
        Try
            Dim row As DataGridViewRow
            ' A click on the header gives RowIndex -1. Rows(-1) then throws, and the empty Catch
            ' below ignores it.
            row = dgvtipo.Rows(e.RowIndex)
            Dim columaccion As Integer = e.ColumnIndex
            If (columaccion = 2) Then
                ' The grid holds ids as strings, and this line converts them implicitly to
                ' Integer.
                idupdatetipo = row.Cells(0).Value
                txttipo.Text = row.Cells(1).Value
                updatetipo = 1
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills the type grid, then the combo, then the alarm grid.
    ''' </summary>
    Private Sub FormAlarma_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ListTipoAlarma("")
        Call ListTipoAlarmas()
        Call ListAlarmas("")
    End Sub
    Private Sub btncanceltipo_Click(sender As Object, e As EventArgs) Handles btncanceltipo.Click
        txttipo.Text = ""
        updatetipo = 0
        idupdatetipo = 0
        txttipo.Select()
    End Sub
    Private Sub btncancelalarma_Click(sender As Object, e As EventArgs) Handles btncancelalarma.Click
        txtalarma.Text = ""
        ' Selects the first item of whatever source is bound to the combo at this moment.
        cmbtipo.SelectedIndex = 0
        updatealarma = 0
        idupdatealarma = 0
    End Sub
    Private Sub btnsavetipo_Click(sender As Object, e As EventArgs) Handles btnsavetipo.Click
        Dim text As String = txttipo.Text
        Dim querytipo As String = ""

        If (text <> "") Then
            Try
                If (updatetipo = 1) Then
                    ' The update procedure takes the name first and the id second.
                    querytipo = "EXECUTE stp_update_tipo_alarma '" & text.Replace("'", "''") & "', " & idupdatetipo.ToString()
                Else
                    querytipo = "EXECUTE stp_add_tipo_alarma '" & text.Replace("'", "''") & "'"
                End If

                Dim dssAdmin As DataSet = conexion.ObtenerFuenteDeDatos(querytipo)
                ' Shows the affected_rows column of the first result row as the outcome message.
                Dim mensaje As String = dssAdmin.Tables(0).Rows(0)("affected_rows")

                MessageBox.Show(mensaje, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ListTipoAlarma("")
                ' Rebinds the combo so a new or renamed type can be picked for alarms.
                ListTipoAlarmas()
                txttipo.Text = ""
                updatetipo = 0
                idupdatetipo = 0
                txttipo.Select()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else
            MessageBox.Show("El campo caseta no puede ir vacío", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Same role as updatetipo and idupdatetipo, but for the alarm editor.
    ''' </summary>
    Private updatealarma As Integer = 0
    Private idupdatealarma As Integer = 0
    Private Sub dgvalarma_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvalarma.CellClick
        Try
            Dim row As DataGridViewRow
            row = dgvalarma.Rows(e.RowIndex)

            Dim columaccion As Integer = e.ColumnIndex
            If (columaccion = 4) Then
                idupdatealarma = row.Cells(0).Value
                txtalarma.Text = row.Cells(3).Value

                Dim tipoid As Integer = row.Cells(1).Value
                Dim tipoalarma As String = row.Cells(2).Value

                Dim dataitems As Dictionary(Of String, String) = New Dictionary(Of String, String)
                ' The row's own type is added first, so after rebinding it sits at index 0 and
                ' SelectedIndex = 0 selects it.
                dataitems.Add(tipoid, tipoalarma)

                Dim a As Integer = 0

                ' Selects each item in turn to read its SelectedValue and Text. The row's type is
                ' skipped, since the dictionary already has it, and the rest are appended in
                ' order. With combo types 1, 2, 3 and a row of type 2, the dictionary becomes 2,
                ' 1, 3.
                For i As Integer = 0 To cmbtipo.Items.Count - 1
                    cmbtipo.SelectedIndex = i
                    If (cmbtipo.SelectedValue = tipoid) Then
                        a = i
                    Else
                        dataitems.Add(cmbtipo.SelectedValue, cmbtipo.Text)
                    End If
                Next

                ' A BindingSource over the dictionary exposes KeyValuePair items, so Key and Value
                ' serve as the member names.
                cmbtipo.DataSource = New BindingSource(dataitems, Nothing)
                cmbtipo.DisplayMember = "Value"
                cmbtipo.ValueMember = "Key"
                cmbtipo.SelectedIndex = 0

                updatealarma = 1
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnsavealarma_Click(sender As Object, e As EventArgs) Handles btnsavealarma.Click
        ' SelectedValue is converted to Integer, and a type of 0 blocks the save.
        Dim tipo As Integer = cmbtipo.SelectedValue
        Dim detallealarma As String = txtalarma.Text
        Dim queryalarma As String = ""

        If (
               tipo <> 0
           ) Then
            If (
                    detallealarma <> ""
           ) Then
                Try
                    If (updatealarma = 1) Then
                        ' Arguments are sent in the order type, quote-escaped description, alarm
                        ' id. The add call sends only the first two.
                        queryalarma = "stp_update_detalle_alarma " & tipo.ToString() & ", '" & detallealarma.Replace("'", "''") & "', " & idupdatealarma.ToString()
                    Else
                        queryalarma = "stp_add_detalle_alarma " & tipo.ToString() & ", '" & detallealarma.Replace("'", "''") & "'"
                    End If

                    Dim dtsAdmin As DataSet = conexion.ObtenerFuenteDeDatos(queryalarma)
                    ' As in the type save, the first row's affected_rows column becomes the
                    ' message shown.
                    Dim mensaje As String = dtsAdmin.Tables(0).Rows(0)("affected_rows")

                    MessageBox.Show(mensaje, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ListAlarmas("")
                    ' Resets the combo to its first item and clears the editor, so the next save
                    ' is an add.
                    cmbtipo.SelectedIndex = 0
                    txtalarma.Text = ""
                    txtalarma.Select()
                    updatealarma = 0
                    idupdatealarma = 0
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Else
                MessageBox.Show("El campo nombre no puede ir vacío", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            MessageBox.Show("El campo tipo no puede ir vacío", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
End Class
End Namespace
