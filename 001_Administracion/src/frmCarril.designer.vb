Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCarril
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCarril))
        Me.dgvLista = New System.Windows.Forms.DataGridView()
        Me.txtEstatus = New System.Windows.Forms.TextBox()
        Me.dvLista = New System.Data.DataView()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCarrilID = New System.Windows.Forms.TextBox()
        Me.txtTramoID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CarrilNacional = New System.Windows.Forms.Label()
        Me.txtCarrilNacional = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCuerpo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCasetaID = New System.Windows.Forms.TextBox()
        Me.TramoID = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTramo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCaseta = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumericTolerancia = New System.Windows.Forms.NumericUpDown()
        Me.cboOperacion = New System.Windows.Forms.ComboBox()
        Me.cboAforo = New System.Windows.Forms.ComboBox()
        Me.txtIPServidor = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFTP = New System.Windows.Forms.TextBox()
        Me.txtTelepeaje = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtIPReversible = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboMostrarConfiguracion = New System.Windows.Forms.ComboBox()
        Me.cboValidaLogin = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtIPFPLocal = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cboSolicitarAutorizacion = New System.Windows.Forms.ComboBox()
        Me.cboEsReversible = New System.Windows.Forms.ComboBox()
        Me.NumericTiempoEAP = New System.Windows.Forms.NumericUpDown()
        Me.cboOmitirTolerancia = New System.Windows.Forms.ComboBox()
        Me.NumericMaximoDE = New System.Windows.Forms.NumericUpDown()
        Me.cboOpcionesCorte = New System.Windows.Forms.ComboBox()
        Me.cboForzarCorte = New System.Windows.Forms.ComboBox()
        Me.cboImprimirTira = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboEncriptarTira = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboPDFTira = New System.Windows.Forms.ComboBox()
        Me.cboSolicitarFondoInicial = New System.Windows.Forms.ComboBox()
        Me.cboEsManual = New System.Windows.Forms.ComboBox()
        Me.cboIVA = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboSolicitarPlacas = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboMostrarTramos = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cboMismaTarifaTramos = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cboCobrarEEL = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtUnidadUSB = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cboSentido = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cboActivarCaseta = New System.Windows.Forms.ComboBox()
        Me.lblEstatusCaseta = New System.Windows.Forms.Label()
        Me.txtPlaza = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cboID = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cboMiniTablet = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cboTeclado = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cboDisplay = New System.Windows.Forms.ComboBox()
        Me.lblConsecutivo = New System.Windows.Forms.Label()
        Me.PictureTeclado = New System.Windows.Forms.PictureBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.lblVer = New System.Windows.Forms.Label()
        Me.btnRefrescar = New System.Windows.Forms.Button()
        CType(Me.dgvLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dvLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericTolerancia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericTiempoEAP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericMaximoDE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureTeclado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvLista
        '
        Me.dgvLista.AllowUserToAddRows = False
        Me.dgvLista.AllowUserToDeleteRows = False
        Me.dgvLista.AllowUserToResizeColumns = False
        Me.dgvLista.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.dgvLista.BackgroundColor = System.Drawing.Color.White
        Me.dgvLista.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLista.GridColor = System.Drawing.Color.White
        Me.dgvLista.Location = New System.Drawing.Point(3, 2)
        Me.dgvLista.Name = "dgvLista"
        Me.dgvLista.RowHeadersWidth = 51
        Me.dgvLista.RowTemplate.Height = 30
        Me.dgvLista.Size = New System.Drawing.Size(1142, 115)
        Me.dgvLista.TabIndex = 19
        '
        'txtEstatus
        '
        Me.txtEstatus.BackColor = System.Drawing.Color.White
        Me.txtEstatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstatus.ForeColor = System.Drawing.Color.Red
        Me.txtEstatus.Location = New System.Drawing.Point(214, 123)
        Me.txtEstatus.Multiline = True
        Me.txtEstatus.Name = "txtEstatus"
        Me.txtEstatus.Size = New System.Drawing.Size(282, 47)
        Me.txtEstatus.TabIndex = 27
        Me.txtEstatus.Text = "asdasdasd"
        '
        'dvLista
        '
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(4, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(0, 25)
        Me.Label12.TabIndex = 28
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(4, 136)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 25)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "ID:"
        '
        'txtCarrilID
        '
        Me.txtCarrilID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCarrilID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarrilID.Location = New System.Drawing.Point(117, 10)
        Me.txtCarrilID.MaxLength = 6
        Me.txtCarrilID.Name = "txtCarrilID"
        Me.txtCarrilID.Size = New System.Drawing.Size(209, 30)
        Me.txtCarrilID.TabIndex = 0
        '
        'txtTramoID
        '
        Me.txtTramoID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTramoID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTramoID.Location = New System.Drawing.Point(117, 174)
        Me.txtTramoID.MaxLength = 6
        Me.txtTramoID.Name = "txtTramoID"
        Me.txtTramoID.Size = New System.Drawing.Size(209, 30)
        Me.txtTramoID.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 25)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "CarrilID:"
        '
        'CarrilNacional
        '
        Me.CarrilNacional.AutoSize = True
        Me.CarrilNacional.Location = New System.Drawing.Point(7, 47)
        Me.CarrilNacional.Name = "CarrilNacional"
        Me.CarrilNacional.Size = New System.Drawing.Size(83, 25)
        Me.CarrilNacional.TabIndex = 3
        Me.CarrilNacional.Text = "CarrilNa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtCarrilNacional
        '
        Me.txtCarrilNacional.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCarrilNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarrilNacional.Location = New System.Drawing.Point(116, 42)
        Me.txtCarrilNacional.MaxLength = 15
        Me.txtCarrilNacional.Name = "txtCarrilNacional"
        Me.txtCarrilNacional.Size = New System.Drawing.Size(209, 30)
        Me.txtCarrilNacional.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 25)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "CasetaID:"
        '
        'txtCuerpo
        '
        Me.txtCuerpo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCuerpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCuerpo.Location = New System.Drawing.Point(116, 74)
        Me.txtCuerpo.MaxLength = 1
        Me.txtCuerpo.Name = "txtCuerpo"
        Me.txtCuerpo.Size = New System.Drawing.Size(209, 30)
        Me.txtCuerpo.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 25)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Cuerpo:"
        '
        'txtCasetaID
        '
        Me.txtCasetaID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCasetaID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCasetaID.Location = New System.Drawing.Point(116, 107)
        Me.txtCasetaID.MaxLength = 15
        Me.txtCasetaID.Name = "txtCasetaID"
        Me.txtCasetaID.Size = New System.Drawing.Size(209, 30)
        Me.txtCasetaID.TabIndex = 4
        '
        'TramoID
        '
        Me.TramoID.AutoSize = True
        Me.TramoID.Location = New System.Drawing.Point(14, 177)
        Me.TramoID.Name = "TramoID"
        Me.TramoID.Size = New System.Drawing.Size(94, 25)
        Me.TramoID.TabIndex = 10
        Me.TramoID.Text = "TramoID:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 207)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 25)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Tramo:"
        '
        'txtTramo
        '
        Me.txtTramo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTramo.Location = New System.Drawing.Point(117, 207)
        Me.txtTramo.MaxLength = 50
        Me.txtTramo.Name = "txtTramo"
        Me.txtTramo.Size = New System.Drawing.Size(210, 30)
        Me.txtTramo.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 25)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Caseta:"
        '
        'txtCaseta
        '
        Me.txtCaseta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCaseta.Location = New System.Drawing.Point(116, 141)
        Me.txtCaseta.MaxLength = 50
        Me.txtCaseta.Name = "txtCaseta"
        Me.txtCaseta.Size = New System.Drawing.Size(347, 30)
        Me.txtCaseta.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(-4, 244)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 25)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "IP Servidor:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(43, 278)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 25)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Aforo:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 313)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 25)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Operacion:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 346)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(110, 25)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Tolerancia:"
        '
        'NumericTolerancia
        '
        Me.NumericTolerancia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericTolerancia.Location = New System.Drawing.Point(119, 341)
        Me.NumericTolerancia.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericTolerancia.Name = "NumericTolerancia"
        Me.NumericTolerancia.Size = New System.Drawing.Size(207, 30)
        Me.NumericTolerancia.TabIndex = 11
        '
        'cboOperacion
        '
        Me.cboOperacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOperacion.FormattingEnabled = True
        Me.cboOperacion.Items.AddRange(New Object() {"Modal", "MultiModal", "Telepeaje", "Emergente", "Anticipado"})
        Me.cboOperacion.Location = New System.Drawing.Point(118, 305)
        Me.cboOperacion.Name = "cboOperacion"
        Me.cboOperacion.Size = New System.Drawing.Size(208, 33)
        Me.cboOperacion.TabIndex = 10
        '
        'cboAforo
        '
        Me.cboAforo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAforo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAforo.FormattingEnabled = True
        Me.cboAforo.Items.AddRange(New Object() {"PRE", "POS"})
        Me.cboAforo.Location = New System.Drawing.Point(118, 270)
        Me.cboAforo.Name = "cboAforo"
        Me.cboAforo.Size = New System.Drawing.Size(208, 33)
        Me.cboAforo.TabIndex = 9
        '
        'txtIPServidor
        '
        Me.txtIPServidor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIPServidor.Location = New System.Drawing.Point(117, 239)
        Me.txtIPServidor.MaxLength = 50
        Me.txtIPServidor.Name = "txtIPServidor"
        Me.txtIPServidor.Size = New System.Drawing.Size(208, 30)
        Me.txtIPServidor.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(56, 377)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 25)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "FTP:"
        '
        'txtFTP
        '
        Me.txtFTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFTP.Location = New System.Drawing.Point(119, 372)
        Me.txtFTP.MaxLength = 50
        Me.txtFTP.Name = "txtFTP"
        Me.txtFTP.Size = New System.Drawing.Size(208, 30)
        Me.txtFTP.TabIndex = 12
        '
        'txtTelepeaje
        '
        Me.txtTelepeaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelepeaje.Location = New System.Drawing.Point(120, 406)
        Me.txtTelepeaje.MaxLength = 50
        Me.txtTelepeaje.Name = "txtTelepeaje"
        Me.txtTelepeaje.Size = New System.Drawing.Size(208, 30)
        Me.txtTelepeaje.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 409)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(91, 25)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "IP Telep:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(331, 15)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(130, 25)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "Es reversible:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(331, 48)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(132, 25)
        Me.Label25.TabIndex = 36
        Me.Label25.Text = "IP Reversible:"
        '
        'txtIPReversible
        '
        Me.txtIPReversible.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIPReversible.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIPReversible.Location = New System.Drawing.Point(486, 43)
        Me.txtIPReversible.MaxLength = 15
        Me.txtIPReversible.Name = "txtIPReversible"
        Me.txtIPReversible.Size = New System.Drawing.Size(204, 30)
        Me.txtIPReversible.TabIndex = 15
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(331, 110)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 25)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = "IVA:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(331, 79)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(111, 25)
        Me.Label23.TabIndex = 44
        Me.Label23.Text = "Es Manual:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(331, 177)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(158, 24)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "Omitir Tolerancia:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(689, 169)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(114, 25)
        Me.Label21.TabIndex = 50
        Me.Label21.Text = "MaximoDE:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(689, 138)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(126, 25)
        Me.Label20.TabIndex = 52
        Me.Label20.Text = "RetarpoEAP:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(331, 245)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(132, 25)
        Me.Label19.TabIndex = 53
        Me.Label19.Text = "MostrarCorte:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(331, 274)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(121, 25)
        Me.Label18.TabIndex = 54
        Me.Label18.Text = "ValidaLogin:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(331, 309)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(139, 25)
        Me.Label17.TabIndex = 55
        Me.Label17.Text = "Configuracion:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(331, 343)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(122, 25)
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "ForzarCorte:"
        '
        'cboMostrarConfiguracion
        '
        Me.cboMostrarConfiguracion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMostrarConfiguracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMostrarConfiguracion.FormattingEnabled = True
        Me.cboMostrarConfiguracion.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboMostrarConfiguracion.Location = New System.Drawing.Point(486, 306)
        Me.cboMostrarConfiguracion.Name = "cboMostrarConfiguracion"
        Me.cboMostrarConfiguracion.Size = New System.Drawing.Size(121, 33)
        Me.cboMostrarConfiguracion.TabIndex = 21
        '
        'cboValidaLogin
        '
        Me.cboValidaLogin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboValidaLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboValidaLogin.FormattingEnabled = True
        Me.cboValidaLogin.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboValidaLogin.Location = New System.Drawing.Point(486, 271)
        Me.cboValidaLogin.Name = "cboValidaLogin"
        Me.cboValidaLogin.Size = New System.Drawing.Size(121, 33)
        Me.cboValidaLogin.TabIndex = 20
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(331, 378)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 25)
        Me.Label15.TabIndex = 57
        Me.Label15.Text = "ImprimirTira:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(696, 36)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(108, 25)
        Me.Label38.TabIndex = 62
        Me.Label38.Text = "IPFPLocal:"
        '
        'txtIPFPLocal
        '
        Me.txtIPFPLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIPFPLocal.Location = New System.Drawing.Point(718, 61)
        Me.txtIPFPLocal.MaxLength = 15
        Me.txtIPFPLocal.Name = "txtIPFPLocal"
        Me.txtIPFPLocal.Size = New System.Drawing.Size(235, 30)
        Me.txtIPFPLocal.TabIndex = 26
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(689, 98)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(143, 25)
        Me.Label36.TabIndex = 70
        Me.Label36.Text = "SolicitarFondo:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(613, 202)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(202, 24)
        Me.Label31.TabIndex = 80
        Me.Label31.Text = "Requiere Autorización:"
        '
        'cboSolicitarAutorizacion
        '
        Me.cboSolicitarAutorizacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSolicitarAutorizacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSolicitarAutorizacion.FormattingEnabled = True
        Me.cboSolicitarAutorizacion.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboSolicitarAutorizacion.Location = New System.Drawing.Point(827, 199)
        Me.cboSolicitarAutorizacion.Name = "cboSolicitarAutorizacion"
        Me.cboSolicitarAutorizacion.Size = New System.Drawing.Size(127, 33)
        Me.cboSolicitarAutorizacion.TabIndex = 30
        '
        'cboEsReversible
        '
        Me.cboEsReversible.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEsReversible.FormattingEnabled = True
        Me.cboEsReversible.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboEsReversible.Location = New System.Drawing.Point(486, 7)
        Me.cboEsReversible.Name = "cboEsReversible"
        Me.cboEsReversible.Size = New System.Drawing.Size(121, 33)
        Me.cboEsReversible.TabIndex = 14
        '
        'NumericTiempoEAP
        '
        Me.NumericTiempoEAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericTiempoEAP.Location = New System.Drawing.Point(827, 132)
        Me.NumericTiempoEAP.Name = "NumericTiempoEAP"
        Me.NumericTiempoEAP.Size = New System.Drawing.Size(126, 30)
        Me.NumericTiempoEAP.TabIndex = 28
        '
        'cboOmitirTolerancia
        '
        Me.cboOmitirTolerancia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOmitirTolerancia.FormattingEnabled = True
        Me.cboOmitirTolerancia.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboOmitirTolerancia.Location = New System.Drawing.Point(486, 165)
        Me.cboOmitirTolerancia.Name = "cboOmitirTolerancia"
        Me.cboOmitirTolerancia.Size = New System.Drawing.Size(121, 33)
        Me.cboOmitirTolerancia.TabIndex = 18
        '
        'NumericMaximoDE
        '
        Me.NumericMaximoDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericMaximoDE.Location = New System.Drawing.Point(827, 167)
        Me.NumericMaximoDE.Name = "NumericMaximoDE"
        Me.NumericMaximoDE.Size = New System.Drawing.Size(126, 30)
        Me.NumericMaximoDE.TabIndex = 29
        '
        'cboOpcionesCorte
        '
        Me.cboOpcionesCorte.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpcionesCorte.FormattingEnabled = True
        Me.cboOpcionesCorte.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboOpcionesCorte.Location = New System.Drawing.Point(486, 237)
        Me.cboOpcionesCorte.Name = "cboOpcionesCorte"
        Me.cboOpcionesCorte.Size = New System.Drawing.Size(121, 33)
        Me.cboOpcionesCorte.TabIndex = 19
        '
        'cboForzarCorte
        '
        Me.cboForzarCorte.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboForzarCorte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboForzarCorte.FormattingEnabled = True
        Me.cboForzarCorte.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboForzarCorte.Location = New System.Drawing.Point(486, 342)
        Me.cboForzarCorte.Name = "cboForzarCorte"
        Me.cboForzarCorte.Size = New System.Drawing.Size(121, 33)
        Me.cboForzarCorte.TabIndex = 22
        '
        'cboImprimirTira
        '
        Me.cboImprimirTira.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImprimirTira.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboImprimirTira.FormattingEnabled = True
        Me.cboImprimirTira.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboImprimirTira.Location = New System.Drawing.Point(487, 378)
        Me.cboImprimirTira.Name = "cboImprimirTira"
        Me.cboImprimirTira.Size = New System.Drawing.Size(121, 33)
        Me.cboImprimirTira.TabIndex = 23
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(331, 413)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(129, 25)
        Me.Label14.TabIndex = 92
        Me.Label14.Text = "EncriptarTira:"
        '
        'cboEncriptarTira
        '
        Me.cboEncriptarTira.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEncriptarTira.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEncriptarTira.FormattingEnabled = True
        Me.cboEncriptarTira.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboEncriptarTira.Location = New System.Drawing.Point(487, 413)
        Me.cboEncriptarTira.Name = "cboEncriptarTira"
        Me.cboEncriptarTira.Size = New System.Drawing.Size(121, 33)
        Me.cboEncriptarTira.TabIndex = 24
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(689, 8)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(96, 25)
        Me.Label39.TabIndex = 94
        Me.Label39.Text = "PDF Tira:"
        '
        'cboPDFTira
        '
        Me.cboPDFTira.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPDFTira.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPDFTira.FormattingEnabled = True
        Me.cboPDFTira.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboPDFTira.Location = New System.Drawing.Point(827, 5)
        Me.cboPDFTira.Name = "cboPDFTira"
        Me.cboPDFTira.Size = New System.Drawing.Size(127, 33)
        Me.cboPDFTira.TabIndex = 25
        '
        'cboSolicitarFondoInicial
        '
        Me.cboSolicitarFondoInicial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSolicitarFondoInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSolicitarFondoInicial.FormattingEnabled = True
        Me.cboSolicitarFondoInicial.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboSolicitarFondoInicial.Location = New System.Drawing.Point(827, 95)
        Me.cboSolicitarFondoInicial.Name = "cboSolicitarFondoInicial"
        Me.cboSolicitarFondoInicial.Size = New System.Drawing.Size(127, 33)
        Me.cboSolicitarFondoInicial.TabIndex = 27
        '
        'cboEsManual
        '
        Me.cboEsManual.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEsManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEsManual.FormattingEnabled = True
        Me.cboEsManual.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboEsManual.Location = New System.Drawing.Point(486, 74)
        Me.cboEsManual.Name = "cboEsManual"
        Me.cboEsManual.Size = New System.Drawing.Size(121, 33)
        Me.cboEsManual.TabIndex = 16
        '
        'cboIVA
        '
        Me.cboIVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIVA.FormattingEnabled = True
        Me.cboIVA.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.cboIVA.Location = New System.Drawing.Point(487, 107)
        Me.cboIVA.Name = "cboIVA"
        Me.cboIVA.Size = New System.Drawing.Size(121, 33)
        Me.cboIVA.TabIndex = 16
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(612, 238)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(140, 24)
        Me.Label28.TabIndex = 96
        Me.Label28.Text = "Solicitar Placas:"
        '
        'cboSolicitarPlacas
        '
        Me.cboSolicitarPlacas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSolicitarPlacas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSolicitarPlacas.FormattingEnabled = True
        Me.cboSolicitarPlacas.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboSolicitarPlacas.Location = New System.Drawing.Point(826, 235)
        Me.cboSolicitarPlacas.Name = "cboSolicitarPlacas"
        Me.cboSolicitarPlacas.Size = New System.Drawing.Size(127, 33)
        Me.cboSolicitarPlacas.TabIndex = 95
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(612, 274)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(141, 24)
        Me.Label29.TabIndex = 98
        Me.Label29.Text = "MostrarTramos:"
        '
        'cboMostrarTramos
        '
        Me.cboMostrarTramos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMostrarTramos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMostrarTramos.FormattingEnabled = True
        Me.cboMostrarTramos.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboMostrarTramos.Location = New System.Drawing.Point(826, 271)
        Me.cboMostrarTramos.Name = "cboMostrarTramos"
        Me.cboMostrarTramos.Size = New System.Drawing.Size(127, 33)
        Me.cboMostrarTramos.TabIndex = 97
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(612, 312)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(180, 24)
        Me.Label30.TabIndex = 100
        Me.Label30.Text = "MismaTarifaTramos:"
        '
        'cboMismaTarifaTramos
        '
        Me.cboMismaTarifaTramos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMismaTarifaTramos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMismaTarifaTramos.FormattingEnabled = True
        Me.cboMismaTarifaTramos.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboMismaTarifaTramos.Location = New System.Drawing.Point(826, 309)
        Me.cboMismaTarifaTramos.Name = "cboMismaTarifaTramos"
        Me.cboMismaTarifaTramos.Size = New System.Drawing.Size(127, 33)
        Me.cboMismaTarifaTramos.TabIndex = 99
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(612, 349)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(113, 24)
        Me.Label32.TabIndex = 102
        Me.Label32.Text = "Cobrar EEL:"
        '
        'cboCobrarEEL
        '
        Me.cboCobrarEEL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCobrarEEL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCobrarEEL.FormattingEnabled = True
        Me.cboCobrarEEL.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboCobrarEEL.Location = New System.Drawing.Point(826, 346)
        Me.cboCobrarEEL.Name = "cboCobrarEEL"
        Me.cboCobrarEEL.Size = New System.Drawing.Size(127, 33)
        Me.cboCobrarEEL.TabIndex = 101
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(612, 387)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(153, 24)
        Me.Label33.TabIndex = 104
        Me.Label33.Text = "Unidad Extraible:"
        '
        'txtUnidadUSB
        '
        Me.txtUnidadUSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidadUSB.Location = New System.Drawing.Point(771, 385)
        Me.txtUnidadUSB.MaxLength = 50
        Me.txtUnidadUSB.Name = "txtUnidadUSB"
        Me.txtUnidadUSB.Size = New System.Drawing.Size(183, 30)
        Me.txtUnidadUSB.TabIndex = 105
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(686, 422)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(79, 24)
        Me.Label34.TabIndex = 107
        Me.Label34.Text = "Sentido:"
        '
        'cboSentido
        '
        Me.cboSentido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSentido.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSentido.FormattingEnabled = True
        Me.cboSentido.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboSentido.Location = New System.Drawing.Point(827, 421)
        Me.cboSentido.Name = "cboSentido"
        Me.cboSentido.Size = New System.Drawing.Size(127, 33)
        Me.cboSentido.TabIndex = 106
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(26, 449)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(84, 25)
        Me.Label35.TabIndex = 109
        Me.Label35.Text = "Mostrar:"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cboActivarCaseta)
        Me.Panel1.Controls.Add(Me.lblEstatusCaseta)
        Me.Panel1.Controls.Add(Me.txtPlaza)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.cboID)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.cboMiniTablet)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.cboTeclado)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.cboDisplay)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.cboSentido)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.txtUnidadUSB)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.cboCobrarEEL)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.cboMismaTarifaTramos)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.cboMostrarTramos)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.cboSolicitarPlacas)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.cboIVA)
        Me.Panel1.Controls.Add(Me.cboEsManual)
        Me.Panel1.Controls.Add(Me.cboSolicitarFondoInicial)
        Me.Panel1.Controls.Add(Me.cboPDFTira)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.cboEncriptarTira)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.cboImprimirTira)
        Me.Panel1.Controls.Add(Me.cboForzarCorte)
        Me.Panel1.Controls.Add(Me.cboOpcionesCorte)
        Me.Panel1.Controls.Add(Me.NumericMaximoDE)
        Me.Panel1.Controls.Add(Me.cboOmitirTolerancia)
        Me.Panel1.Controls.Add(Me.NumericTiempoEAP)
        Me.Panel1.Controls.Add(Me.cboEsReversible)
        Me.Panel1.Controls.Add(Me.cboSolicitarAutorizacion)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.txtIPFPLocal)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.cboValidaLogin)
        Me.Panel1.Controls.Add(Me.cboMostrarConfiguracion)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.txtIPReversible)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtTelepeaje)
        Me.Panel1.Controls.Add(Me.txtFTP)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtIPServidor)
        Me.Panel1.Controls.Add(Me.cboAforo)
        Me.Panel1.Controls.Add(Me.cboOperacion)
        Me.Panel1.Controls.Add(Me.NumericTolerancia)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtCaseta)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtTramo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TramoID)
        Me.Panel1.Controls.Add(Me.txtCasetaID)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtCuerpo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtCarrilNacional)
        Me.Panel1.Controls.Add(Me.CarrilNacional)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtTramoID)
        Me.Panel1.Controls.Add(Me.txtCarrilID)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(6, 174)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(974, 495)
        Me.Panel1.TabIndex = 18
        '
        'cboActivarCaseta
        '
        Me.cboActivarCaseta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActivarCaseta.FormattingEnabled = True
        Me.cboActivarCaseta.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboActivarCaseta.Location = New System.Drawing.Point(486, 201)
        Me.cboActivarCaseta.Name = "cboActivarCaseta"
        Me.cboActivarCaseta.Size = New System.Drawing.Size(121, 33)
        Me.cboActivarCaseta.TabIndex = 121
        '
        'lblEstatusCaseta
        '
        Me.lblEstatusCaseta.AutoSize = True
        Me.lblEstatusCaseta.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstatusCaseta.Location = New System.Drawing.Point(333, 212)
        Me.lblEstatusCaseta.Name = "lblEstatusCaseta"
        Me.lblEstatusCaseta.Size = New System.Drawing.Size(133, 24)
        Me.lblEstatusCaseta.TabIndex = 120
        Me.lblEstatusCaseta.Text = "Activar Caseta:"
        '
        'txtPlaza
        '
        Me.txtPlaza.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPlaza.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaza.Location = New System.Drawing.Point(770, 460)
        Me.txtPlaza.MaxLength = 50
        Me.txtPlaza.Name = "txtPlaza"
        Me.txtPlaza.Size = New System.Drawing.Size(183, 30)
        Me.txtPlaza.TabIndex = 119
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(704, 458)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(60, 24)
        Me.Label43.TabIndex = 118
        Me.Label43.Text = "Plaza:"
        '
        'cboID
        '
        Me.cboID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboID.FormattingEnabled = True
        Me.cboID.Location = New System.Drawing.Point(573, 449)
        Me.cboID.Name = "cboID"
        Me.cboID.Size = New System.Drawing.Size(59, 33)
        Me.cboID.TabIndex = 117
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(552, 453)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(32, 24)
        Me.Label42.TabIndex = 116
        Me.Label42.Text = "ID:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(398, 449)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(109, 25)
        Me.Label41.TabIndex = 115
        Me.Label41.Text = "MiniTablet:"
        '
        'cboMiniTablet
        '
        Me.cboMiniTablet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMiniTablet.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMiniTablet.FormattingEnabled = True
        Me.cboMiniTablet.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboMiniTablet.Location = New System.Drawing.Point(486, 449)
        Me.cboMiniTablet.Name = "cboMiniTablet"
        Me.cboMiniTablet.Size = New System.Drawing.Size(59, 33)
        Me.cboMiniTablet.TabIndex = 114
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(253, 449)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 25)
        Me.Label40.TabIndex = 113
        Me.Label40.Text = "Teclado:"
        '
        'cboTeclado
        '
        Me.cboTeclado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTeclado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTeclado.FormattingEnabled = True
        Me.cboTeclado.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboTeclado.Location = New System.Drawing.Point(325, 449)
        Me.cboTeclado.Name = "cboTeclado"
        Me.cboTeclado.Size = New System.Drawing.Size(59, 33)
        Me.cboTeclado.TabIndex = 112
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(109, 449)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(82, 25)
        Me.Label37.TabIndex = 111
        Me.Label37.Text = "Display:"
        '
        'cboDisplay
        '
        Me.cboDisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDisplay.FormattingEnabled = True
        Me.cboDisplay.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboDisplay.Location = New System.Drawing.Point(176, 446)
        Me.cboDisplay.Name = "cboDisplay"
        Me.cboDisplay.Size = New System.Drawing.Size(59, 33)
        Me.cboDisplay.TabIndex = 110
        '
        'lblConsecutivo
        '
        Me.lblConsecutivo.AutoSize = True
        Me.lblConsecutivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConsecutivo.ForeColor = System.Drawing.Color.Green
        Me.lblConsecutivo.Location = New System.Drawing.Point(39, 136)
        Me.lblConsecutivo.Name = "lblConsecutivo"
        Me.lblConsecutivo.Size = New System.Drawing.Size(23, 25)
        Me.lblConsecutivo.TabIndex = 65
        Me.lblConsecutivo.Text = "0"
        '
        'PictureTeclado
        '
        Me.PictureTeclado.Image = My.Resources.Resources.teclado
        Me.PictureTeclado.Location = New System.Drawing.Point(505, 129)
        Me.PictureTeclado.Name = "PictureTeclado"
        Me.PictureTeclado.Size = New System.Drawing.Size(47, 40)
        Me.PictureTeclado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureTeclado.TabIndex = 64
        Me.PictureTeclado.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Red
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Image = My.Resources.Resources.delete
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClose.Location = New System.Drawing.Point(846, 123)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(134, 46)
        Me.btnClose.TabIndex = 23
        Me.btnClose.Text = "Salir"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnGuardar
        '
        Me.btnGuardar.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGuardar.FlatAppearance.BorderSize = 0
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardar.ForeColor = System.Drawing.Color.White
        Me.btnGuardar.Image = My.Resources.Resources.save
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGuardar.Location = New System.Drawing.Point(580, 123)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(111, 47)
        Me.btnGuardar.TabIndex = 32
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardar.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Red
        Me.btnCancelar.FlatAppearance.BorderSize = 0
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.White
        Me.btnCancelar.Image = My.Resources.Resources.thumbs_down
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelar.Location = New System.Drawing.Point(719, 123)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(106, 47)
        Me.btnCancelar.TabIndex = 31
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVer.Location = New System.Drawing.Point(83, 131)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(59, 32)
        Me.lblVer.TabIndex = 66
        Me.lblVer.Text = "Ver"
        '
        'btnRefrescar
        '
        Me.btnRefrescar.Image = CType(resources.GetObject("btnRefrescar.Image"), System.Drawing.Image)
        Me.btnRefrescar.Location = New System.Drawing.Point(148, 128)
        Me.btnRefrescar.Name = "btnRefrescar"
        Me.btnRefrescar.Size = New System.Drawing.Size(55, 35)
        Me.btnRefrescar.TabIndex = 67
        Me.btnRefrescar.UseVisualStyleBackColor = True
        '
        'frmCarril
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(15.0!, 30.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1157, 685)
        Me.Controls.Add(Me.btnRefrescar)
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.lblConsecutivo)
        Me.Controls.Add(Me.PictureTeclado)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtEstatus)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.dgvLista)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.Name = "frmCarril"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDatosCobro"
        CType(Me.dgvLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dvLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericTolerancia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericTiempoEAP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericMaximoDE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureTeclado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents dgvLista As System.Windows.Forms.DataGridView
    Friend WithEvents txtEstatus As System.Windows.Forms.TextBox
    Friend WithEvents dvLista As System.Data.DataView
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents PictureTeclado As System.Windows.Forms.PictureBox
    Friend WithEvents txtCarrilID As System.Windows.Forms.TextBox
    Friend WithEvents txtTramoID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CarrilNacional As System.Windows.Forms.Label
    Friend WithEvents txtCarrilNacional As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCuerpo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCasetaID As System.Windows.Forms.TextBox
    Friend WithEvents TramoID As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTramo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCaseta As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NumericTolerancia As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboOperacion As System.Windows.Forms.ComboBox
    Friend WithEvents cboAforo As System.Windows.Forms.ComboBox
    Friend WithEvents txtIPServidor As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFTP As System.Windows.Forms.TextBox
    Friend WithEvents txtTelepeaje As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtIPReversible As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboMostrarConfiguracion As System.Windows.Forms.ComboBox
    Friend WithEvents cboValidaLogin As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtIPFPLocal As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cboSolicitarAutorizacion As System.Windows.Forms.ComboBox
    Friend WithEvents cboEsReversible As System.Windows.Forms.ComboBox
    Friend WithEvents NumericTiempoEAP As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboOmitirTolerancia As System.Windows.Forms.ComboBox
    Friend WithEvents NumericMaximoDE As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboOpcionesCorte As System.Windows.Forms.ComboBox
    Friend WithEvents cboForzarCorte As System.Windows.Forms.ComboBox
    Friend WithEvents cboImprimirTira As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboEncriptarTira As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cboPDFTira As System.Windows.Forms.ComboBox
    Friend WithEvents cboSolicitarFondoInicial As System.Windows.Forms.ComboBox
    Friend WithEvents cboEsManual As System.Windows.Forms.ComboBox
    Friend WithEvents cboIVA As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cboSolicitarPlacas As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cboMostrarTramos As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cboMismaTarifaTramos As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cboCobrarEEL As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtUnidadUSB As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cboSentido As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cboDisplay As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cboMiniTablet As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cboTeclado As System.Windows.Forms.ComboBox
    Friend WithEvents cboID As System.Windows.Forms.ComboBox
    Friend WithEvents txtPlaza As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cboActivarCaseta As System.Windows.Forms.ComboBox
    Friend WithEvents lblEstatusCaseta As System.Windows.Forms.Label
    Friend WithEvents lblConsecutivo As System.Windows.Forms.Label
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents btnRefrescar As System.Windows.Forms.Button

End Class
End Namespace
