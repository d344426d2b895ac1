Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDomicilio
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cboEstatus = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPlacas = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.cboMunicipio = New System.Windows.Forms.ComboBox()
        Me.txtInterior = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtExterior = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtColonia = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCalle = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.PictureTeclado = New System.Windows.Forms.PictureBox()
        Me.lblUsuarioID = New System.Windows.Forms.Label()
        Me.lblUsuarioNombre = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnBuscarINE = New System.Windows.Forms.Button()
        Me.txtComprobanteINE = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnBuscarDomicilio = New System.Windows.Forms.Button()
        Me.txtComprobanteDomicilio = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dgvLista = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureTeclado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cboEstatus)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtPlacas)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtEmail)
        Me.Panel1.Controls.Add(Me.cboMunicipio)
        Me.Panel1.Controls.Add(Me.txtInterior)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtExterior)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtColonia)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtCalle)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtTelefono)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(12, 46)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(961, 239)
        Me.Panel1.TabIndex = 2
        '
        'cboEstatus
        '
        Me.cboEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEstatus.FormattingEnabled = True
        Me.cboEstatus.Items.AddRange(New Object() {"Alta", "Baja"})
        Me.cboEstatus.Location = New System.Drawing.Point(636, 173)
        Me.cboEstatus.Name = "cboEstatus"
        Me.cboEstatus.Size = New System.Drawing.Size(290, 38)
        Me.cboEstatus.TabIndex = 27
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(513, 182)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 29)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Estatus:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(1, 191)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 29)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Vehiculo:"
        '
        'txtPlacas
        '
        Me.txtPlacas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPlacas.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlacas.Location = New System.Drawing.Point(133, 173)
        Me.txtPlacas.MaxLength = 20
        Me.txtPlacas.Multiline = True
        Me.txtPlacas.Name = "txtPlacas"
        Me.txtPlacas.Size = New System.Drawing.Size(374, 49)
        Me.txtPlacas.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 162)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 29)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Placas"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(514, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 29)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Email:"
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(636, 118)
        Me.txtEmail.MaxLength = 30
        Me.txtEmail.Multiline = True
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(290, 49)
        Me.txtEmail.TabIndex = 9
        '
        'cboMunicipio
        '
        Me.cboMunicipio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMunicipio.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMunicipio.FormattingEnabled = True
        Me.cboMunicipio.Location = New System.Drawing.Point(636, 74)
        Me.cboMunicipio.Name = "cboMunicipio"
        Me.cboMunicipio.Size = New System.Drawing.Size(290, 38)
        Me.cboMunicipio.TabIndex = 8
        '
        'txtInterior
        '
        Me.txtInterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterior.Location = New System.Drawing.Point(825, 10)
        Me.txtInterior.MaxLength = 5
        Me.txtInterior.Multiline = True
        Me.txtInterior.Name = "txtInterior"
        Me.txtInterior.Size = New System.Drawing.Size(101, 49)
        Me.txtInterior.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(737, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 29)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Interior:"
        '
        'txtExterior
        '
        Me.txtExterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExterior.Location = New System.Drawing.Point(636, 10)
        Me.txtExterior.MaxLength = 5
        Me.txtExterior.Multiline = True
        Me.txtExterior.Name = "txtExterior"
        Me.txtExterior.Size = New System.Drawing.Size(95, 49)
        Me.txtExterior.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(516, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 29)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Exterior:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 29)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Telefono:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 29)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Colonia:"
        '
        'txtColonia
        '
        Me.txtColonia.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColonia.Location = New System.Drawing.Point(131, 63)
        Me.txtColonia.MaxLength = 50
        Me.txtColonia.Multiline = True
        Me.txtColonia.Name = "txtColonia"
        Me.txtColonia.Size = New System.Drawing.Size(376, 49)
        Me.txtColonia.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(513, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 29)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Municipio:"
        '
        'txtCalle
        '
        Me.txtCalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCalle.Location = New System.Drawing.Point(131, 8)
        Me.txtCalle.MaxLength = 50
        Me.txtCalle.Multiline = True
        Me.txtCalle.Name = "txtCalle"
        Me.txtCalle.Size = New System.Drawing.Size(376, 49)
        Me.txtCalle.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 29)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Calle:"
        '
        'txtTelefono
        '
        Me.txtTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefono.Location = New System.Drawing.Point(131, 118)
        Me.txtTelefono.MaxLength = 50
        Me.txtTelefono.Multiline = True
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(376, 49)
        Me.txtTelefono.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(123, 29)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Domicilio"
        '
        'btnGuardar
        '
        Me.btnGuardar.BackColor = System.Drawing.Color.Green
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardar.Location = New System.Drawing.Point(992, 160)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(110, 54)
        Me.btnGuardar.TabIndex = 12
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(992, 235)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 54)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Cancelar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Gold
        Me.Label26.Location = New System.Drawing.Point(988, 41)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(106, 20)
        Me.Label26.TabIndex = 57
        Me.Label26.Text = "Ver Teclado"
        '
        'PictureTeclado
        '
        Me.PictureTeclado.Image = My.Resources.Resources.teclado
        Me.PictureTeclado.Location = New System.Drawing.Point(1013, 55)
        Me.PictureTeclado.Name = "PictureTeclado"
        Me.PictureTeclado.Size = New System.Drawing.Size(47, 37)
        Me.PictureTeclado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureTeclado.TabIndex = 56
        Me.PictureTeclado.TabStop = False
        '
        'lblUsuarioID
        '
        Me.lblUsuarioID.AutoSize = True
        Me.lblUsuarioID.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblUsuarioID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuarioID.Location = New System.Drawing.Point(520, 16)
        Me.lblUsuarioID.Name = "lblUsuarioID"
        Me.lblUsuarioID.Size = New System.Drawing.Size(83, 25)
        Me.lblUsuarioID.TabIndex = 59
        Me.lblUsuarioID.Text = "usuario"
        '
        'lblUsuarioNombre
        '
        Me.lblUsuarioNombre.AutoSize = True
        Me.lblUsuarioNombre.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblUsuarioNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuarioNombre.Location = New System.Drawing.Point(594, 16)
        Me.lblUsuarioNombre.Name = "lblUsuarioNombre"
        Me.lblUsuarioNombre.Size = New System.Drawing.Size(158, 25)
        Me.lblUsuarioNombre.TabIndex = 60
        Me.lblUsuarioNombre.Text = "usuarioNombre"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnBuscarINE)
        Me.Panel2.Controls.Add(Me.txtComprobanteINE)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.btnBuscarDomicilio)
        Me.Panel2.Controls.Add(Me.txtComprobanteDomicilio)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(12, 322)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(961, 136)
        Me.Panel2.TabIndex = 26
        '
        'btnBuscarINE
        '
        Me.btnBuscarINE.BackColor = System.Drawing.Color.Green
        Me.btnBuscarINE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBuscarINE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarINE.Location = New System.Drawing.Point(891, 62)
        Me.btnBuscarINE.Name = "btnBuscarINE"
        Me.btnBuscarINE.Size = New System.Drawing.Size(63, 47)
        Me.btnBuscarINE.TabIndex = 11
        Me.btnBuscarINE.Text = ".:"
        Me.btnBuscarINE.UseVisualStyleBackColor = False
        '
        'txtComprobanteINE
        '
        Me.txtComprobanteINE.Enabled = False
        Me.txtComprobanteINE.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComprobanteINE.Location = New System.Drawing.Point(131, 63)
        Me.txtComprobanteINE.MaxLength = 15
        Me.txtComprobanteINE.Multiline = True
        Me.txtComprobanteINE.Name = "txtComprobanteINE"
        Me.txtComprobanteINE.Size = New System.Drawing.Size(754, 49)
        Me.txtComprobanteINE.TabIndex = 63
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(66, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 29)
        Me.Label13.TabIndex = 64
        Me.Label13.Text = "INE:"
        '
        'btnBuscarDomicilio
        '
        Me.btnBuscarDomicilio.BackColor = System.Drawing.Color.Green
        Me.btnBuscarDomicilio.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBuscarDomicilio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarDomicilio.Location = New System.Drawing.Point(891, 8)
        Me.btnBuscarDomicilio.Name = "btnBuscarDomicilio"
        Me.btnBuscarDomicilio.Size = New System.Drawing.Size(63, 47)
        Me.btnBuscarDomicilio.TabIndex = 10
        Me.btnBuscarDomicilio.Text = ".:"
        Me.btnBuscarDomicilio.UseVisualStyleBackColor = False
        '
        'txtComprobanteDomicilio
        '
        Me.txtComprobanteDomicilio.Enabled = False
        Me.txtComprobanteDomicilio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComprobanteDomicilio.Location = New System.Drawing.Point(131, 8)
        Me.txtComprobanteDomicilio.MaxLength = 15
        Me.txtComprobanteDomicilio.Multiline = True
        Me.txtComprobanteDomicilio.Name = "txtComprobanteDomicilio"
        Me.txtComprobanteDomicilio.Size = New System.Drawing.Size(754, 49)
        Me.txtComprobanteDomicilio.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 28)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 29)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Domicilio:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 290)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(171, 29)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Comprobante"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.dgvLista)
        Me.Panel3.Location = New System.Drawing.Point(6, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1109, 627)
        Me.Panel3.TabIndex = 62
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(-7, 444)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(258, 29)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "Seleccionar Registro"
        '
        'dgvLista
        '
        Me.dgvLista.AllowUserToAddRows = False
        Me.dgvLista.AllowUserToDeleteRows = False
        Me.dgvLista.AllowUserToResizeColumns = False
        Me.dgvLista.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLista.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLista.Location = New System.Drawing.Point(-2, 476)
        Me.dgvLista.Name = "dgvLista"
        Me.dgvLista.RowTemplate.Height = 45
        Me.dgvLista.Size = New System.Drawing.Size(1096, 144)
        Me.dgvLista.TabIndex = 3
        '
        'frmDomicilio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1121, 649)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblUsuarioNombre)
        Me.Controls.Add(Me.lblUsuarioID)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.PictureTeclado)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmDomicilio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDomicilio"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureTeclado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dgvLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtColonia As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtCalle As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtTelefono As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtPlacas As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents cboMunicipio As ComboBox
    Friend WithEvents txtInterior As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtExterior As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents btnGuardar As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Label26 As Label
    Friend WithEvents PictureTeclado As PictureBox
    Friend WithEvents lblUsuarioID As Label
    Friend WithEvents lblUsuarioNombre As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnBuscarINE As Button
    Friend WithEvents txtComprobanteINE As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents btnBuscarDomicilio As Button
    Friend WithEvents txtComprobanteDomicilio As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents dgvLista As DataGridView
    Friend WithEvents cboEstatus As ComboBox
    Friend WithEvents Label14 As Label
End Class
End Namespace
