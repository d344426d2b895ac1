' Manages links between casetas and tramos: a grid lists the existing links with a search filter,
' and two combo boxes plus an active checkbox create or edit a link through stored procedures. The
' update and id fields carry edit state from a grid click to the save button. Clicking the edit
' cell fills the combos and sets update to 1, so save runs the update procedure with id; otherwise
' save runs the add procedure. The tramo combo depends on the caseta combo, so casetas are loaded
' first and each caseta change reloads the tramo list.
Imports Negocio

Namespace Administracion
Public Class FormCasetaTramo
    Private conexion As New ConexionDatos(True, 0)
    ''' <summary>
    ''' 0 means save inserts a new link, and 1 means save updates the link whose Id is in id. The
    ''' edit cell sets it; save, cancel and edit failures reset it.
    ''' </summary>
    Dim update As Integer = 0
    ''' <summary>
    ''' Id of the grid row last opened for editing. Save reads it only when update is 1, and it is
    ''' not cleared afterwards.
    ''' </summary>
    Dim id As Integer = 0

    Private Sub ListCasetasTramos(text As String)
        Try
            ' Single quotes in the filter are doubled so the text stays inside one quoted
            ' argument; for example, O'Brien becomes 'O''Brien'. An empty filter passes ''.
            Dim query As String = "EXECUTE " + IIf(text = "", "stp_list_tramo_caseta ''", "stp_list_tramo_caseta '" & Replace(text, "'", "''") & "'")
            Dim datos As DataSet = conexion.ObtenerFuenteDeDatos(query)

            ' The grid is emptied first so that grid row i is the row added in iteration i, which
            ' the cell writes below rely on.
            If dgvtramocaseta.Rows.Count > 0 Then
                dgvtramocaseta.Rows.Clear()
            End If

            For i = 0 To datos.Tables(0).Rows.Count - 1
                Dim numero_registro As String = datos.Tables(0).Rows(i).Item("Id").ToString()
                Dim casetaId As String = datos.Tables(0).Rows(i).Item("CasetaId").ToString()
                Dim tramoId As String = datos.Tables(0).Rows(i).Item("TramoId").ToString()
                Dim caseta As String = datos.Tables(0).Rows(i).Item("Caseta")
                Dim tramo As String = datos.Tables(0).Rows(i).Item("Tramo")

                dgvtramocaseta.Rows.Add(numero_registro, casetaId, tramoId, caseta, tramo)

                Dim estado As Integer = datos.Tables(0).Rows(i).Item("Estado")
                ' Column 5 shows Estado as a checkbox, where 0 is unchecked and any other value is
                ' checked. Column 6 holds the edit label that the click handler reacts to.
                dgvtramocaseta.Rows(i).Cells(5).Value = IIf(estado = 0, False, True)
                dgvtramocaseta.Rows(i).Cells(6).Value = "Editar"
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ListTramosNotInCaseta()
        Try
            ' Reads the caseta chosen in cmbcaseta, so cmbcaseta must already be bound. Any
            ' failure, such as a value that does not parse as an integer, is caught without a
            ' message and leaves cmbtramo as it was.
            Dim caseta As Integer = Integer.Parse(cmbcaseta.SelectedValue)

            Dim query As String
            query = "EXECUTE stp_list_tramos_not_in_caseta " & caseta.ToString()

            Dim datos As DataSet = conexion.ObtenerFuenteDeDatos(query)

            cmbtramo.DataSource = datos.Tables(0)
            cmbtramo.ValueMember = "Id"
            cmbtramo.DisplayMember = "Nombre"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListCasetas()
        Dim query As String
        query = "EXECUTE stp_list_casetas '', 0"

        Dim datos As DataSet = conexion.ObtenerFuenteDeDatos(query)

        ' Binding cmbcaseta can raise its SelectedIndexChanged, which reloads the tramo list.
        cmbcaseta.DataSource = datos.Tables(0)
        cmbcaseta.ValueMember = "Id"
        cmbcaseta.DisplayMember = "Nombre"
    End Sub

    ''' <summary>
    ''' Each key release reruns the grid search with the current text.
    ''' </summary>
    Private Sub txtbuscar_KeyUp(sender As Object, e As EventArgs) Handles txtbuscar.KeyUp
        Dim text As String = txtbuscar.Text

        If String.IsNullOrEmpty(text) Then
            ListCasetasTramos("")
        Else
            ListCasetasTramos(text)
        End If
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        Dim caseta As Integer
        Dim tramo As Integer
        Dim estado As Integer
        Dim query As String = ""

        ' An empty or zero selection gives 0, which the checks below reject with a warning instead
        ' of calling a procedure.
        caseta = IIf(cmbcaseta.SelectedValue <> 0, cmbcaseta.SelectedValue, 0)
        tramo = IIf(cmbtramo.SelectedValue <> 0, cmbtramo.SelectedValue, 0)
        estado = IIf(chkactive.Checked, 1, 0)

        If caseta <> 0 Then
            If tramo <> 0 Then
                Try
                    If update = 1 Then
                        ' Update mode passes id as a fourth argument, while add mode passes only
                        ' caseta, tramo and estado.
                        query = "EXECUTE stp_update_tramo_caseta " & caseta.ToString() & ", " & tramo.ToString() & ", " & estado.ToString() & ", " & id.ToString
                    Else
                        query = "EXECUTE stp_add_tramo_caseta " & caseta.ToString() & ", " & tramo.ToString() & ", " & estado.ToString()
                    End If

                    Dim datos As DataSet = conexion.ObtenerFuenteDeDatos(query)
                    ' The procedure's first result row must carry affected_rows, and its value is
                    ' shown as is.
                    Dim affected As String = datos.Tables(0).Rows(0).Item("affected_rows")

                    MessageBox.Show(affected, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' Casetas are reloaded before tramos because the tramo list is filtered by the
                    ' selected caseta. The grid is then reloaded to show the saved change.
                    ListCasetas()
                    ListTramosNotInCaseta()
                    ListCasetasTramos("")

                    chkactive.Checked = False
                    ' Returns the form to add mode after each successful save.
                    update = 0
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Else
                MessageBox.Show("El campo tramo no puede ir vacío", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            MessageBox.Show("El campo caseta no puede ir vacío", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub FormCasetaTramo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Same order as after a save: cmbcaseta must be bound before ListTramosNotInCaseta reads
        ' its value.
        ListCasetas()
        ListTramosNotInCaseta()
        ListCasetasTramos("")
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        ListCasetas()
        ListTramosNotInCaseta()

        chkactive.Checked = False
        ' Index 0 is set only when the list has items.
        If cmbcaseta.Items.Count > 0 Then cmbcaseta.SelectedIndex = 0
        If cmbtramo.Items.Count > 0 Then cmbtramo.SelectedIndex = 0
        ' Cancel drops any pending edit so the next save inserts.
        update = 0
    End Sub

    Private Sub cmbcaseta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcaseta.SelectedIndexChanged
        ListTramosNotInCaseta()
    End Sub

    Private Sub dgvtramocaseta_CellMouseClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvtramocaseta.CellClick
        Try
            ' A header click gives RowIndex -1, which throws here and is caught by the outer
            ' handler.
            Dim row As DataGridViewRow = dgvtramocaseta.Rows(e.RowIndex)

            Select Case e.ColumnIndex
                ' Change state.
                Case 5
                    Try
                        ' Flips the stored state: a checked cell writes 0 and an unchecked one
                        ' writes 1. The grid is reloaded afterwards so the box shows the stored
                        ' value.
                        Dim estado As String = IIf(row.Cells(5).Value = True, 0, 1)
                        Dim nQuery As String

                        ' Cell 0 holds the Id from the list procedure and is matched against
                        ' Consecutivo.
                        nQuery = "UPDATE CasetaTramo SET Activo = " & estado & " WHERE Consecutivo = " + row.Cells(0).Value

                        Dim datos As DataSet = conexion.ObtenerFuenteDeDatos(nQuery)
                        ListCasetasTramos("")
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                    ' Update information.
                Case 6
                    Try
                        chkactive.Checked = row.Cells(5).Value
                        id = row.Cells(0).Value
                        Dim caseta_id As String = row.Cells(1).Value
                        Dim caseta As String = row.Cells(3).Value

                        ' First caseta table.
                        ListTramosNotInCaseta()
                        ListCasetas()

                        ' The dictionary starts with the row's caseta and then gets every other
                        ' combo entry, so after rebinding, index 0 is the row's caseta. For
                        ' example, combo ids 3, 5, 7 with row caseta 5 give 5, 3, 7. A duplicate
                        ' key makes Add throw, which shows the error and keeps add mode.
                        Dim relations_casetas As New Dictionary(Of String, String)
                        relations_casetas.Add(caseta_id, caseta)
                        Dim index_caseta As Integer = 0

                        For i = 0 To cmbcaseta.Items.Count - 1
                            ' The loop selects each index to read that item's value and text. Each
                            ' change also reloads the tramo combo.
                            cmbcaseta.SelectedIndex = i
                            If cmbcaseta.SelectedValue = caseta_id Then
                                index_caseta = i
                            Else
                                relations_casetas.Add(cmbcaseta.SelectedValue, cmbcaseta.Text)
                            End If
                        Next

                        cmbcaseta.DataSource = New BindingSource(relations_casetas, Nothing)
                        cmbcaseta.DisplayMember = "Value"
                        cmbcaseta.ValueMember = "Key"
                        cmbcaseta.SelectedIndex = 0
                        ' Tramos are reloaded for the row's caseta now that it is selected, before
                        ' the tramo dictionary is built from that list.
                        ListTramosNotInCaseta()

                        ' Then tramo table.
                        Dim tramo_id As String = row.Cells(2).Value
                        Dim tramo As String = row.Cells(4).Value

                        Dim relations_tramos As New Dictionary(Of String, String)
                        ' The row's tramo is taken from the grid cell, so it comes first even if
                        ' the reloaded list does not contain it.
                        relations_tramos.Add(tramo_id, tramo)
                        Dim index_tramo As Integer = 0

                        For i = 0 To cmbtramo.Items.Count - 1
                            cmbtramo.SelectedIndex = i
                            If cmbtramo.SelectedValue = tramo_id Then
                                index_tramo = i
                            Else
                                relations_tramos.Add(cmbtramo.SelectedValue, cmbtramo.Text)
                            End If
                        Next

                        cmbtramo.DataSource = New BindingSource(relations_tramos, Nothing)
                        cmbtramo.DisplayMember = "Value"
                        cmbtramo.ValueMember = "Key"
                        cmbtramo.SelectedIndex = 0

                        ' Save will now update the link with this id.
                        update = 1
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        update = 0
                    End Try
            End Select
        Catch ex As Exception
            ' Failures outside the inner handlers, such as header clicks, are only written to the
            ' console.
            Console.WriteLine(ex.Message)
        End Try
    End Sub
End Class
End Namespace
