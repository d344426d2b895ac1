' A Windows form that manages the pairings of an operation mode with a payment type for one
' caseta, each with an active flag. On load it reads an active CasetaID into _casetaID, which
' every later query uses, then fills the grid and the mode combo. Picking a mode fills the payment
' combo with payments not yet linked to that mode. The grid's check column flips a row's active
' state straight in the table, and its Editar column loads the row into the combos and sets
' update, so that the save button runs an update instead of an insert.
Imports Negocio
Namespace Administracion
Public Class FormDetalleOperacion
    Dim conexion As New ConexionDatos(True, 0)

    ''' <summary>
    ''' Holds 1 while a row loaded through the Editar column is being edited and 0 otherwise;
    ''' btnsave reads it to choose between the update and add procedures.
    ''' </summary>
    Dim update As Integer = 0
    ''' <summary>
    ''' Holds the Id of the row being edited, taken from grid column 0, and is passed as the last
    ''' argument of the update procedure.
    ''' </summary>
    Dim id As Integer = 0
    Dim _casetaID As Integer = 0
    ''' <summary>
    ''' Set while the edit code steps cmbmodo through each of its items, so that
    ''' cmbmodo_SelectedIndexChanged does not query payments once for every step.
    ''' </summary>
    Dim cargandoModo As Boolean = False
    Private Sub ListOperacion(text As String, casetaIDD As Integer)
        Try
            Dim query As String = ""
            If text = "" Then
                query = "EXECUTE stp_list_detalle_operacion ''," & casetaIDD
            Else
                query = "EXECUTE stp_list_detalle_operacion '" & text.Replace("'", "''") & "'," & casetaIDD
            End If
            Dim ds As DataSet
            ds = conexion.ObtenerFuenteDeDatos(query)
            ' The grid is cleared before the null check, so a failed query leaves it empty rather
            ' than showing the old rows.
            If dgvoperacion.Rows.Count > 0 Then
                dgvoperacion.Rows.Clear()
            End If
            If ds Is Nothing Then
                Exit Sub
            End If
            ' With an empty table, len is -1 and the loop does not run.
            Dim len As Integer = ds.Tables(0).Rows.Count - 1
            For i As Integer = 0 To len
                Dim Id_ As String = ds.Tables(0).Rows(i)("Id").ToString()
                Dim TipoId_ As String = ds.Tables(0).Rows(i)("TipoId").ToString()
                Dim OperacionId_ As String = ds.Tables(0).Rows(i)("OperacionId").ToString()
                ' Tipo, Operacion and Estado are read so that a DBNull gives empty text or 0
                ' instead of stopping the fill.
                Dim Tipo_ As String = ds.Tables(0).Rows(i)("Tipo").ToString()
                Dim Operacion As String = ds.Tables(0).Rows(i)("Operacion").ToString()
                dgvoperacion.Rows.Add({Id_, TipoId_, OperacionId_, Tipo_, Operacion})

                Dim estado As Integer = If(IsDBNull(ds.Tables(0).Rows(i)("Estado")), 0, CInt(ds.Tables(0).Rows(i)("Estado")))
                ' Rows(i) matches the row just added because the grid was cleared first. A null or
                ' 0 Estado shows as unchecked, and any other value shows as checked.
                dgvoperacion.Rows(i).Cells(5).Value = IIf(estado = 0, False, True)
                dgvoperacion.Rows(i).Cells(6).Value = "Editar"
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        ' Both combos must hold a real selection. A value of 0 or "0" is treated as nothing chosen
        ' and stops the save below.
        Dim modo As Integer = IIf(cmbmodo.SelectedValue <> 0, cmbmodo.SelectedValue, 0)
        Dim tipo As String = IIf(cmbtipo.SelectedValue <> "0", cmbtipo.SelectedValue, "0")
        Dim activo As Integer = IIf(chkactive.Checked = True, 1, 0)
        Dim query As String = ""

        If modo = 0 Then
            MessageBox.Show("El campo modo de operación no puede ir vacío", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If tipo = "0" Then
            MessageBox.Show("El campo tipo pago no puede ir vacío", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Try
            If update = 1 Then
                ' The two procedures take their arguments in different orders. Update takes
                ' caseta, tipo, modo, activo, id, while add takes modo, tipo, activo, caseta.
                query = "EXECUTE stp_update_detalle_operacion " & _casetaID & ",'" & tipo.Replace("'", "''") & "', " & modo.ToString() & ", " & activo.ToString() & ", " & id.ToString()
            Else
                query = "EXECUTE stp_add_detalle_operacion '" & modo.ToString() & "','" & tipo.Replace("'", "''") & "', " & activo.ToString() & "," & _casetaID
            End If

            Dim ds As DataSet
            ds = conexion.ObtenerFuenteDeDatos(query)
            ' The procedure is expected to return a first row with an affected_rows column, and
            ' that value is shown to the user as given.
            Dim affectedRows As String = ds.Tables(0).Rows(0)("affected_rows")
            MessageBox.Show(affectedRows, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The reset runs after the Try whether or not the save worked. Changing cmbmodo's index
        ' here can raise its SelectedIndexChanged handler, which reloads cmbtipo.
        cmbmodo.SelectedIndex = 0
        cmbtipo.SelectedIndex = 0
        chkactive.Checked = False
        ListOperacion("", _casetaID)
        ' Rebinding from the database restores the full mode list, replacing the reordered
        ' dictionary the edit path may have bound.
        ListModoOperacion()
        update = 0
    End Sub

    Private Sub ListModoOperacion()
        'Listado de modos de operación
        Dim query As String = "EXECUTE stp_list_modo_operacion '', 0"
        Dim ds As DataSet
        ds = conexion.ObtenerFuenteDeDatos(query)
        ' Binding a new DataSource can raise SelectedIndexChanged before ValueMember is set.
        ' ListPagosNotInOperacion catches any resulting failure and just empties cmbtipo.
        cmbmodo.DataSource = ds.Tables(0)
        cmbmodo.ValueMember = "Id"
        cmbmodo.DisplayMember = "Nombre"
    End Sub
    Private Sub ListPagosNotInOperacion()
        Try
            ' Any failure here, including a SelectedValue that does not parse as an integer, is
            ' swallowed and cmbtipo is left empty.
            Dim selectedModo As String = Integer.Parse(cmbmodo.SelectedValue)

            ' Listas los pagos que no estan en modo de operacion
            Dim query As String = "EXECUTE stp_list_pago_not_in_operacion '" & selectedModo & "'," & _casetaID
            Dim ds As DataSet
            ds = conexion.ObtenerFuenteDeDatos(query)
            cmbtipo.DataSource = ds.Tables(0)
            cmbtipo.ValueMember = "Id"
            cmbtipo.DisplayMember = "Nombre"
        Catch ex As Exception
            cmbtipo.DataSource = Nothing
        End Try
    End Sub

    Private Sub ObtenerCaseta()
        Try
            Dim casetaIDParametro As Integer = 0
            Dim query As String = "select Top 1 CasetaID from Caseta where EsActivo=1"
            Dim ds As New DataSet
            ds = conexion.ObtenerFuenteDeDatos(query)

            ' If no caseta is found, _casetaID stays 0 and the later listings on load run with 0.
            If Not conexion.EsFuenteDatosValido(ds) Then
                MessageBox.Show("CasetaID vació.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            _casetaID = ds.Tables(0).Rows(0)("CasetaID")

            lblCasetaID.Text = "CasetaID:" & _casetaID
        Catch ex As Exception
            MessageBox.Show("Error consulta caseta. Causa:" & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtbuscar_KeyUp(sender As Object, e As EventArgs) Handles txtbuscar.KeyUp
        Dim text As String = txtbuscar.Text()
        ' Every key release runs a new search against the database.
        If String.IsNullOrEmpty(Me.Text) Then
            ListOperacion("", _casetaID)
        Else
            ListOperacion(text, _casetaID)
        End If
    End Sub

    ''' <summary>
    ''' ObtenerCaseta must come first because both listings depend on _casetaID.
    ''' </summary>
    Private Sub FormDetalleOperacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ObtenerCaseta()
        ListOperacion("", _casetaID)
        ListModoOperacion()
    End Sub

    Private Sub cmbmodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmodo.SelectedIndexChanged
        If cargandoModo Then Exit Sub
        ListPagosNotInOperacion()
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        ' Rebinding also undoes the single-mode-first list the edit path put into cmbmodo.
        ListModoOperacion()
        chkactive.Checked = False
        update = 0
        id = 0
    End Sub

    ''' <summary>
    ''' A click on the header row gives RowIndex -1. Rows(-1) then throws, and the outer Catch only
    ''' writes the error to the console.
    ''' </summary>
    Private Sub dgvoperacion_CellMouseClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvoperacion.CellClick

        Try
            Dim fila As DataGridViewRow
            fila = dgvoperacion.Rows(e.RowIndex)
            Dim Index As Integer = e.ColumnIndex
            Select Case Index
                Case 5
                    Try
                        ' The value written is the opposite of what the cell holds when clicked. A
                        ' checked cell writes 0, and an unchecked one writes 1. The grid is then
                        ' reloaded from the database.
                        Dim status As String = IIf(fila.Cells(5).Value = True, 0, 1)
                        Dim query As String = "UPDATE ModoOperacionDetalle SET Activo = " & status & " WHERE Consecutivo = " + fila.Cells(0).Value
                        Dim ds As DataSet
                        ds = conexion.ObtenerFuenteDeDatos(query)

                        ListOperacion("", _casetaID)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Case 6
                    Try
                        chkactive.Checked = fila.Cells(5).Value
                        id = fila.Cells(0).Value
                        Dim modoId As String = fila.Cells(2).Value
                        Dim modoName As String = fila.Cells(4).Value
                        ' Builds a mode list with the row's mode first, followed by every other
                        ' mode collected by selecting each index in turn. For example, modes {1:A,
                        ' 2:B, 3:C} with a row mode of 2 give {2:B, 1:A, 3:C}, so SelectedIndex 0
                        ' below picks the row's mode.
                        Dim modoColl As New Dictionary(Of String, String)
                        modoColl.Add(modoId, modoName)
                        Dim modoIndx As Integer = 0
                        cargandoModo = True
                        For i As Integer = 0 To cmbmodo.Items.Count - 1
                            cmbmodo.SelectedIndex = i
                            If cmbmodo.SelectedValue = modoId Then
                                modoIndx = i
                            Else
                                modoColl.Add(cmbmodo.SelectedValue, cmbmodo.Text)
                            End If
                        Next
                        ' Binding the dictionary through a BindingSource exposes its Key and Value
                        ' properties as the ValueMember and DisplayMember.
                        cmbmodo.DataSource = New BindingSource(modoColl, Nothing)
                        cmbmodo.DisplayMember = "Value"
                        cmbmodo.ValueMember = "Key"
                        cmbmodo.SelectedIndex = 0
                        cargandoModo = False
                        ' The guard has been cleared, so this single explicit call loads the
                        ' payments for the row's mode.
                        ListPagosNotInOperacion()

                        Dim pagoId As String = fila.Cells(1).Value
                        Dim pagoName As String = fila.Cells(3).Value
                        ' pagoColl starts with the row's own payment, so it is present and first
                        ' even if the list just fetched does not contain it.
                        Dim pagoColl As New Dictionary(Of String, String)
                        pagoColl.Add(pagoId, pagoName)
                        Dim pagoIndx As Integer = 0
                        For i As Integer = 0 To cmbtipo.Items.Count - 1
                            cmbtipo.SelectedIndex = i
                            If cmbtipo.SelectedValue.ToString() = pagoId Then
                                pagoIndx = i
                            Else
                                pagoColl.Add(cmbtipo.SelectedValue, cmbtipo.Text)
                            End If
                        Next
                        cmbtipo.DataSource = New BindingSource(pagoColl, Nothing)
                        cmbtipo.DisplayMember = "Value"
                        cmbtipo.ValueMember = "Key"
                        cmbtipo.SelectedIndex = 0
                        ' From here on, btnsave sends an update for the row whose Id is in id.
                        update = 1
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' The guard is cleared here too, so that later mode changes load payments
                        ' again after a failed edit.
                        cargandoModo = False
                        update = 0
                    End Try
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try

    End Sub

End Class
End Namespace
