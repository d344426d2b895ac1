' Links the payment types of the active booth to the vehicle types they apply to. On load it reads
' one active CasetaID, fills both lists with "ID-Name" strings and preselects the first payment
' type whose text starts with "NOR". Selecting a type loads its DetalleTipoPago rows into the grid
' and checks the matching vehicles. Saving replaces those rows with one per checked vehicle and
' then reloads. Every query reuses _consulta and _fuenteDatos, so each result must be consumed
' before the next query replaces it.
Imports Negocio
Namespace Administracion
Public Class frmDetalleTipoPago
    Dim _excepcion As Exception = Nothing
    Dim _mensaje As String = String.Empty
    Dim _edicion As Boolean
    ''' <summary>
    ''' Single data-access object used for every read, delete and insert in the form.
    ''' </summary>
    Dim _datos As ConexionDatos = New Negocio.ConexionDatos(True, 0)
    ''' <summary>
    ''' Shared result holder that each query replaces, which is why CargarTipoPago and
    ''' CargarVehiculos must run right after their own query.
    ''' </summary>
    Dim _fuenteDatos As DataSet = New DataSet
    Dim _dataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter
    Dim _consulta As String = ""
    ''' <summary>
    ''' Stays 0 when no active booth is found or the lookup throws, and later queries then filter by
    ''' CasetaID=0.
    ''' </summary>
    Dim _casetaID As Integer = 0
    Private Sub frmDetalleTipoPago_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must run before Inicializar because the payment-type query embeds _casetaID.
        ObtenerCaseta()
        Inicializar()
    End Sub

    Private Sub ObtenerCaseta()
        Try
            Dim casetaID As Integer = 0
            ' Top 1 takes a single active booth row; the form works with only that one.
            Dim consulta As String = "select Top 1 CasetaID from Caseta where EsActivo=1"
            Dim fuenteDatos As DataSet = New DataSet
            fuenteDatos = _datos.ObtenerFuenteDeDatos(consulta)
            If Not _datos.EsFuenteDatosValido(fuenteDatos) Then
                MessageBox.Show("CasetaID vació.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            ' Reads CasetaID from the first row of the first table, which the validity check above
            ' is relied on to guarantee.
            _casetaID = CType(fuenteDatos.Tables.Item(0).Rows.Item(0).Item("CasetaID"), Integer)
            lblCasetaID.Text = "CasetaID:" & _casetaID
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub Inicializar()
        Try
            ' Lists only active types with EsMarcacion=1 for this booth; "order by 1" sorts by
            ' TipoPagoID.
            _consulta = "select TipoPagoID,Tipo from TipoPago where CasetaID=" & _casetaID & " And Activo='Activo' And EsMarcacion=1 order by 1 asc"
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
            CargarTipoPago()
            _fuenteDatos.Clear()
            _consulta = "select VehiculoID,Vehiculo from Vehiculo where Activo=1 order by 1"
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
            CargarVehiculos()

            If lstTipoPago.Items.Count <= 0 Then
                Return
            End If
            ' SetSelected below raises SelectedIndexChanged, so a found item also loads its detail
            ' and vehicle checks.
            Dim index As Integer = lstTipoPago.FindString("NOR")
            If index < 0 Then
                Return
            End If
            lstTipoPago.SetSelected(index, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub CargarTipoPago()
        Try
            lstTipoPago.Items.Clear()
            For i As Integer = 0 To _fuenteDatos.Tables.Item(0).Rows.Count - 1
                ' Builds items as "ID-Name", for example "3-Auto", and later code recovers the ID
                ' as the text before the first "-", giving "3".
                lstTipoPago.Items.Add(_fuenteDatos.Tables.Item(0).Rows.Item(i).Item(0).ToString.Trim.TrimEnd.TrimStart & "-" & _fuenteDatos.Tables.Item(0).Rows.Item(i).Item(1).ToString.Trim.TrimEnd.TrimStart)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub CargarVehiculos()
        Try
            lstVihiculo.Items.Clear()
            For i As Integer = 0 To _fuenteDatos.Tables.Item(0).Rows.Count - 1
                lstVihiculo.Items.Add(_fuenteDatos.Tables.Item(0).Rows.Item(i).Item(0).ToString.Trim.TrimEnd.TrimStart & "-" & _fuenteDatos.Tables.Item(0).Rows.Item(i).Item(1).ToString.Trim.TrimEnd.TrimStart)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub CargarDetallePago(pagoID As String)
        Try
            'Cambio de estado de lstVehiculo
            For i As Integer = 0 To lstVihiculo.Items.Count - 1
                ' Clears all checks first so vehicles checked for the previously selected type do
                ' not carry over.
                lstVihiculo.SetItemChecked(i, False)
            Next
            ' ROW_NUMBER adds a display counter Num ordered by VehiculoID, and the apostrophe
            ' doubling keeps a quote in the ID from ending the literal.
            _consulta = "SELECT ROW_NUMBER() OVER(ORDER BY VehiculoID ASC) AS Num,TipoPagoID, VehiculoID " &
                                "FROM DetalleTipoPago " &
                                "WHERE CasetaID=" & _casetaID & " And TipoPagoID='" & pagoID.Replace("'", "''") & "'"
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
            dgvLista.DataSource = _fuenteDatos.Tables.Item(0)
            Dim dwAux As DataView = New DataView
            dwAux.Table = _fuenteDatos.Tables.Item(0)
            ' DataView.Find searches the sort key, so sorting by VehiculoID is required before the
            ' lookup.
            dwAux.Sort = "VehiculoID"
            Dim indexAux As Integer = 0
            For i As Integer = 0 To lstVihiculo.Items.Count - 1
                indexAux = -1
                ' For item "7-Camion" this looks up "7"; Find returns a row index or -1 when no
                ' detail row has that VehiculoID, and only a match checks the item.
                indexAux = dwAux.Find(lstVihiculo.Items(i).ToString.Trim.TrimEnd.TrimStart.Substring(0, lstVihiculo.Items(i).ToString.Trim.TrimEnd.TrimStart.IndexOf("-")))
                If indexAux >= 0 Then
                    lstVihiculo.SetItemChecked(i, True)
                End If
            Next
            GenerarFormatoGrid(dgvLista)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The parameter hides the field of the same name; only row colours and fonts are set, and any
    ''' exception is ignored.
    ''' </summary>
    Private Sub GenerarFormatoGrid(dgvLista As System.Windows.Forms.DataGridView)
        Try
            With dgvLista
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.SkyBlue
                .AlternatingRowsDefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12)
                .DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12)
            End With
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub lstTipoPago_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstTipoPago.SelectedIndexChanged
        If lstTipoPago Is Nothing Then Return
        ' Passes the ID part of the selected "ID-Name" item to CargarDetallePago.
        CargarDetallePago(lstTipoPago.SelectedItem.ToString.Substring(0, lstTipoPago.SelectedItem.ToString.IndexOf("-")))
    End Sub
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Guardar()
    End Sub
    Public Sub MostrarDetalle()
        ' Public refresh entry point that needs a selected item, since it reads SelectedItem
        ' directly.
        CargarDetallePago(lstTipoPago.SelectedItem.ToString.Substring(0, lstTipoPago.SelectedItem.ToString.IndexOf("-"))) '"Aaa-cccc"
    End Sub
    Public Sub Guardar()
        ' Consultamos si existe el pago
        ' Lo guardamos.
        Dim pagoID As String = lstTipoPago.SelectedItem
        ' SelectedItem is Nothing when no type is selected, which ends here with a status message.
        If String.IsNullOrEmpty(pagoID) Then
            _mensaje = "Debe seleccionar un tipo de pago."
            txtEstatus.Text = _mensaje
            Exit Sub
        End If
        pagoID = pagoID.Substring(0, pagoID.IndexOf("-")) ' Traemos el ID del item.
        _mensaje = String.Empty
        Dim item As Object
        ' The loop only tests whether at least one vehicle is checked, using _mensaje as the flag.
        For Each item In lstVihiculo.CheckedItems
            _mensaje = "Existe"
        Next
        If String.IsNullOrEmpty(_mensaje) Then
            _mensaje = "Debe seleccionar un vehiculo."
            txtEstatus.Text = _mensaje
            Exit Sub
        End If

        Try
            _fuenteDatos.Clear()
            ' Existence check; when rows are present, all details for this payment type are
            ' deleted before re-inserting.
            _consulta = "select top 1 * from DetalleTipoPago where CasetaID=" & _casetaID & " And TipoPagoID='" & pagoID.Replace("'", "''") & "'"
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
            _excepcion = Nothing
            If _fuenteDatos.Tables.Item(0).Rows.Count > 0 Then
                'Primero lo borramos
                _excepcion = _datos.EliminarDatosPagoDetalle(pagoID)
            End If
            For Each item In lstVihiculo.CheckedItems
                Dim errorGuardar As Exception = _datos.GuardarDatosPagoDetalle(_casetaID, pagoID, item.ToString.Substring(0, item.ToString.IndexOf("-")))
                ' Keeps only the first error, so a delete failure wins over insert failures, and
                ' inserts still continue after any failure.
                If _excepcion Is Nothing Then _excepcion = errorGuardar
            Next
            Dim colorMensaje As Color
            If _excepcion Is Nothing Then
                _mensaje = "Proceso con éxito."
                colorMensaje = Color.DarkGreen
                ' On success, reloads the detail so the grid and checks reflect what was stored.
                _edicion = False
                MostrarDetalle()
            Else
                _mensaje = _excepcion.Message
                colorMensaje = Color.Coral
            End If
            txtEstatus.Text = _mensaje
            txtEstatus.ForeColor = colorMensaje
        Catch ex As Exception
            txtEstatus.Text = ex.Message
        End Try
    End Sub
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Checks or clears every vehicle to match the state of CheckBox1.
        If CheckBox1.Checked Then
            For i As Integer = 0 To lstVihiculo.Items.Count - 1
                lstVihiculo.SetItemChecked(i, True)
            Next
        Else
            For i As Integer = 0 To lstVihiculo.Items.Count - 1
                lstVihiculo.SetItemChecked(i, False)
            Next
        End If
    End Sub
End Class
End Namespace
