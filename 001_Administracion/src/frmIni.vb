' Shows the Plazas table in a grid that is locked against editing, and lets the user unlock it to
' add or edit rows, save them or cancel. It can also filter the list by a caseta chosen from a
' combo box. Saving sends each grid row to ConexionDatos.GuardarPlaza one at a time. Afterwards
' the list is queried again through ObtenerPlaza, the same routine the load and the filter use.
' The _datos connection object and the dvLista view are shared by every routine. Inicializar must
' run first, because it creates _datos before any query is made. The buttons' Enabled flags act as
' a small mode switch between viewing, adding, editing and saving.
Imports Negocio

Namespace Administracion
Public Class frmIni

    Dim _edicion As Boolean
    Private _datos As ConexionDatos
    Dim _dataSetUsuario As DataSet
    ''' <summary>
    ''' Used only by moverForm, as the message and the wParam sent to the form's own window handle.
    ''' </summary>
    Private Const WM_SYSCOMMAND As Integer = 274
    Private Const MOUSE_MOVE As Integer = 61458

    Private Declare Sub SendMessage Lib "user32.DLL" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    Private Declare Sub ReleaseCapture Lib "user32.DLL" ()

    ''' <summary>
    ''' Makes the borderless form draggable. It releases the mouse capture that the click started,
    ''' then posts the system command to the window, so Windows runs its own move loop until the
    ''' button is released.
    ''' </summary>
    Private Sub moverForm()
        Call ReleaseCapture()
        Call SendMessage(Me.Handle, WM_SYSCOMMAND, MOUSE_MOVE, 0)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmIni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Inicializar()
    End Sub

    Private Sub Inicializar()
        ' Places the form at a fixed screen position on every load instead of where the designer
        ' or Windows would put it.
        Me.Location = New System.Drawing.Point(10, 80)
        ' Every later query and save goes through this instance, so it must exist before
        ' ObtenerPlaza or ConsultarCasetas is called.
        _datos = New ConexionDatos(True, 0)
        Dim consulta As String
        consulta = "select * from Plazas order by Id"
        ObtenerPlaza(consulta)
        ConsultarCasetas()
        ' Saving starts disabled; only Nuevo or Editar turn it on.
        btnGuardar.Enabled = False
    End Sub

    ''' <summary>
    ''' Each call replaces the table behind dvLista with the first table of the query result. It
    ''' also locks the view again, so any reload returns the grid to read-only mode. The button
    ''' states are left as they were.
    ''' </summary>
    Private Sub ObtenerPlaza(consulta As String)
        'Descripcion: Simplifica la importación de datos a nuestro dataSet
        'Entrada: Nombre del query con el que se obtienen los datos
        'Fecha: 30-mzo-2017
        Try
            Dim dsDatos = New DataSet
            dsDatos = _datos.ObtenerFuenteDeDatos(consulta)
            ' If the query returns no table, Tables(0) throws and the catch below shows a warning;
            ' the grid keeps whatever it showed before.
            dvLista.Table = dsDatos.Tables(0)
            dvLista.Table.TableName = "Lista"
            dvLista.AllowDelete = False
            dvLista.AllowEdit = False
            dvLista.AllowNew = False
            'Opcional, se añade de forma ascendente por el campo 'ID'
            dvLista.Sort = "ID"
            dgvLista.DataSource = dvLista
            ' The key column stays read-only even in edit mode, because btnGuardar_Click uses an
            ' empty or filled Id to tell new rows from existing ones.
            dgvLista.Columns("Id").ReadOnly = True
            'Aplicar formato al datagridview
            GenerarFormatoGrid(dgvLista)
        Catch ex As Exception
            ' Failures are reported in a dialog and not thrown further, so Inicializar still goes
            ' on to load the casetas.
            MessageBox.Show("Detalle al obtener la lista de plazas .Causa: " + ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the caseta combo with two placeholder rows ahead of the real casetas.
    ''' cboCaseta_SelectedValueChanged depends on those two rows being at index 0 and 1.
    ''' </summary>
    Private Sub ConsultarCasetas()
        Try
            Dim dsDatos As New DataSet
            ' Each real caseta is shown as its id, a dash and its description; for example,
            ' CasetaID 12 becomes "12-" followed by the description. Both placeholder rows carry
            ' CasetaID 0, so they can only be told apart by their position, not by their value.
            Dim consulta As String = "select 0 as CasetaID,'----------NINGUNO----------' as Caseta" & vbCrLf &
                                     "UNION" & vbCrLf &
                                     "select 0 as CasetaID,'----------TODO----------' as Caseta" & vbCrLf &
                                     "UNION" & vbCrLf &
                                     "select CasetaID,Convert(Varchar(10),CasetaID) + '-' + Descripcion as Caseta from Caseta order by CasetaID asc;"
            dsDatos = _datos.ObtenerFuenteDeDatos(consulta)
            ' When the result is not valid, the combo is simply left unbound and no message is
            ' shown.
            If _datos.EsFuenteDatosValido(dsDatos) Then
                cboCaseta.DataSource = dsDatos.Tables(0)
                cboCaseta.ValueMember = "CasetaID"
                cboCaseta.DisplayMember = "Caseta"
                cboCaseta.Refresh()
            End If
        Catch ex As Exception
            MessageBox.Show("Falla al cargar casetas .Causa: " + ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    ''' <summary>
    ''' Applies alternating white and sky-blue row colours and a 12-point font to the grid it is
    ''' given. A failure here is written to the status box instead of a dialog.
    ''' </summary>
    Private Sub GenerarFormatoGrid(dgvLista As DataGridView)
        Try
            With (dgvLista)
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.SkyBlue
                .AlternatingRowsDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
                .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
            End With
        Catch ex As Exception
            txtEstatus.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Turns on both adding and editing, so the grid shows its blank row for a new entry. Nuevo
    ''' stays enabled and Editar is disabled until Cancel or a save.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        'Descripcion: permite agregar un nuevo registro
        'Fecha: 30-mzo-2017
        dvLista.AllowNew = True
        dvLista.AllowEdit = True
        btnGuardar.Enabled = True
        btnEditar.Enabled = False

    End Sub

    ''' <summary>
    ''' Allows editing of existing rows but not adding. Saving and cancelling are the only ways out
    ''' of this mode.
    ''' </summary>
    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        'Descripcion: permite editar el registro
        'Fecha: 30-mzo-2017
        dvLista.AllowEdit = True
        btnGuardar.Enabled = True
        btnNuevo.Enabled = False
        btnEditar.Enabled = False
    End Sub

    ''' <summary>
    ''' Cancel locks the view again and discards the values changed since the last load.
    ''' Deletion stays off anyway because the grid has AllowUserToDeleteRows set to False.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        'Descripcion: permite cancelar la edición
        'Fecha: 30-mzo-2017
        If dvLista.Table IsNot Nothing Then dvLista.Table.RejectChanges()
        ' Returns the view and the buttons to the same read-only state that Inicializar leaves
        ' them in.
        dvLista.AllowNew = False
        dvLista.AllowEdit = False
        dvLista.AllowDelete = True
        btnGuardar.Enabled = False
        btnEditar.Enabled = True
        btnNuevo.Enabled = True
    End Sub

    ''' <summary>
    ''' Locking the view first makes the grid drop its blank new-row placeholder, so the loop only
    ''' sees rows that hold data. Every row is sent again, not just the changed ones. Each row is
    ''' either an update (Id present) or an insert (Id empty).
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        'Descripcion: permite guardar el registro
        'Fecha: 07-abr-2017
        dvLista.AllowEdit = False
        dvLista.AllowNew = False

        'Asegurar que existan filas en la lista
        If dgvLista.RowCount > 0 Then
            Dim excepcion As System.Exception = Nothing
            Dim proceso = "Alta"
            Dim huboError = False
            Try
                Dim edicion As Boolean = False
                For Each row As DataGridViewRow In dgvLista.Rows
                    'Saber si es edición o alta
                    'Si el Id no es vacio entonces es EDICION de lo contrario es ALTA
                    If row.Cells("Id").Value.ToString.Length > 0 Then
                        edicion = True
                        proceso = "Edición"
                    Else
                        edicion = False
                    End If

                    'Se guardan las altas y las filas cuyo Id sea mayor a cero
                    If Not edicion OrElse row.Cells("Id").Value > 0 Then
                        ' New rows are sent with Id 0, and the trailing edicion flag tells
                        ' GuardarPlaza whether to update or insert. Any cell that holds a database
                        ' null makes Convert.ToInt32 throw, which ends the loop in the catch
                        ' below. Rows already saved stay saved, and the grid is not reloaded.
                        excepcion = _datos.GuardarPlaza(If(edicion, Convert.ToInt32(row.Cells("Id").Value), 0),
                                                                   Convert.ToInt32(row.Cells("CasetaID").Value),
                                                                   Convert.ToInt32(row.Cells("Carril").Value),
                                                                   row.Cells("Cuerpo").Value.ToString.Trim,
                                                                   Convert.ToInt32(row.Cells("ActivarLogECT").Value),
                                                                   Convert.ToInt32(row.Cells("ActivarLogEAP").Value),
                                                                   Convert.ToInt32(row.Cells("ActivarLogTitulacion").Value),
                                                                   Convert.ToInt32(row.Cells("ActivarLogTeclado").Value),
                                                                   Convert.ToInt32(row.Cells("simulaPOS").Value),
                                                                   Convert.ToInt32(row.Cells("TiempoPago").Value),
                                                                   Convert.ToInt32(row.Cells("TiempoEAP").Value),
                                                                   Convert.ToInt32(row.Cells("MostrarAforo").Value),
                                                                   Convert.ToInt32(row.Cells("ConAsistente").Value),
                                                                   Convert.ToInt32(row.Cells("ActivarLogECTR").Value),
                                                                   Convert.ToInt32(row.Cells("SinPulso").Value),
                                                                   Convert.ToInt32(row.Cells("ComandoConEspacio").Value),
                                                                   Convert.ToInt32(row.Cells("ToleranciaLectura").Value),
                                                                   Convert.ToInt32(row.Cells("CobroTLPAutomatico").Value),
                                                                   Convert.ToInt32(row.Cells("TiempoEliminaPlaca").Value),
                                                                   Convert.ToInt32(row.Cells("EliminarPLacas").Value),
                                                                   row.Cells("FTPRespaldoPlacas").Value.ToString.Trim,
                                                                   Convert.ToInt32(row.Cells("MostrarCancelados").Value),
                                                                   Convert.ToInt32(row.Cells("RetardoHiloDisplayPOS").Value),
                                                                   row.Cells("TipoClasificacion").Value.ToString.Trim,
                                                                   Convert.ToInt32(row.Cells("unsolopulsobarrera").Value),
                                                                   Convert.ToInt32(row.Cells("telepeajePRE").Value),
                                                                   Convert.ToInt32(row.Cells("IncluyeNumeroCliente").Value),
                                                                   Convert.ToInt32(row.Cells("TotalNumeroCliente").Value),
                                                                   Convert.ToInt32(row.Cells("EsResolucionMenor1024").Value),
                                                                   Convert.ToInt32(row.Cells("MostrarTextoRelevadores").Value),
                                                                   Convert.ToInt32(row.Cells("ValidarEstatusBase").Value),
                                                                   Convert.ToInt32(row.Cells("MostrarDisplayLCD").Value),
                                                                   Convert.ToInt32(row.Cells("RetardoCobroTLP").Value),
                                                                   Convert.ToInt32(row.Cells("EsperarLoopCabina").Value),
                                                                   Convert.ToInt32(row.Cells("MostrarBotonELU").Value),
                                                                   Convert.ToInt32(row.Cells("MostrarBotonIAV").Value),
                                                                   Convert.ToInt32(row.Cells("TiempoSonidoAlarma").Value),
                                                                   Convert.ToInt32(row.Cells("RetardoBajaBarrera").Value),
                                                                   Convert.ToInt32(row.Cells("SemaforoPorTiempo").Value),
                                                                   Convert.ToInt32(row.Cells("GuardarTagRechazados").Value),
                                                                   Convert.ToInt32(row.Cells("TiempoCaducadoLecturas").Value),
                                                                   Convert.ToInt32(row.Cells("ControlTarjeta").Value),
                                                                   Convert.ToInt32(row.Cells("ValidarSesionCR").Value),
                                                                   Convert.ToInt32(row.Cells("TitulacionPorAIX").Value),
                                                                   row.Cells("UsuarioAIX").Value.ToString.Trim,
                                                                   row.Cells("PasswordAIX").Value.ToString.Trim,
                                                                   row.Cells("URL").Value.ToString.Trim,
                                                                   row.Cells("URLAIX").Value.ToString.Trim,
                                                                   Convert.ToInt32(row.Cells("MostrarBateria").Value),
                                                                   Convert.ToInt32(row.Cells("RangoSincronizacion").Value),
                                                                   Convert.ToInt32(row.Cells("RangoDesconexion").Value),
                                                                   Convert.ToInt32(row.Cells("RangoReplicacion").Value),
                                                                   Convert.ToInt32(row.Cells("RetardoCobro").Value),
                                                                   Convert.ToInt32(row.Cells("AlarmaECT").Value),
                                                                   Convert.ToInt32(row.Cells("AlarmaEAP").Value),
                                                                   Convert.ToInt32(row.Cells("AlarmaTarjeta").Value),
                                                                   Convert.ToInt32(row.Cells("ProcesarAlarma").Value),
                                                                   Convert.ToInt32(row.Cells("TiempoProcesarAlarmaEAP").Value),
                                                                   Convert.ToInt32(row.Cells("TiempoReapertura").Value),
                                                                   Convert.ToInt32(row.Cells("AbreBarreraManual").Value),
                                                                   Convert.ToInt32(row.Cells("TiempoCruce").Value),
                                                                   Convert.ToInt32(row.Cells("MostrarPruebas").Value),
                                                                   Convert.ToInt32(row.Cells("ActivarEsperarCruce").Value),
                                                                   Convert.ToInt32(row.Cells("AlmacenarPeticionBarera").Value),
                                                                   Convert.ToInt32(row.Cells("SincronizacionRED").Value),
                                                                   CStr(row.Cells("IPDisplay").Value),
                                                                   row.Cells("ambiente").Value.ToString.Trim,
                                                                   row.Cells("ambienteURL").Value.ToString.Trim,
                                                                   Convert.ToInt32(row.Cells("Telepeaje").Value),
                                                                   row.Cells("UsuarioTPV").Value.ToString.Trim,
                                                                   row.Cells("PasswordTPV").Value.ToString.Trim,
                                                                   Convert.ToInt32(row.Cells("EnviarAlarmaDisplay").Value),
                                                                   Convert.ToInt32(row.Cells("EnviarAlarmaReplicador").Value),
                                                                   Convert.ToInt32(row.Cells("EnviarAlarmaServidor").Value),
                                                                   Convert.ToInt32(row.Cells("EnviarAlarmaPLacas").Value),
                                                                   Convert.ToInt32(row.Cells("EnviarAlarmaImpresora").Value),
                                                                   Convert.ToInt32(row.Cells("EnviarTelepeaje").Value),
                                                                   Convert.ToInt32(row.Cells("ExclusivoTagValidoAbre").Value),
                                                                   Convert.ToInt32(row.Cells("ExclusivoTagValidoCierra").Value),
                                                                   Convert.ToInt32(row.Cells("ExclusivoTagInValidoAbre").Value),
                                                                   Convert.ToInt32(row.Cells("ExclusivoTagInValidoCierra").Value),
                                                                   Convert.ToInt32(row.Cells("ExclusivoMarquesinaActivo").Value),
                                                                   Convert.ToInt32(row.Cells("ExclusivoMarquesinaInActivo").Value),
                                                                   Convert.ToInt32(row.Cells("ExclusivoTagPanelValido").Value),
                                                                   Convert.ToInt32(row.Cells("ExclusivoTagPanelInValido").Value),
                                                                   Convert.ToInt32(row.Cells("ExclusivoTagPanelApagado").Value),
                                                                   Convert.ToInt32(row.Cells("RetardoPanel").Value),
                                                                   Convert.ToInt32(row.Cells("PosicionX").Value),
                                                                   Convert.ToInt32(row.Cells("PosicionY").Value),
                                                                   Convert.ToInt32(row.Cells("PosicionXExcentos").Value),
                                                                   Convert.ToInt32(row.Cells("PosicionYExcentos").Value),
                                                                   row.Cells("Sentido").Value.ToString.Trim,
                                                                   Convert.ToInt32(row.Cells("DesconexionDispositivos").Value),
                                                                   Convert.ToInt32(row.Cells("GuardarLogTarjeta").Value),
                                                                   Convert.ToInt32(row.Cells("GuardarLogCobro").Value),
                                                                   Convert.ToInt32(row.Cells("TomarFoto").Value),
                                                                   edicion)

                        ' GuardarPlaza reports failure by returning an exception instead of
                        ' throwing it. Because the status box is overwritten for each row, it ends
                        ' up showing only the last row's outcome.
                        If excepcion IsNot Nothing Then
                            txtEstatus.Text = excepcion.Message
                            huboError = True
                        Else
                            txtEstatus.Text = " Proceso con éxito."
                        End If
                    Else
                        txtEstatus.Text = "Fila vacia..."
                    End If
                Next
                ' After a save, both Guardar and Editar stay off. Nuevo, or Cancelar, which turns
                ' Editar back on, is needed to change data again.
                btnGuardar.Enabled = False
                btnEditar.Enabled = False
                ' The reload always lists every plaza, whatever caseta was selected in the combo
                ' before saving.
                Dim consulta = "select * from Plazas order by Id"
                ObtenerPlaza(consulta)
            Catch ex As Exception
                txtEstatus.Text = ex.Message
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A left-button press on the form's background starts a window drag.
    ''' </summary>
    Private Sub frmIni_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then Call moverForm()
    End Sub

    ''' <summary>
    ''' The status box also works as a drag handle, so the form can be moved by pressing on it too.
    ''' </summary>
    Private Sub txtEstatus_MouseDown(sender As Object, e As MouseEventArgs) Handles txtEstatus.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then Call moverForm()
    End Sub

    ''' <summary>
    ''' Reloads the grid for the chosen caseta. Setting the combo's DataSource can raise this event
    ''' as well; when it does, the selection is at index 0, so nothing is reloaded.
    ''' </summary>
    Private Sub cboCaseta_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCaseta.SelectedValueChanged
        'Descripcion: Permite cargar los carriles de la caseta seleccionada
        'Fecha: 11-oct-2017
        If cboCaseta.SelectedIndex = 0 Then
            'Debido a las opciones : 
            '0:-------NINGUNO-----
            '1:------TODOS------
            Exit Sub
        End If
        Dim consulta As String = String.Empty
        ' Index 1 lists every plaza. Any later index filters by the selected CasetaID; for
        ' example, a value of 12 builds "where CasetaID=12".
        Select Case cboCaseta.SelectedIndex
            Case 0
                Exit Sub
            Case 1
                consulta = "select * from Plazas order by Id"
            Case Else
                consulta = "select * from Plazas where CasetaID=" & CInt(cboCaseta.SelectedValue) & " order by Id"
        End Select
        'Recargar la lista
        ObtenerPlaza(consulta)
    End Sub
End Class
End Namespace
