' Windows Forms screen for editing lane (Carril) records. On load it creates the ConexionDatos
' object, then Inicializar reads every Carril row into a DataView shown in the grid, disables the
' edit controls and fills the combos from ModoOperacion, SentidoCarril and an XML list of toll
' plazas. Clicking a grid row enables the controls and copies that row into them by column
' position, carrying the row's key in _carrilEdicion and its Consecutivo in _consecutivo. Guardar
' checks those values and the Plazas table, clears the active flag on every lane and caseta,
' activates the chosen caseta, writes the record and logs the edit. The filter, refresh and cancel
' actions replace _fuenteDatos and rebind the grid through CargarGrid.
Imports System.Xml
Imports System.IO
Imports Negocio
Imports System.ComponentModel
Namespace Administracion
Public Class frmCarril

    Shared _instancia As frmCarril
    ''' <summary>
    ''' Holds the outcome text of the last save, shown in txtEstatus in green on success or coral on
    ''' error.
    ''' </summary>
    Private _mensaje As String = String.Empty

    ''' <summary>
    ''' Created in frmCarril_Load before Inicializar runs; every query and update on this form goes
    ''' through it, so no method that uses it may run before Load.
    ''' </summary>
    Dim _datos As ConexionDatos
    ''' <summary>
    ''' DataSet currently bound to the grid; only Tables(0) is used, and Inicializar,
    ''' btnCancelar_Click and FiltraCarriles each replace it before calling CargarGrid.
    ''' </summary>
    Dim _fuenteDatos As DataSet
    Public _esSoloNumeros As Boolean
    ''' <summary>
    ''' ObtenerFoco stores here the last text box that received focus; the field is public so code
    ''' holding a reference to this form can reach it.
    ''' </summary>
    Public _objetoTextBox As TextBox
    Public _esBotonDelete As Boolean
    ''' <summary>
    ''' Filled from column 0 of the clicked grid row in LlenarDesdeGrid and passed as the first
    ''' argument of GuardarDatosCarril.
    ''' </summary>
    Private _carrilEdicion As Integer = 0 'Esta variable almacena el pk del Carril[CarrilID]; sin ella no se puede editar
    ''' <summary>
    ''' User data received in the constructor; Guardar reads UsuarioID from the first row of its
    ''' first table to write the log entry.
    ''' </summary>
    Private _dataSetUsuario As DataSet
    ''' <summary>
    ''' Read from the grid's Consecutivo column; Guardar refuses to save while it is 0 or less, so 0
    ''' means no row is selected. Inicializar, btnCancelar_Click and a successful save reset it to
    ''' 0.
    ''' </summary>
    Private _consecutivo As Integer = 0

    Public Sub New(datasetUsuario As DataSet)
        InitializeComponent()
        Me._dataSetUsuario = datasetUsuario
    End Sub

    ''' <summary>
    ''' Fills cboID with plaza names read from PlazasDeCobro.xml in the current working directory,
    ''' which may differ from the executable's folder. Failures are returned, not thrown: Nothing on
    ''' success, otherwise the caught exception. For a node
    ''' &lt;NombrePlaza&gt;&lt;Nombre&gt;Centro&lt;/Nombre&gt;&lt;/NombrePlaza&gt; the first child's
    ''' text "Centro" becomes an item.
    ''' </summary>
    Private Function CargarPlazasDeCobro() As Exception
        Dim patch As String, documento As XmlDocument, listaNodos As XmlNodeList, nodo As XmlNode
        patch = Environment.CurrentDirectory & "\PlazasDeCobro.xml"
        Dim nombre_plaza As String

        Try
            ' A missing file becomes an exception that the Catch below returns to the caller.
            If Not File.Exists(patch) Then Throw New Exception("No existe el archivo: " & patch)
            documento = New XmlDocument()
            documento.Load(patch)
            listaNodos = documento.SelectNodes("/Plazas/NombrePlaza")
            nombre_plaza = String.Empty
            ' The list is cleared first because Load and then Inicializar both call this method;
            ' without it every name would appear twice.
            If Me.cboID.Items.Count > 0 Then Me.cboID.Items.Clear()
            For Each nodo In listaNodos
                ' ChildNodes(0) must exist; a NombrePlaza with no children throws, and the names
                ' added before it stay in the list.
                nombre_plaza = nodo.ChildNodes(0).InnerText
                ' Names that are empty or only spaces are skipped.
                If nombre_plaza.Trim().Length > 0 Then Me.cboID.Items.Add(nombre_plaza)
            Next
            Return Nothing
        Catch ex As Exception
            Return ex
        End Try

    End Function

    ''' <summary>
    ''' Resets the screen to its read-only starting state. The steps run in order: clear the boxes,
    ''' reload all Carril rows and bind the grid, disable the controls and reset their combos,
    ''' rebind the two lookup combos, then select the first item in each combo. It is called on load
    ''' and after a successful save.
    ''' </summary>
    Private Sub Inicializar()
        LimpiarCaja("")
        Dim sql_string As String
        ' The full table, with every column in table order; LlenarDesdeGrid relies on that order.
        sql_string = "Select * From Carril"
        _fuenteDatos = _datos.ObtenerFuenteDeDatos(sql_string)
        CargarGrid()
        KeyPreview = True
        HabilitarCaja(False)
        CargarModoOperacion()
        CargarSentidoCarril()
        cboOperacion.SelectedIndex = 0
        cboAforo.SelectedIndex = 0
        ' This first selection needs cboID to already hold the names loaded in frmCarril_Load.
        cboID.SelectedIndex = 0
        cboDisplay.SelectedIndex = 0
        cboTeclado.SelectedIndex = 0
        cboMiniTablet.SelectedIndex = 0

        _carrilEdicion = 0 'reiniciamos el valor que se utiliza para la edición
        CargarPlazasDeCobro()
        ' CargarPlazasDeCobro clears cboID and adds the names again, so the first item is selected
        ' once more afterwards.
        cboID.SelectedIndex = 0
        ' With 0 here, Guardar blocks until the user clicks a grid row.
        _consecutivo = 0
        lblConsecutivo.Text = _consecutivo
    End Sub

    ''' <summary>
    ''' Binds cboOperacion to ModoOperacion sorted by name. The OperacionID value reaches
    ''' GuardarDatosCarril through SelectedValue, and the name through Text.
    ''' </summary>
    Private Sub CargarModoOperacion()

        Dim sql_String As String
        Dim fuente As New DataSet
        sql_String = "select OperacionID,Operacion From ModoOperacion order by operacion asc"
        fuente = _datos.ObtenerFuenteDeDatos(sql_String)

        ' When EsFuenteDatosValido rejects the result, the combo keeps whatever it held before and
        ' no item is selected here.
        If Not _datos.EsFuenteDatosValido(fuente) Then Exit Sub

        Me.cboOperacion.DataSource = fuente.Tables(0)
        Me.cboOperacion.ValueMember = "OperacionID" 'Nombre del Campo en la base de datos
        Me.cboOperacion.DisplayMember = "Operacion" 'Nombre del Campo en la base de datos
        Me.cboOperacion.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Binds cboSentido to SentidoCarril. LlenarDesdeGrid later sets SelectedValue to the row's
    ''' SentidoID, so ValueMember must stay SentidoID.
    ''' </summary>
    Private Sub CargarSentidoCarril()
        Dim sql_String As String
        Dim fuente As New DataSet
        ' IsNull turns a null Descripcion into 'NoDefinido', so no entry is blank. "order by 1"
        ' sorts by the first selected column, SentidoID.
        sql_String = "select SentidoID,IsNull(Descripcion,'NoDefinido') as Descripcion  from SentidoCarril order by 1"
        fuente = _datos.ObtenerFuenteDeDatos(sql_String)

        If Not _datos.EsFuenteDatosValido(fuente) Then Exit Sub

        Me.cboSentido.DataSource = fuente.Tables(0)
        Me.cboSentido.ValueMember = "SentidoID" 'Nombre del Campo en la base de datos
        Me.cboSentido.DisplayMember = "Descripcion" 'Nombre del Campo en la base de datos
        Me.cboSentido.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Wraps the first table of _fuenteDatos in the dvLista DataView, makes that view read-only and
    ''' shows it in dgvLista. Any error, for example _fuenteDatos being Nothing or having no tables,
    ''' only shows a message box and leaves the grid as it was.
    ''' </summary>
    Private Sub CargarGrid()
        Try
            dvLista.Table = _fuenteDatos.Tables(0)

            dvLista.Table.TableName = "Lista"
            ' The view forbids delete, edit and add, so changes reach the database only through
            ' Guardar and never through the grid.
            dvLista.AllowDelete = False
            dvLista.AllowEdit = False
            dvLista.AllowNew = False

            ' GenerarFormatoGrid then sorts the grid by Activo, which replaces this order on the
            ' bound view.
            dvLista.Sort = "CarrilID"
            dgvLista.DataSource = dvLista
            GenerarFormatoGrid(dgvLista)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the edit controls by moving CurrentCell along the row and
    ''' reading each cell. Most columns are taken by position (0 to 37, with 36 not read), so the
    ''' column order of "Select * From Carril" must not change. A few columns are taken by name.
    ''' Boolean columns are turned into the combo texts "SI" and "NO".
    ''' </summary>
    Sub LlenarDesdeGrid()
        ' Nothing happens when no cell is current, for example when the grid is empty.
        If dgvLista.CurrentCell Is Nothing Then Exit Sub
        Dim numbRow As Integer = dgvLista.CurrentCell.RowIndex
        If numbRow < 0 Then Exit Sub
        ' The same column 0 value fills both the CarrilID text box and _carrilEdicion, the key
        ' that Guardar sends.
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(0) : Me.txtCarrilID.Text = dgvLista.CurrentCell.Value : Me._carrilEdicion = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(1) : Me.txtCarrilNacional.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(2) : Me.txtCuerpo.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(3) : Me.txtCasetaID.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(4) : Me.txtCaseta.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(5) : Me.txtTramoID.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(6) : Me.txtTramo.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(7) : Me.txtIPServidor.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(8) : Me.txtTelepeaje.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(9) : Me.txtFTP.Text = dgvLista.CurrentCell.Value

        ' A DBNull cell becomes an empty string. The other text columns are assigned directly
        ' through implicit conversion.
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(10) : Me.cboOperacion.Text = IIf(dgvLista.CurrentCell.Value Is System.DBNull.Value, String.Empty, dgvLista.CurrentCell.Value)
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(11) : Dim OperacionID As Integer = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(12) : Me.cboAforo.Text = IIf(dgvLista.CurrentCell.Value Is System.DBNull.Value, String.Empty, dgvLista.CurrentCell.Value)
        ' A null tolerance shows as 0.
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(13) : Me.NumericTolerancia.Value = IIf(dgvLista.CurrentCell.Value Is System.DBNull.Value, 0, dgvLista.CurrentCell.Value)

        ' Boolean.Parse reads the cell's string form, "True" or "False". Setting Text to "SI" or
        ' "NO" selects the combo item with that text.
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(14) : Me.cboEsReversible.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(15) : Me.txtIPReversible.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(16) : Me.cboEsManual.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        ' Read by column name; an IVA value of 16 is shown as the text "16" in cboIVA.
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells("IVA") : Dim IVA As Integer = dgvLista.CurrentCell.Value : Me.cboIVA.Text = CStr(IVA)
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(18) : Me.NumericTiempoEAP.Value = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(19) : Me.cboOmitirTolerancia.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(20) : Me.NumericMaximoDE.Value = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(21) : Me.cboOpcionesCorte.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(22) : Me.cboValidaLogin.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(23) : Me.cboMostrarConfiguracion.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(24) : Me.cboForzarCorte.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(25) : Me.cboImprimirTira.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(26) : Me.cboEncriptarTira.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(27) : Me.cboPDFTira.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")

        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(28) : Me.txtIPFPLocal.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(29) : Me.cboSolicitarFondoInicial.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(30) : Me.cboSolicitarAutorizacion.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")

        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(31) : Me.cboSolicitarPlacas.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(32) : Me.cboMostrarTramos.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(33) : Me.cboMismaTarifaTramos.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(34) : Me.cboCobrarEEL.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(35) : Me.txtUnidadUSB.Text = dgvLista.CurrentCell.Value
        ' Selects by SentidoID, matching the ValueMember set in CargarSentidoCarril.
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells(37) : Me.cboSentido.SelectedValue = dgvLista.CurrentCell.Value
        ' TipoTXT is shown in cboID, the combo filled with plaza names from the XML file.
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells("TipoTXT") : Me.cboID.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells("MostrarDisplay") : Me.cboDisplay.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells("MostrarMarcacion") : Me.cboTeclado.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells("Mini") : Me.cboMiniTablet.Text = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells("Plaza") : Me.txtPlaza.Text = dgvLista.CurrentCell.Value
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells("Activo")
        ' The Activo flag drives both the combo text and the colour of the status label below:
        ' lime when "SI", red otherwise.
        Dim estatus As String = IIf(Boolean.Parse(dgvLista.CurrentCell.Value), "SI", "NO")
        Me.cboActivarCaseta.Text = estatus
        Dim ColorEstatus As Color = Color.Lime

        If estatus = "SI" Then
            lblEstatusCaseta.BackColor = ColorEstatus
        Else
            lblEstatusCaseta.BackColor = Color.Red
        End If

        ' A row with Consecutivo 0 still leaves Guardar blocked.
        dgvLista.CurrentCell = dgvLista.Rows(numbRow).Cells("Consecutivo") : Me._consecutivo = dgvLista.CurrentCell.Value
        Me.lblConsecutivo.Text = Me._consecutivo
    End Sub

    ''' <summary>
    ''' Sets fonts and alternating row colours, sorts the grid by Activo in descending order so
    ''' active rows come first, then paints every row whose Activo is True lime. The parameter has
    ''' the same name as the form's grid field and hides it inside this method.
    ''' </summary>
    Private Sub GenerarFormatoGrid(ByVal dgvLista As DataGridView)
        Try
            With dgvLista
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.SkyBlue
                .AlternatingRowsDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
                .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)

            End With

            ' This needs an Activo column. If it is missing, the Catch shows a warning and the
            ' lime colouring below is skipped.
            dgvLista.Sort(dgvLista.Columns("Activo"), System.ComponentModel.ListSortDirection.Descending)

            For Each Fila As DataGridViewRow In dgvLista.Rows
                If Fila.Cells("Activo").Value = True Then
                    Fila.DefaultCellStyle.BackColor = Color.Lime
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the text boxes to the given text (callers pass "") and the numeric controls to 0.
    ''' txtEstatus is included, so the previous save message disappears. txtUnidadUSB and txtPlaza
    ''' are not touched here.
    ''' </summary>
    Private Sub LimpiarCaja(ByVal limpiar As String)
        Me.txtCarrilID.Text = limpiar
        Me.txtCarrilNacional.Text = limpiar
        Me.txtCuerpo.Text = limpiar
        Me.txtCasetaID.Text = limpiar
        Me.txtTramoID.Text = limpiar
        Me.txtTramo.Text = limpiar
        Me.txtCaseta.Text = limpiar
        Me.txtEstatus.Text = limpiar
        Me.txtIPServidor.Text = limpiar
        Me.txtTelepeaje.Text = limpiar
        Me.txtFTP.Text = limpiar
        ' Index 0 needs the combo to hold at least one item at this point.
        Me.cboOperacion.SelectedIndex = 0
        Me.cboAforo.SelectedIndex = 0
        Me.NumericTolerancia.Value = 0.0
        Me.txtIPReversible.Text = limpiar
        Me.NumericTiempoEAP.Value = 0.0
        Me.NumericMaximoDE.Value = 0.0
        Me.txtIPFPLocal.Text = limpiar ' Valor por defecto

    End Sub

    ''' <summary>
    ''' Turns every edit control and the save button on or off. It also resets the combos to fixed
    ''' indexes whichever way it is called. dgvLista_Click calls it before LlenarDesdeGrid, so these
    ''' resets are then overwritten with the row's values.
    ''' </summary>
    Private Sub HabilitarCaja(ByVal habilitar As String)

        Me.txtCarrilID.Enabled = habilitar
        Me.txtCarrilNacional.Enabled = habilitar
        Me.txtCuerpo.Enabled = habilitar
        Me.txtCasetaID.Enabled = habilitar
        Me.txtCaseta.Enabled = habilitar
        Me.txtTramoID.Enabled = habilitar
        Me.txtTramo.Enabled = habilitar
        Me.txtIPServidor.Enabled = habilitar
        Me.txtTelepeaje.Enabled = habilitar
        Me.txtFTP.Enabled = habilitar
        Me.cboAforo.Enabled = habilitar
        Me.cboOperacion.Enabled = habilitar
        Me.NumericTolerancia.Enabled = habilitar
        Me.cboEsReversible.Enabled = habilitar
        Me.txtIPReversible.Enabled = habilitar
        Me.cboEsManual.Enabled = habilitar
        Me.cboIVA.Enabled = habilitar
        Me.NumericTiempoEAP.Enabled = habilitar
        Me.cboOmitirTolerancia.Enabled = habilitar
        Me.NumericMaximoDE.Enabled = habilitar

        Me.cboOpcionesCorte.Enabled = habilitar
        Me.cboActivarCaseta.Enabled = habilitar
        Me.cboValidaLogin.Enabled = habilitar
        Me.cboMostrarConfiguracion.Enabled = habilitar
        Me.cboForzarCorte.Enabled = habilitar
        Me.cboImprimirTira.Enabled = habilitar
        Me.cboEncriptarTira.Enabled = habilitar
        Me.cboPDFTira.Enabled = habilitar

        Me.cboSolicitarFondoInicial.Enabled = habilitar
        Me.cboSolicitarAutorizacion.Enabled = habilitar
        Me.cboSolicitarPlacas.Enabled = habilitar
        Me.cboMostrarTramos.Enabled = habilitar
        Me.cboMismaTarifaTramos.Enabled = habilitar
        Me.cboCobrarEEL.Enabled = habilitar
        Me.cboSentido.Enabled = habilitar

        Me.txtUnidadUSB.Enabled = habilitar
        Me.txtIPFPLocal.Enabled = habilitar
        Me.PictureTeclado.Enabled = habilitar
        Me.btnGuardar.Enabled = habilitar
        Me.cboDisplay.Enabled = habilitar
        Me.cboTeclado.Enabled = habilitar
        Me.cboMiniTablet.Enabled = habilitar
        Me.cboID.Enabled = habilitar
        Me.txtPlaza.Enabled = habilitar

        ' Each index must exist in its combo's item list; cboIVA, for example, needs at least 16
        ' items.
        Me.cboEsReversible.SelectedIndex = 1
        Me.cboEsManual.SelectedIndex = 1
        Me.cboIVA.SelectedIndex = 15
        Me.cboOmitirTolerancia.SelectedIndex = 1
        Me.cboOpcionesCorte.SelectedIndex = 1
        Me.cboActivarCaseta.SelectedIndex = 1
        Me.cboValidaLogin.SelectedIndex = 1
        Me.cboMostrarConfiguracion.SelectedIndex = 1
        Me.cboForzarCorte.SelectedIndex = 1
        Me.cboImprimirTira.SelectedIndex = 1
        Me.cboEncriptarTira.SelectedIndex = 1
        Me.cboPDFTira.SelectedIndex = 1
        Me.cboSolicitarFondoInicial.SelectedIndex = 1
        Me.cboSolicitarAutorizacion.SelectedIndex = 1
        Me.cboSolicitarPlacas.SelectedIndex = 1
        Me.cboMostrarTramos.SelectedIndex = 1
        Me.cboMismaTarifaTramos.SelectedIndex = 1
        Me.cboCobrarEEL.SelectedIndex = 1

        Me.cboSentido.SelectedIndex = 0
        Me.cboDisplay.SelectedIndex = 0
        Me.cboTeclado.SelectedIndex = 0
        Me.cboMiniTablet.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Saves the edited lane. The steps run in order: required fields, a lane selected, at least
    ''' one active lane when deactivating, a numeric caseta ID, and a matching row in Plazas. Only
    ''' then does it run the three activation updates and GuardarDatosCarril, show the result and
    ''' write the log. Each failed check shows a warning and stops before anything is written.
    ''' </summary>
    Public Sub Guardar()
        Try
            Dim mensaje As String = String.Empty
            ' Only the first failing check is reported. txtCarrilNacional is not checked.
            If Me.txtCarrilID.Text.Length <= 0 Then
                mensaje = "El campo carrilID está vació."
            ElseIf Me.txtCuerpo.Text.Length <= 0 Then
                mensaje = "El campo cuerpo de carril está vació."
            ElseIf Me.txtCasetaID.Text.Length <= 0 Then
                mensaje = "El campo casetaID está vació."
            ElseIf Me.txtTramoID.Text.Length <= 0 Then
                mensaje = "El campo tramoID está vació."
            ElseIf Me._consecutivo <= 0 Then
                mensaje = "Debe seleccionar un carril para edición."

            End If

            If Not String.IsNullOrEmpty(mensaje) Then
                MessageBox.Show(mensaje, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim color_label As Color
            ' CInt throws on text such as "3A"; the outer Catch then writes that message into
            ' txtEstatus.
            Dim carrilID As Integer = CInt(Me.txtCarrilID.Text)
            Dim cuerpo As String = Me.txtCuerpo.Text
            Dim exc As Exception = Nothing

            ' When the lane is being saved as inactive, the save goes ahead only if Carril already
            ' has an active row. If every row has activo=0, the count is 0 and the save stops.
            If cboActivarCaseta.Text = "NO" Then
                Dim dtCarriles As New DataSet
                Dim sqlCarrilesActivos = "select COUNT(*) as Total from Carril where activo=1;"

                Dim carrilesActivos As Integer = 0
                ' Maximo receives the COUNT query and the integer meant to hold its Total. The
                ' check below reads that integer, which stays 0 if nothing is returned.
                exc = _datos.Maximo(sqlCarrilesActivos, carrilesActivos)

                If carrilesActivos <= 0 Then
                    MessageBox.Show("No está activo ninguna caseta, Favor de Activar una caseta", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If

            Dim casetaIDNumero As Long
            ' The trimmed text must parse as a Long, so " 101 " gives 101 and "abc" stops with a
            ' warning.
            If Not Long.TryParse(Me.txtCasetaID.Text.Trim(), casetaIDNumero) Then
                MessageBox.Show("El campo casetaID no es válido.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' For CasetaID 101, carril 3 and cuerpo A the query ends with "CasetaID=101 And
            ' Carril=3 And Cuerpo='A';". Quotes in the cuerpo are doubled, so O'B becomes 'O''B'.
            Dim filtrarPorCarril As String = ("SELECT Count(*) as Total FROM Plazas where CasetaID=" & casetaIDNumero.ToString() & " And Carril=" & Me.txtCarrilID.Text & " And Cuerpo='" & Me.txtCuerpo.Text.Trim().Replace("'", "''") & "';")
            Dim existeDicheCarril As Integer = 0
            exc = Nothing
            exc = Me._datos.Maximo(filtrarPorCarril, existeDicheCarril)

            ' A count of 0 means Plazas has no row for this caseta, carril and cuerpo, and nothing
            ' is saved.
            If existeDicheCarril <= 0 Then
                MessageBox.Show("Favor de dar de alta el Carril:" & Me.txtCarrilID.Text & Me.txtCuerpo.Text & " en la tabla plazas.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            exc = Nothing

            ' Clears Activo on every Carril row. The edited row's own flag is then sent to
            ' GuardarDatosCarril as 1 or 0 from cboActivarCaseta.
            Dim sql_string As String = "Update Carril SET Activo=0;"
            exc = Me._datos.Actualizar(sql_string)
            ' Each update returns its error instead of throwing. The first failure exits with no
            ' message, and the updates already run stay applied.
            If Not exc Is Nothing Then Exit Sub
            exc = Nothing
            sql_string = "Update Caseta SET EsActivo=0;" ' Quitar la activación de la caseta en la tabla caseta. 
            exc = Me._datos.Actualizar(sql_string)
            If Not exc Is Nothing Then Exit Sub
            exc = Nothing
            ' Only the edited lane's caseta gets EsActivo=1. This runs even when cboActivarCaseta
            ' is "NO".
            sql_string = "Update Caseta SET EsActivo=1 where CasetaID=" & casetaIDNumero.ToString()
            exc = Me._datos.Actualizar(sql_string)
            If Not exc Is Nothing Then Exit Sub

            ' Arguments are positional. Each "SI" combo becomes 1 and any other text 0. The
            ' numeric controls go through CInt, which rounds half to even, so 2.5 becomes 2.
            ' cboOperacion is sent both as text and as its OperacionID value.
            exc = _datos.GuardarDatosCarril(Me._carrilEdicion, Me.txtCarrilID.Text, Me.txtCarrilNacional.Text, Me.txtCuerpo.Text, Me.txtCasetaID.Text, Me.txtCaseta.Text, Me.txtTramoID.Text, Me.txtTramo.Text,
                        Me.txtIPServidor.Text, Me.txtTelepeaje.Text, Me.txtFTP.Text, Me.cboOperacion.Text, Me.cboAforo.Text, CInt(Me.NumericTolerancia.Value),
                        Me.cboOperacion.SelectedValue, IIf(Me.cboEsReversible.Text = "SI", 1, 0), Me.txtIPReversible.Text, IIf(Me.cboEsManual.Text = "SI", 1, 0), Me.cboIVA.Text, CInt(Me.NumericTiempoEAP.Value), IIf(Me.cboOmitirTolerancia.Text = "SI", 1, 0),
                            CInt(Me.NumericMaximoDE.Value), IIf(Me.cboOpcionesCorte.Text = "SI", 1, 0),
                            IIf(Me.cboValidaLogin.Text = "SI", 1, 0),
                            IIf(Me.cboMostrarConfiguracion.Text = "SI", 1, 0),
                            IIf(Me.cboForzarCorte.Text = "SI", 1, 0),
                            IIf(Me.cboImprimirTira.Text = "SI", 1, 0),
                            IIf(Me.cboEncriptarTira.Text = "SI", 1, 0),
                            IIf(Me.cboPDFTira.Text = "SI", 1, 0),
                            Me.txtIPFPLocal.Text,
                            IIf(Me.cboSolicitarFondoInicial.Text = "SI", 1, 0),
                            IIf(Me.cboSolicitarAutorizacion.Text = "SI", 1, 0),
                            IIf(Me.cboSolicitarPlacas.Text = "SI", 1, 0),
                            IIf(Me.cboMostrarTramos.Text = "SI", 1, 0),
                            IIf(Me.cboMismaTarifaTramos.Text = "SI", 1, 0),
                            IIf(Me.cboCobrarEEL.Text = "SI", 1, 0), Me.txtUnidadUSB.Text, Me.cboSentido.SelectedValue, IIf(Me.cboDisplay.Text = "SI", 1, 0), IIf(Me.cboTeclado.Text = "SI", 1, 0),
                            IIf(Me.cboMiniTablet.Text = "SI", 1, 0), Me.cboID.Text, Me.txtPlaza.Text, IIf(Me.cboActivarCaseta.Text = "SI", 1, 0), Me._consecutivo, True)

            ' On success Inicializar reloads the grid and disables the controls, so another edit
            ' needs a new row click.
            If exc Is Nothing Then
                _mensaje = "Proceso con éxito."
                color_label = Color.DarkGreen
                Me.Inicializar()
                Me._consecutivo = 0
                Me.lblConsecutivo.Text = Me._consecutivo

            Else
                _mensaje = exc.Message
                color_label = Color.Coral
            End If
            txtEstatus.Text = _mensaje
            txtEstatus.ForeColor = color_label

            ' The log entry is written whether the save succeeded or not. It uses the carrilID and
            ' cuerpo captured before the save. If the user dataset has no table or row, the Catch
            ' below replaces the status text with that error.
            _datos.GuardarDatosLog(Me._dataSetUsuario.Tables(0).Rows(0).Item("UsuarioID").ToString(), EnumAccionLog.Editar, " edición de carril", carrilID, cuerpo)


        Catch ex As Exception
            txtEstatus.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Turns Enter (character 13) into Tab: marking the key handled stops the default Enter
    ''' behaviour, and SendKeys moves focus to the next control in tab order.
    ''' </summary>
    Private Sub SimularTab(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' DirectCast needs the sender to be a TextBox, so this handler may only be wired to text
    ''' boxes. It highlights the box and records it in _objetoTextBox.
    ''' </summary>
    Private Sub ObtenerFoco(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DirectCast(sender, TextBox).BackColor = Color.LightGoldenrodYellow
        Me._objetoTextBox = sender
    End Sub

    ''' <summary>
    ''' Restores the white background set before ObtenerFoco highlighted the box.
    ''' </summary>
    Private Sub PerderFoco(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DirectCast(sender, TextBox).BackColor = Color.White
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The order matters: CargarPlazasDeCobro fills cboID before Inicializar selects its first
    ''' item, and _datos must exist before Inicializar queries the database.
    ''' </summary>
    Private Sub frmCarril_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.PictureTeclado.Image = My.Resources.Resources.teclado
        CargarPlazasDeCobro()
        _datos = New ConexionDatos(True, 0)
        Inicializar()
    End Sub

    ''' <summary>
    ''' Clears the controls, enables them, then loads the clicked row. HabilitarCaja resets the
    ''' combos, so it has to run before LlenarDesdeGrid or it would undo the loaded values.
    ''' </summary>
    Private Sub dgvLista_Click(sender As System.Object, e As System.EventArgs) Handles dgvLista.Click
        LimpiarCaja("")
        HabilitarCaja(True)

        LlenarDesdeGrid()
    End Sub

    ''' <summary>
    ''' Reloads every Carril row, disables the controls and clears the selection marker. The text
    ''' boxes are not cleared, but HabilitarCaja resets the combos.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Dim sql_String As String
        sql_String = " Select * From Carril "
        _fuenteDatos = _datos.ObtenerFuenteDeDatos(sql_String)
        CargarGrid()
        HabilitarCaja(False)
        Me._consecutivo = 0
        Me.lblConsecutivo.Text = Me._consecutivo
    End Sub

    Private Sub btnGuardar_Click(sender As System.Object, e As System.EventArgs) Handles btnGuardar.Click
        Guardar()
    End Sub


    ''' <summary>
    ''' Opens frmTecladoCarril without blocking, passing this form to it. The position is set after
    ''' Show.
    ''' </summary>
    Private Sub PictureTeclado_Click(sender As System.Object, e As System.EventArgs) Handles PictureTeclado.Click
        Dim fr As New Administracion.frmTecladoCarril(Me)
        fr.Show()
        fr.Location = New Point(490, 250)
    End Sub

#Region "Métodos KeyPress"

    ''' <summary>
    ''' Every handler in this region only forwards the key to SimularTab, so Enter advances focus in
    ''' each of these controls.
    ''' </summary>
    Private Sub txtCarrilID_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCarrilID.KeyPress
        SimularTab(e)
    End Sub

    Private Sub txtCarrilNacional_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCarrilNacional.KeyPress
        SimularTab(e)

    End Sub

    Private Sub txtCuerpo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuerpo.KeyPress
        SimularTab(e)

    End Sub

    Private Sub txtCasetaID_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCasetaID.KeyPress
        SimularTab(e)

    End Sub

    Private Sub txtCaseta_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCaseta.KeyPress
        SimularTab(e)

    End Sub

    Private Sub txtTramoID_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTramoID.KeyPress
        SimularTab(e)

    End Sub

    Private Sub txtTramo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTramo.KeyPress
        SimularTab(e)

    End Sub

    Private Sub txtIPServidor_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIPServidor.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboAforo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboAforo.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboOperacion_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboOperacion.KeyPress
        SimularTab(e)

    End Sub

    Private Sub NumericTolerancia_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericTolerancia.KeyPress
        SimularTab(e)

    End Sub

    Private Sub txtFTP_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFTP.KeyPress
        SimularTab(e)

    End Sub

    Private Sub txtTelepeaje_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelepeaje.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboEsReversible_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboEsReversible.KeyPress
        SimularTab(e)

    End Sub

    Private Sub txtIPReversible_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIPReversible.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboEsManual_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboEsManual.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboIVA_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboIVA.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboOmitirTolerancia_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboOmitirTolerancia.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboOpcionesCorte_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboOpcionesCorte.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboValidaLogin_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboValidaLogin.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboMostrarConfiguracion_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboMostrarConfiguracion.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboForzarCorte_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboForzarCorte.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboImprimirTira_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboImprimirTira.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboEncriptarTira_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboEncriptarTira.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboPDFTira_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboPDFTira.KeyPress
        SimularTab(e)

    End Sub


    Private Sub txtIPFPLocal_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIPFPLocal.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboSolicitarFondoInicial_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboSolicitarFondoInicial.KeyPress
        SimularTab(e)

    End Sub

    Private Sub NumericTiempoEAP_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericTiempoEAP.KeyPress
        SimularTab(e)

    End Sub

    Private Sub NumericMaximoDE_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericMaximoDE.KeyPress
        SimularTab(e)

    End Sub

    Private Sub cboSolicitarAutorizacion_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboSolicitarAutorizacion.KeyPress
        SimularTab(e)

    End Sub
#End Region


#Region "Métodos GotFocus y LostFocus"


    ''' <summary>
    ''' The handlers in this region pair ObtenerFoco and PerderFoco on each text box, highlighting
    ''' the one being edited.
    ''' </summary>
    Private Sub txtCarrilNacional_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCarrilNacional.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtCarrilNacional_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCarrilNacional.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtCuerpo_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCuerpo.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtCuerpo_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCuerpo.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtCasetaID_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCasetaID.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtCasetaID_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCasetaID.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtCaseta_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCaseta.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtCaseta_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCaseta.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtTramoID_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtTramoID.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtTramoID_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtTramoID.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtTramo_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtTramo.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtTramo_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtTramo.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtIPServidor_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtIPServidor.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtIPServidor_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtIPServidor.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtFTP_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtFTP.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtFTP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtFTP.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtIPReversible_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtIPReversible.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtIPReversible_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtIPReversible.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtIPFPLocal_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtIPFPLocal.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtIPFPLocal_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtIPFPLocal.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtUnidadUSB_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtUnidadUSB.GotFocus
        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtUnidadUSB_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtUnidadUSB.LostFocus
        PerderFoco(sender, e)
    End Sub

    Private Sub txtCarrilID_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCarrilID.GotFocus
        ObtenerFoco(sender, e)

    End Sub

    Private Sub txtCarrilID_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCarrilID.LostFocus
        PerderFoco(sender, e)
    End Sub


#End Region

    ''' <summary>
    ''' Collects the distinct CasetaID and CarrilID values of Carril and passes them to
    ''' frmFiltroCarril, shown as a modal dialog. An empty _filtro after the dialog closes leaves
    ''' the grid unchanged. The Using block disposes the dialog on both paths.
    ''' </summary>
    Private Sub lblVer_Click(sender As System.Object, e As System.EventArgs) Handles lblVer.Click
        Dim dtCasetas As New DataSet
        Dim dtCarriles As New DataSet
        Dim sql_String = "select Distinct CasetaID from Carril order by CasetaID asc;"
        dtCasetas = _datos.ObtenerFuenteDeDatos(sql_String)
        sql_String = "select Distinct CarrilID from Carril order by CarrilID asc;"
        dtCarriles = _datos.ObtenerFuenteDeDatos(sql_String)


        Using frmFiltro As New frmFiltroCarril(dtCarriles, dtCasetas)
            frmFiltro.ShowDialog()

            If String.IsNullOrEmpty(frmFiltro._filtro) Then Exit Sub
            ' _filtro is run as a whole query. Its columns must follow the Carril order for
            ' LlenarDesdeGrid to read the rows correctly.
            FiltraCarriles(frmFiltro._filtro)
        End Using

    End Sub

    ''' <summary>
    ''' Runs the given query text and rebinds the grid with the result. Errors raised inside
    ''' CargarGrid are shown there, not here.
    ''' </summary>
    Private Sub FiltraCarriles(ByVal filtro As String)
        Try
            _fuenteDatos = New DataSet
            _fuenteDatos = _datos.ObtenerFuenteDeDatos(filtro)
            Me.CargarGrid()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    ''' <summary>
    ''' Reloads every Carril row. Unlike btnCancelar_Click, it leaves the controls' enabled state
    ''' and _consecutivo as they are.
    ''' </summary>
    Private Sub btnRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles btnRefrescar.Click
        Dim filtro = "Select * From Carril"
        FiltraCarriles(filtro)
    End Sub
End Class
End Namespace
