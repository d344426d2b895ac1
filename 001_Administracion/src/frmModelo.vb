' Maintains the Tickets records for the first active CasetaID, as a read-only grid and a set of
' edit boxes. On load it reads that CasetaID, lists its Tickets rows and fills the TipoPago combo,
' leaving the boxes disabled. Clicking a grid row copies the row into the boxes for editing, while
' Nuevo clears them for a new record. Guardar hands the box values and the _edicion flag to
' ConexionDatos and reloads on success. The token buttons insert pipe-prefixed words at the caret
' of whichever template box the mouse last entered, and the preview dialog can write
' TitulacionAlterna back with a direct UPDATE.
Imports System.Data.SqlClient
Imports Negocio

Namespace Administracion
Public Class frmModelo
    Private _excepcion As Exception = Nothing
    Private _mensaje As String = String.Empty
    ''' <summary>
    ''' Passed to GuardarDatosModelo: True after a grid row is clicked, False after Nuevo, Cancelar
    ''' or a successful save.
    ''' </summary>
    Private _edicion As Boolean
    Private _datos As New ConexionDatos(True, 0)
    ''' <summary>
    ''' Shared by both loads in Inicializar: it holds the Tickets table first and the TipoPago list
    ''' afterwards, while the grid keeps a reference to the earlier Tickets table through dvLista.
    ''' </summary>
    Private _fuenteDatos As New DataSet
    Private _dataAdapter As New SqlDataAdapter
    Private _consulta As String = ""
    ''' <summary>
    ''' Target box for Escribir, set only by MouseEnter, so tokens go to the box the pointer last
    ''' passed over, not necessarily the one with focus.
    ''' </summary>
    Private _seleccion As String = String.Empty
    ''' <summary>
    ''' Set together with _seleccion but read only by the preview button.
    ''' </summary>
    Private _seleccionVista As String = String.Empty
    ''' <summary>
    ''' Stays 0 if no active Caseta row is found, and Inicializar then queries with CasetaID=0.
    ''' </summary>
    Private _casetaID As Integer = 0
    Private Sub frmModelo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must run before Inicializar, because every Tickets and TipoPago query concatenates
        ' _casetaID.
        ObtenerCaseta()
        Inicializar()
    End Sub
    ''' <summary>
    ''' Reads one active CasetaID into _casetaID and shows it in lblCasetaID; on an empty result or
    ''' an error it shows a message and leaves the previous value untouched.
    ''' </summary>
    Private Sub ObtenerCaseta()

        Try
            Dim terminar = 0
            Dim consulta As String = "select Top 1 CasetaID from Caseta where EsActivo=1"
            Dim existeCasetaID As DataSet = New DataSet
            existeCasetaID = _datos.ObtenerFuenteDeDatos(consulta)

            If Not _datos.EsFuenteDatosValido(existeCasetaID) Then
                MessageBox.Show("CasetaID vació.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' EsFuenteDatosValido has accepted the DataSet, so row 0 of table 0 is read directly.
            _casetaID = existeCasetaID.Tables(0).Rows(0).Item("CasetaID")
            lblCasetaID.Text = "CasetaID:" & _casetaID
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Binds the first table of _fuenteDatos to the grid through dvLista, with adding, editing and
    ''' deleting switched off, so changes go only through the edit boxes and Guardar.
    ''' </summary>
    Private Sub CargarGrid()

        Try
            dvLista.Table = _fuenteDatos.Tables.Item(0)
            dvLista.Table.TableName = "Lista"
            dvLista.AllowDelete = False
            dvLista.AllowEdit = False
            dvLista.AllowNew = False
            dvLista.Sort = "TipoPagoID"
            dgvLista.DataSource = dvLista
            ' Column widths depend on the grid having already generated its columns from the bound
            ' table.
            GenerarFormatoGrid(dgvLista)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The parameter shadows the form's own dgvLista field, and the code formats whichever grid is
    ''' passed in.
    ''' </summary>
    Private Sub GenerarFormatoGrid(dgvLista As DataGridView)
        ' necesario definir tamaños de columnas, anchos estaticos
        Try
            With dgvLista
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.SkyBlue

                .AlternatingRowsDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10)
                .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10)

                ' 5 is the narrowest width a column accepts; 0 throws and skips the rest of the formatting.
                .Columns(0).Width = 5 'ConsecutivoID
                ' Lookup by name requires the Tickets query to return columns named Ticket and
                ' Titulacion.
                .Columns("Ticket").Width = 400
                .Columns("Titulacion").Width = 400

            End With
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Splices texto into the target box at its caret by joining the text before SelectionStart,
    ''' the token and the remaining text. For example, "ABCD" with the caret at 2 and "|Folio"
    ''' becomes "AB|FolioCD". With no box entered yet it does nothing.
    ''' </summary>
    Private Sub Escribir(texto As Object)

        If String.IsNullOrEmpty(_seleccion) Then Exit Sub

        Select Case _seleccion
            Case "ticket"
                txtTicket.Text = Strings.Left(txtTicket.Text, txtTicket.SelectionStart) & texto & Strings.Right(txtTicket.Text, Len(txtTicket.Text) - txtTicket.SelectionStart)

            Case "titulacion"
                txtTitulacion.Text = Strings.Left(txtTitulacion.Text, txtTitulacion.SelectionStart) & texto & Strings.Right(txtTitulacion.Text, Len(txtTitulacion.Text) - txtTitulacion.SelectionStart)

        End Select

    End Sub
    ''' <summary>
    ''' Resets the form to its browse state: empty boxes, grid reloaded for _casetaID, combo
    ''' refilled and edit boxes disabled. It builds its own queries, so any _consulta set by a
    ''' caller is replaced.
    ''' </summary>
    Private Sub Inicializar()
        LimpiarCaja("")
        _consulta = "select * From Tickets where CasetaID=" & _casetaID & " order by 2 asc"
        _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
        CargarGrid()

        '-----------------------------
        'cargando combobox tipo pago
        '-----------------------------
        _consulta = "select TipoPagoID From TipoPago where CasetaID=" & _casetaID & " order by 1 asc"
        _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
        ' The combo is cleared only when TipoPago rows exist, so an empty result leaves the
        ' previous items in place.
        If _fuenteDatos.Tables.Count > 0 Then
            If _fuenteDatos.Tables(0).Rows.Count > 0 Then
                cboTipoPago.Items.Clear()
                'llenando combobox
                For Each row As DataRow In _fuenteDatos.Tables(0).Rows

                    cboTipoPago.Items.Add(row(0))
                Next
                'seleccionando el primer elemento 
                cboTipoPago.SelectedIndex = 0
            End If

        End If

        ' KeyPreview lets the form see key events before the focused control.
        Me.KeyPreview = True
        HabilitarCaja(False)

    End Sub
    ''' <summary>
    ''' Reads the current row by moving CurrentCell across its cells and copying each value into a
    ''' box. Cells 0 to 6 are taken by position, so it relies on the column order returned by
    ''' "select * From Tickets". CurrentCell is left on the SolicitarDatos cell afterwards.
    ''' </summary>
    Public Sub LlenarDesdeGrid()

        If dgvLista.CurrentCell Is Nothing Then Exit Sub
        Dim fila As Integer = dgvLista.CurrentCell.RowIndex

        If fila >= 0 Then

            dgvLista.CurrentCell = dgvLista.Rows(fila).Cells(0)
            txtConsecutivo.Text = dgvLista.CurrentCell.Value

            dgvLista.CurrentCell = dgvLista.Rows(fila).Cells(1)
            ' The combo selects the value only if it matches one of the loaded TipoPagoID items.
            cboTipoPago.SelectedItem = dgvLista.CurrentCell.Value

            dgvLista.CurrentCell = dgvLista.Rows(fila).Cells(2)
            chkFolio.Checked = dgvLista.CurrentCell.Value

            dgvLista.CurrentCell = dgvLista.Rows(fila).Cells(3)
            chkImprime.Checked = dgvLista.CurrentCell.Value
            dgvLista.CurrentCell = dgvLista.Rows(fila).Cells(4)
            chkBarrera.Checked = dgvLista.CurrentCell.Value

            dgvLista.CurrentCell = dgvLista.Rows(fila).Cells(5)
            ' DBNull is mapped to an empty string for the text boxes. The check boxes receive the
            ' cell value directly.
            txtTicket.Text = IIf(dgvLista.CurrentCell.Value Is DBNull.Value, String.Empty, dgvLista.CurrentCell.Value)

            dgvLista.CurrentCell = dgvLista.Rows(fila).Cells(6)
            txtTitulacion.Text = IIf(dgvLista.CurrentCell.Value Is DBNull.Value, String.Empty, dgvLista.CurrentCell.Value)

            dgvLista.CurrentCell = dgvLista.Rows(fila).Cells("TitulacionAlterna")
            txtTitulacionAlterna.Text = IIf(dgvLista.CurrentCell.Value Is DBNull.Value, String.Empty, dgvLista.CurrentCell.Value)

            dgvLista.CurrentCell = dgvLista.Rows(fila).Cells("SolicitarDatos")
            chkSolicitarDatos.Checked = dgvLista.CurrentCell.Value
        End If


    End Sub
    ''' <summary>
    ''' chkSolicitarDatos and txtTitulacionAlterna are reset here along with the other boxes.
    ''' </summary>
    Private Sub LimpiarCaja(limpiar As String)
        txtConsecutivo.Text = limpiar
        chkBarrera.Checked = False
        chkFolio.Checked = False
        chkImprime.Checked = False
        txtTicket.Text = limpiar
        txtTitulacion.Text = limpiar
        txtTitulacionAlterna.Text = limpiar
        chkSolicitarDatos.Checked = False
        txtEstatus.Text = ""
    End Sub
    ''' <summary>
    ''' Declared with a String parameter, so the Boolean arguments from callers are converted to a
    ''' string and back to Boolean for each Enabled property. txtTitulacionAlterna is not toggled
    ''' here.
    ''' </summary>
    Private Sub HabilitarCaja(habilitar As String)

        txtConsecutivo.Enabled = habilitar
        cboTipoPago.Enabled = habilitar
        chkBarrera.Enabled = habilitar
        chkFolio.Enabled = habilitar
        chkBarrera.Enabled = habilitar
        txtTicket.Enabled = habilitar
        txtTitulacion.Enabled = habilitar
        chkImprime.Enabled = habilitar
        chkSolicitarDatos.Enabled = habilitar

    End Sub
    ''' <summary>
    ''' GuardarDatosModelo returns Nothing on success or the Exception it met. TitulacionAlterna and
    ''' SolicitarDatos are not both handled here: only SolicitarDatos is passed, and
    ''' TitulacionAlterna is written only by the preview update.
    ''' </summary>
    Private Sub Guardar()

        Try
            _excepcion = _datos.GuardarDatosModelo(chkSolicitarDatos.Checked, _casetaID, txtConsecutivo.Text, cboTipoPago.Text, chkFolio.Checked, chkImprime.Checked, chkBarrera.Checked, _
                       txtTicket.Text, txtTitulacion.Text, _edicion)


            Dim mensajecolor As Color

            If _excepcion Is Nothing Then
                _mensaje = "Proceso con éxito."
                mensajecolor = Color.DarkGreen

                _consulta = "select * From Tickets where CasetaID=" & _casetaID & " order by 2 asc"


                ' Inicializar clears txtEstatus through LimpiarCaja, so the status message has to
                ' be written after this reload to stay visible.
                Inicializar()
                _edicion = False
            Else
                _mensaje = _excepcion.Message
                mensajecolor = Color.Coral
            End If

            txtEstatus.Text = _mensaje
            txtEstatus.ForeColor = mensajecolor


        Catch ex As Exception
            txtEstatus.Text = ex.Message
        End Try

    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub
    Private Sub RichTextTicket_MouseEnter(sender As Object, e As EventArgs) Handles txtTicket.MouseEnter
        _seleccion = "ticket" ' capturando el nombre del control
        _seleccionVista = "ticket"
    End Sub
    Private Sub RichTextTitulacion_MouseEnter(sender As Object, e As EventArgs) Handles txtTitulacion.MouseEnter
        _seleccion = "titulacion" ' capturando el nombre del control
        _seleccionVista = "titulacion"
    End Sub
#Region " Botones de Interfaz"

    ''' <summary>
    ''' Each token button passes a fixed pipe-prefixed word to Escribir, which inserts it into the
    ''' ticket or titulacion box.
    ''' </summary>
    Private Sub btnCasetaID_Click(sender As Object, e As EventArgs) Handles btnCasetaID.Click
        Escribir("|CasetaID")
    End Sub
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Guardar()
    End Sub
    ''' <summary>
    ''' Opens the clicked row for editing and locks txtConsecutivo so the key of the record being
    ''' edited cannot be changed.
    ''' </summary>
    Private Sub dgvLista_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLista.CellClick
        LimpiarCaja("")
        HabilitarCaja(True)
        LlenarDesdeGrid()

        _edicion = True
        txtConsecutivo.Enabled = False

    End Sub
    Private Sub btnCaseta_Click(sender As Object, e As EventArgs) Handles btnCaseta.Click
        Escribir("|Caseta")
    End Sub
    Private Sub btnCajeroID_Click(sender As Object, e As EventArgs) Handles btnCajeroID.Click
        Escribir("|CrID")
    End Sub
    Private Sub btnCajero_Click(sender As Object, e As EventArgs) Handles btnCajero.Click
        Escribir("|Cajero")
    End Sub
    Private Sub btnCarrilID_Click(sender As Object, e As EventArgs) Handles btnCarrilID.Click
        Escribir("|CarrilID")
    End Sub
    Private Sub btnCarrilNacional_Click(sender As Object, e As EventArgs) Handles btnCarrilNacional.Click
        Escribir("|CarrilNacional")
    End Sub
    Private Sub btnCuerpo_Click(sender As Object, e As EventArgs) Handles btnCuerpo.Click
        Escribir("|Cuerpo")
    End Sub
    Private Sub btnFolio_Click(sender As Object, e As EventArgs) Handles btnFolio.Click
        Escribir("|Folio")
    End Sub
    Private Sub btnSecuencial_Click(sender As Object, e As EventArgs) Handles btnSecuencial.Click
        Escribir("|Secuencial")
    End Sub
    Private Sub btnVehiculoID_Click(sender As Object, e As EventArgs) Handles btnVehiculoID.Click
        Escribir("|VehiculoID")
    End Sub
    Private Sub btnImporte_Click(sender As Object, e As EventArgs) Handles btnImporte.Click
        Escribir("|Importe")
    End Sub
    Private Sub btnIVA_Click(sender As Object, e As EventArgs) Handles btnIVA.Click
        Escribir("|IVA")
    End Sub
    Private Sub btnTotal_Click(sender As Object, e As EventArgs) Handles btnTotal.Click
        Escribir("|Total")
    End Sub
    Private Sub btnFirma_Click(sender As Object, e As EventArgs) Handles btnFirma.Click
        Escribir("|Firma")
    End Sub
    Private Sub btnQR_Click(sender As Object, e As EventArgs) Handles btnQR.Click
        Escribir("|QR")
    End Sub
    Private Sub btnCodigo39_Click(sender As Object, e As EventArgs) Handles btnCodigo39.Click
        Escribir("|Codigo39")
    End Sub
    Private Sub btnTarjeta_Click(sender As Object, e As EventArgs) Handles btnTarjeta.Click
        Escribir("|Tarjeta")
    End Sub
    ''' <summary>
    ''' Prepares a new record: boxes enabled and emptied, _edicion False, and txtConsecutivo left
    ''' empty and disabled.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        txtConsecutivo.Focus()
        HabilitarCaja(True)
        LimpiarCaja(String.Empty)
        _edicion = False
        txtConsecutivo.Enabled = False

    End Sub
    ''' <summary>
    ''' Abandons the current edit by reloading through Inicializar, which also disables the boxes
    ''' again.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        _consulta = "select * From Tickets order by 2 asc"
        Inicializar()
        _edicion = False

    End Sub
    Private Sub btnVistaPrevia_Click(sender As Object, e As EventArgs) Handles btnVistaPrevia.Click

        ' The method stops only when both boxes are empty, because And combines the two tests.
        If txtTicket.Text.Length <= 0 And txtTitulacion.Text.Length <= 0 Then Exit Sub
        If String.IsNullOrEmpty(_seleccionVista) Then Exit Sub

        Dim frmVistaPrevia As frmVistaPrevia = Nothing

        ' For "titulacion" the dialog is opened with txtTitulacionAlterna rather than
        ' txtTitulacion. Any other value leaves frmVistaPrevia as Nothing.
        Select Case _seleccionVista
            Case "ticket"
                frmVistaPrevia = New frmVistaPrevia(txtTicket.Text)
            Case "titulacion"
                frmVistaPrevia = New frmVistaPrevia(txtTitulacionAlterna.Text)
        End Select

        frmVistaPrevia.ShowDialog()

        ' Whichever box opened the dialog, an accepted preview is always written to
        ' TitulacionAlterna of the row identified by _casetaID and txtConsecutivo. Single quotes
        ' are doubled to keep the SQL literal intact, and the grid is not reloaded afterwards.
        If frmVistaPrevia._actualizar = True Then
            _consulta = "Update Tickets Set TitulacionAlterna='" & frmVistaPrevia.txtVista.Text.Replace("'", "''") & "' " & _
                        "Where CasetaID=" & _casetaID & " And ConsecutivoID=" & txtConsecutivo.Text

            _excepcion = _datos.Actualizar(_consulta)
            If _excepcion IsNot Nothing Then
                txtEstatus.Text = _excepcion.Message
                txtEstatus.ForeColor = Color.Coral
            End If

        End If

    End Sub
    Private Sub txtTicket_TextChanged(sender As Object, e As EventArgs) Handles txtTicket.TextChanged

    End Sub
    Private Sub btnVehiculoECT_Click(sender As Object, e As EventArgs) Handles btnVehiculoECT.Click
        Escribir("|VehECT")
    End Sub
    Private Sub btnFecha_Click(sender As Object, e As EventArgs) Handles btnFecha.Click
        Escribir("|Fecha")
    End Sub
    Private Sub btnHora_Click(sender As Object, e As EventArgs) Handles btnHora.Click
        Escribir("|Hora")
    End Sub
    Private Sub btnSubTotal_Click(sender As Object, e As EventArgs) Handles btnSubTotal.Click
        Escribir("|SubTotal")
    End Sub
    Private Sub btnPagoID_Click(sender As Object, e As EventArgs) Handles btnPagoID.Click
        Escribir("|PagoID")
    End Sub
    Private Sub btnPlacas_Click(sender As Object, e As EventArgs) Handles btnPlacas.Click
        Escribir("|Placas")
    End Sub
    Private Sub btnNumeroAutorizacion_Click(sender As Object, e As EventArgs) Handles btnNumeroAutorizacion.Click
        Escribir("|NumeroAutorizacion")
    End Sub
    Private Sub btnTipoTarjeta_Click(sender As Object, e As EventArgs) Handles btnTipoTarjeta.Click
        Escribir("|TipoTarjeta")
    End Sub
    Private Sub btnCodigoSeguridad_Click(sender As Object, e As EventArgs) Handles btnCodigoSeguridad.Click
        Escribir("|CodigoSeguridad")
    End Sub
    Private Sub btnSaldoAnterior_Click(sender As Object, e As EventArgs) Handles btnSaldoAnterior.Click
        Escribir("|SaldoAnterior")
    End Sub
    Private Sub btnSaldoNuevo_Click(sender As Object, e As EventArgs) Handles btnSaldoNuevo.Click
        Escribir("|SaldoNuevo")
    End Sub
    Private Sub btnObservaciones_Click(sender As Object, e As EventArgs) Handles btnObservaciones.Click
        Escribir("|Observaciones")
    End Sub
    ''' <summary>
    ''' The "|Enter" token is inserted as literal text like the others.
    ''' </summary>
    Private Sub btnSaltoLinea_Click(sender As Object, e As EventArgs) Handles btnSaltoLinea.Click
        Escribir("|Enter")
    End Sub
    Private Sub btnJefeTurno_Click(sender As Object, e As EventArgs) Handles btnJefeTurno.Click
        Escribir("|JefeTurno")
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Escribir("|VehiEAP")
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Escribir("|DesVehiculo")
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Escribir("|DesRetFIO")
    End Sub
    Private Sub btnTramoIDOrigen_Click(sender As Object, e As EventArgs) Handles btnTramoIDOrigen.Click
        Escribir("|TramoIDOrigen")
    End Sub
    Private Sub btnTramoOrigen_Click(sender As Object, e As EventArgs) Handles btnTramoOrigen.Click
        Escribir("|Origen")
    End Sub
    Private Sub btnCRIniciales_Click(sender As Object, e As EventArgs) Handles btnCRIniciales.Click
        Escribir("|CR-Inicial")
    End Sub
    Private Sub btnClaseSCT_Click(sender As Object, e As EventArgs) Handles btnClaseSCT.Click
        Escribir("|Clase-SCT")
    End Sub
    Private Sub btnCRBreviado_Click(sender As Object, e As EventArgs) Handles btnCRBreviado.Click
        Escribir("|CR-Abreviado")
    End Sub

#End Region

End Class
End Namespace
