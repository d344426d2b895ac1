Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEdicionDispositivo
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtCatalogo = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTCP2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCierra = New System.Windows.Forms.TextBox()
        Me.txtAbre = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtPrefijo = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtPws = New System.Windows.Forms.TextBox()
        Me.txtClaveID = New System.Windows.Forms.TextBox()
        Me.lblPWS = New System.Windows.Forms.Label()
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.cboIP = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblUsuarioID = New System.Windows.Forms.Label()
        Me.txtIPExterna = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.NumericRetardo = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NumericSonidoAlarma = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NumericMarquesinaOperacion = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NumericMarquesinaIAV = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.NumericMarquesinaCR = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.NumericSemaforoSigue = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NumericBarreraPosAbre = New System.Windows.Forms.NumericUpDown()
        Me.NumericBarreraPRE = New System.Windows.Forms.NumericUpDown()
        Me.NumericSerialInferior = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NumericSerialSuperior = New System.Windows.Forms.NumericUpDown()
        Me.cboActivo = New System.Windows.Forms.ComboBox()
        Me.NumericSemaforoAlto = New System.Windows.Forms.NumericUpDown()
        Me.NumericBarreraPosCierra = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumericVelocidad = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIPInterna = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFTP = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TramoID = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMarca = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSubMarca = New System.Windows.Forms.TextBox()
        Me.CarrilNacional = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTCP = New System.Windows.Forms.TextBox()
        Me.txtDispositivo = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericRetardo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericSonidoAlarma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericMarquesinaOperacion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericMarquesinaIAV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericMarquesinaCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericSemaforoSigue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericBarreraPosAbre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericBarreraPRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericSerialInferior, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericSerialSuperior, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericSemaforoAlto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericBarreraPosCierra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericVelocidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.txtCatalogo)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.txtTCP2)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.txtCierra)
        Me.Panel1.Controls.Add(Me.txtAbre)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.txtPrefijo)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.txtPws)
        Me.Panel1.Controls.Add(Me.txtClaveID)
        Me.Panel1.Controls.Add(Me.lblPWS)
        Me.Panel1.Controls.Add(Me.lblUserID)
        Me.Panel1.Controls.Add(Me.cboIP)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.lblUsuarioID)
        Me.Panel1.Controls.Add(Me.txtIPExterna)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.btnGuardar)
        Me.Panel1.Controls.Add(Me.btnCancelar)
        Me.Panel1.Controls.Add(Me.NumericRetardo)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.NumericSonidoAlarma)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.NumericMarquesinaOperacion)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.NumericMarquesinaIAV)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.NumericMarquesinaCR)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.NumericSemaforoSigue)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.NumericBarreraPosAbre)
        Me.Panel1.Controls.Add(Me.NumericBarreraPRE)
        Me.Panel1.Controls.Add(Me.NumericSerialInferior)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.NumericSerialSuperior)
        Me.Panel1.Controls.Add(Me.cboActivo)
        Me.Panel1.Controls.Add(Me.NumericSemaforoAlto)
        Me.Panel1.Controls.Add(Me.NumericBarreraPosCierra)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.NumericVelocidad)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtIPInterna)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtFTP)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TramoID)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtMarca)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtSubMarca)
        Me.Panel1.Controls.Add(Me.CarrilNacional)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtTCP)
        Me.Panel1.Controls.Add(Me.txtDispositivo)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(890, 439)
        Me.Panel1.TabIndex = 19
        '
        'txtCatalogo
        '
        Me.txtCatalogo.Location = New System.Drawing.Point(398, 111)
        Me.txtCatalogo.Name = "txtCatalogo"
        Me.txtCatalogo.Size = New System.Drawing.Size(133, 30)
        Me.txtCatalogo.TabIndex = 148
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(331, 115)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(45, 25)
        Me.Label24.TabIndex = 147
        Me.Label24.Text = "BS:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(330, 376)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(70, 25)
        Me.Label25.TabIndex = 146
        Me.Label25.Text = "TCP2:"
        '
        'txtTCP2
        '
        Me.txtTCP2.Location = New System.Drawing.Point(407, 371)
        Me.txtTCP2.Name = "txtTCP2"
        Me.txtTCP2.Size = New System.Drawing.Size(126, 30)
        Me.txtTCP2.TabIndex = 145
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(330, 334)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 25)
        Me.Label23.TabIndex = 142
        Me.Label23.Text = "Cierra:"
        '
        'txtCierra
        '
        Me.txtCierra.Location = New System.Drawing.Point(407, 329)
        Me.txtCierra.Name = "txtCierra"
        Me.txtCierra.Size = New System.Drawing.Size(126, 30)
        Me.txtCierra.TabIndex = 141
        '
        'txtAbre
        '
        Me.txtAbre.Location = New System.Drawing.Point(407, 293)
        Me.txtAbre.Name = "txtAbre"
        Me.txtAbre.Size = New System.Drawing.Size(126, 30)
        Me.txtAbre.TabIndex = 140
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(331, 298)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 25)
        Me.Label22.TabIndex = 139
        Me.Label22.Text = "Abre:"
        '
        'txtPrefijo
        '
        Me.txtPrefijo.Location = New System.Drawing.Point(398, 220)
        Me.txtPrefijo.Name = "txtPrefijo"
        Me.txtPrefijo.Size = New System.Drawing.Size(133, 30)
        Me.txtPrefijo.TabIndex = 138
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(330, 223)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 25)
        Me.Label19.TabIndex = 137
        Me.Label19.Text = "Prefijo:"
        '
        'txtPws
        '
        Me.txtPws.Location = New System.Drawing.Point(398, 183)
        Me.txtPws.Name = "txtPws"
        Me.txtPws.Size = New System.Drawing.Size(133, 30)
        Me.txtPws.TabIndex = 136
        '
        'txtClaveID
        '
        Me.txtClaveID.Location = New System.Drawing.Point(398, 144)
        Me.txtClaveID.Name = "txtClaveID"
        Me.txtClaveID.Size = New System.Drawing.Size(133, 30)
        Me.txtClaveID.TabIndex = 135
        '
        'lblPWS
        '
        Me.lblPWS.AutoSize = True
        Me.lblPWS.Location = New System.Drawing.Point(330, 186)
        Me.lblPWS.Name = "lblPWS"
        Me.lblPWS.Size = New System.Drawing.Size(65, 25)
        Me.lblPWS.TabIndex = 134
        Me.lblPWS.Text = "PWS:"
        '
        'lblUserID
        '
        Me.lblUserID.AutoSize = True
        Me.lblUserID.Location = New System.Drawing.Point(331, 148)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(37, 25)
        Me.lblUserID.TabIndex = 133
        Me.lblUserID.Text = "ID:"
        '
        'cboIP
        '
        Me.cboIP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIP.FormattingEnabled = True
        Me.cboIP.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboIP.Location = New System.Drawing.Point(398, 72)
        Me.cboIP.Name = "cboIP"
        Me.cboIP.Size = New System.Drawing.Size(91, 33)
        Me.cboIP.TabIndex = 132
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(330, 81)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 25)
        Me.Label18.TabIndex = 131
        Me.Label18.Text = "Por IP:"
        '
        'lblUsuarioID
        '
        Me.lblUsuarioID.AutoSize = True
        Me.lblUsuarioID.Location = New System.Drawing.Point(364, 16)
        Me.lblUsuarioID.Name = "lblUsuarioID"
        Me.lblUsuarioID.Size = New System.Drawing.Size(107, 25)
        Me.lblUsuarioID.TabIndex = 130
        Me.lblUsuarioID.Text = "TipoUsurio"
        '
        'txtIPExterna
        '
        Me.txtIPExterna.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIPExterna.Location = New System.Drawing.Point(115, 177)
        Me.txtIPExterna.MaxLength = 20
        Me.txtIPExterna.Name = "txtIPExterna"
        Me.txtIPExterna.Size = New System.Drawing.Size(209, 30)
        Me.txtIPExterna.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(2, 180)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 25)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "IP Externa:"
        '
        'btnGuardar
        '
        Me.btnGuardar.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGuardar.FlatAppearance.BorderSize = 0
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardar.ForeColor = System.Drawing.Color.White
        Me.btnGuardar.Image = My.Resources.Resources.save
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGuardar.Location = New System.Drawing.Point(772, 370)
        Me.btnGuardar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(101, 61)
        Me.btnGuardar.TabIndex = 22
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardar.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Red
        Me.btnCancelar.FlatAppearance.BorderSize = 0
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.ForeColor = System.Drawing.Color.White
        Me.btnCancelar.Image = My.Resources.Resources.thumbs_down
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelar.Location = New System.Drawing.Point(660, 370)
        Me.btnCancelar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(95, 61)
        Me.btnCancelar.TabIndex = 23
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'NumericRetardo
        '
        Me.NumericRetardo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericRetardo.Location = New System.Drawing.Point(747, 327)
        Me.NumericRetardo.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NumericRetardo.Name = "NumericRetardo"
        Me.NumericRetardo.Size = New System.Drawing.Size(126, 30)
        Me.NumericRetardo.TabIndex = 21
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(537, 327)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 25)
        Me.Label17.TabIndex = 125
        Me.Label17.Text = "Retardo:"
        '
        'NumericSonidoAlarma
        '
        Me.NumericSonidoAlarma.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericSonidoAlarma.Location = New System.Drawing.Point(747, 281)
        Me.NumericSonidoAlarma.Name = "NumericSonidoAlarma"
        Me.NumericSonidoAlarma.Size = New System.Drawing.Size(126, 30)
        Me.NumericSonidoAlarma.TabIndex = 20
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(537, 281)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(142, 25)
        Me.Label16.TabIndex = 123
        Me.Label16.Text = "SonidoAlarma:"
        '
        'NumericMarquesinaOperacion
        '
        Me.NumericMarquesinaOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericMarquesinaOperacion.Location = New System.Drawing.Point(747, 245)
        Me.NumericMarquesinaOperacion.Name = "NumericMarquesinaOperacion"
        Me.NumericMarquesinaOperacion.Size = New System.Drawing.Size(126, 30)
        Me.NumericMarquesinaOperacion.TabIndex = 19
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(537, 245)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(212, 25)
        Me.Label15.TabIndex = 121
        Me.Label15.Text = "MarquesinaOperacion:"
        '
        'NumericMarquesinaIAV
        '
        Me.NumericMarquesinaIAV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericMarquesinaIAV.Location = New System.Drawing.Point(747, 207)
        Me.NumericMarquesinaIAV.Name = "NumericMarquesinaIAV"
        Me.NumericMarquesinaIAV.Size = New System.Drawing.Size(126, 30)
        Me.NumericMarquesinaIAV.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(537, 207)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(154, 25)
        Me.Label14.TabIndex = 119
        Me.Label14.Text = "MarquesinaIAV:"
        '
        'NumericMarquesinaCR
        '
        Me.NumericMarquesinaCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericMarquesinaCR.Location = New System.Drawing.Point(747, 156)
        Me.NumericMarquesinaCR.Name = "NumericMarquesinaCR"
        Me.NumericMarquesinaCR.Size = New System.Drawing.Size(126, 30)
        Me.NumericMarquesinaCR.TabIndex = 17
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(537, 156)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(149, 25)
        Me.Label13.TabIndex = 117
        Me.Label13.Text = "MarquesinaCR:"
        '
        'NumericSemaforoSigue
        '
        Me.NumericSemaforoSigue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericSemaforoSigue.Location = New System.Drawing.Point(747, 114)
        Me.NumericSemaforoSigue.Name = "NumericSemaforoSigue"
        Me.NumericSemaforoSigue.Size = New System.Drawing.Size(126, 30)
        Me.NumericSemaforoSigue.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(537, 114)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(154, 25)
        Me.Label12.TabIndex = 115
        Me.Label12.Text = "SemaforoSigue:"
        '
        'NumericBarreraPosAbre
        '
        Me.NumericBarreraPosAbre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericBarreraPosAbre.Location = New System.Drawing.Point(747, 11)
        Me.NumericBarreraPosAbre.Name = "NumericBarreraPosAbre"
        Me.NumericBarreraPosAbre.Size = New System.Drawing.Size(126, 30)
        Me.NumericBarreraPosAbre.TabIndex = 13
        '
        'NumericBarreraPRE
        '
        Me.NumericBarreraPRE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericBarreraPRE.Location = New System.Drawing.Point(156, 397)
        Me.NumericBarreraPRE.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NumericBarreraPRE.Name = "NumericBarreraPRE"
        Me.NumericBarreraPRE.Size = New System.Drawing.Size(168, 30)
        Me.NumericBarreraPRE.TabIndex = 12
        '
        'NumericSerialInferior
        '
        Me.NumericSerialInferior.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericSerialInferior.Location = New System.Drawing.Point(156, 325)
        Me.NumericSerialInferior.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NumericSerialInferior.Name = "NumericSerialInferior"
        Me.NumericSerialInferior.Size = New System.Drawing.Size(168, 30)
        Me.NumericSerialInferior.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(2, 327)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(132, 25)
        Me.Label7.TabIndex = 110
        Me.Label7.Text = "Serial Inferior:"
        '
        'NumericSerialSuperior
        '
        Me.NumericSerialSuperior.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericSerialSuperior.Location = New System.Drawing.Point(156, 292)
        Me.NumericSerialSuperior.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NumericSerialSuperior.Name = "NumericSerialSuperior"
        Me.NumericSerialSuperior.Size = New System.Drawing.Size(168, 30)
        Me.NumericSerialSuperior.TabIndex = 9
        '
        'cboActivo
        '
        Me.cboActivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboActivo.FormattingEnabled = True
        Me.cboActivo.Items.AddRange(New Object() {"Activo", "Inactivo"})
        Me.cboActivo.Location = New System.Drawing.Point(116, 106)
        Me.cboActivo.Name = "cboActivo"
        Me.cboActivo.Size = New System.Drawing.Size(208, 33)
        Me.cboActivo.TabIndex = 4
        '
        'NumericSemaforoAlto
        '
        Me.NumericSemaforoAlto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericSemaforoAlto.Location = New System.Drawing.Point(747, 79)
        Me.NumericSemaforoAlto.Name = "NumericSemaforoAlto"
        Me.NumericSemaforoAlto.Size = New System.Drawing.Size(126, 30)
        Me.NumericSemaforoAlto.TabIndex = 15
        '
        'NumericBarreraPosCierra
        '
        Me.NumericBarreraPosCierra.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericBarreraPosCierra.Location = New System.Drawing.Point(747, 44)
        Me.NumericBarreraPosCierra.Name = "NumericBarreraPosCierra"
        Me.NumericBarreraPosCierra.Size = New System.Drawing.Size(126, 30)
        Me.NumericBarreraPosCierra.TabIndex = 14
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(537, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(169, 25)
        Me.Label20.TabIndex = 52
        Me.Label20.Text = "BarreraPosCierra:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(537, 79)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(137, 25)
        Me.Label21.TabIndex = 50
        Me.Label21.Text = "SemaforoAlto:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(537, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(163, 25)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Barrera PosAbre:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(2, 391)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 25)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Barrera PRE:"
        '
        'NumericVelocidad
        '
        Me.NumericVelocidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericVelocidad.Location = New System.Drawing.Point(156, 361)
        Me.NumericVelocidad.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NumericVelocidad.Name = "NumericVelocidad"
        Me.NumericVelocidad.Size = New System.Drawing.Size(170, 30)
        Me.NumericVelocidad.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(2, 362)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 25)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Velocidad:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 294)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(147, 25)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Serial Superior:"
        '
        'txtIPInterna
        '
        Me.txtIPInterna.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIPInterna.Location = New System.Drawing.Point(116, 141)
        Me.txtIPInterna.MaxLength = 20
        Me.txtIPInterna.Name = "txtIPInterna"
        Me.txtIPInterna.Size = New System.Drawing.Size(209, 30)
        Me.txtIPInterna.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 25)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "IP Interna:"
        '
        'txtFTP
        '
        Me.txtFTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFTP.Location = New System.Drawing.Point(117, 257)
        Me.txtFTP.MaxLength = 100
        Me.txtFTP.Name = "txtFTP"
        Me.txtFTP.Size = New System.Drawing.Size(414, 30)
        Me.txtFTP.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 257)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 25)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "FTP:"
        '
        'TramoID
        '
        Me.TramoID.AutoSize = True
        Me.TramoID.Location = New System.Drawing.Point(2, 216)
        Me.TramoID.Name = "TramoID"
        Me.TramoID.Size = New System.Drawing.Size(59, 25)
        Me.TramoID.TabIndex = 10
        Me.TramoID.Text = "TCP:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 25)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Marca:"
        '
        'txtMarca
        '
        Me.txtMarca.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMarca.Location = New System.Drawing.Point(116, 74)
        Me.txtMarca.MaxLength = 20
        Me.txtMarca.Name = "txtMarca"
        Me.txtMarca.Size = New System.Drawing.Size(209, 30)
        Me.txtMarca.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 25)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Activo:"
        '
        'txtSubMarca
        '
        Me.txtSubMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubMarca.Location = New System.Drawing.Point(116, 42)
        Me.txtSubMarca.MaxLength = 20
        Me.txtSubMarca.Name = "txtSubMarca"
        Me.txtSubMarca.Size = New System.Drawing.Size(209, 30)
        Me.txtSubMarca.TabIndex = 2
        '
        'CarrilNacional
        '
        Me.CarrilNacional.AutoSize = True
        Me.CarrilNacional.Location = New System.Drawing.Point(3, 47)
        Me.CarrilNacional.Name = "CarrilNacional"
        Me.CarrilNacional.Size = New System.Drawing.Size(103, 25)
        Me.CarrilNacional.TabIndex = 3
        Me.CarrilNacional.Text = "SubMarca"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 25)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Dispositivo:"
        '
        'txtTCP
        '
        Me.txtTCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTCP.Location = New System.Drawing.Point(116, 213)
        Me.txtTCP.MaxLength = 6
        Me.txtTCP.Name = "txtTCP"
        Me.txtTCP.Size = New System.Drawing.Size(209, 30)
        Me.txtTCP.TabIndex = 7
        '
        'txtDispositivo
        '
        Me.txtDispositivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDispositivo.Location = New System.Drawing.Point(117, 10)
        Me.txtDispositivo.MaxLength = 20
        Me.txtDispositivo.Name = "txtDispositivo"
        Me.txtDispositivo.Size = New System.Drawing.Size(209, 30)
        Me.txtDispositivo.TabIndex = 0
        '
        'frmEdicionDispositivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 31.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(919, 463)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.Name = "frmEdicionDispositivo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmEdicionDispositivo"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericRetardo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericSonidoAlarma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericMarquesinaOperacion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericMarquesinaIAV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericMarquesinaCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericSemaforoSigue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericBarreraPosAbre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericBarreraPRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericSerialInferior, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericSerialSuperior, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericSemaforoAlto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericBarreraPosCierra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericVelocidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TramoID As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents CarrilNacional As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents btnGuardar As Button
    Friend WithEvents btnCancelar As Button
    Public WithEvents NumericSemaforoAlto As NumericUpDown
    Public WithEvents NumericBarreraPosCierra As NumericUpDown
    Public WithEvents NumericVelocidad As NumericUpDown
    Public WithEvents txtIPInterna As TextBox
    Public WithEvents txtFTP As TextBox
    Public WithEvents txtMarca As TextBox
    Public WithEvents txtSubMarca As TextBox
    Public WithEvents txtTCP As TextBox
    Public WithEvents txtDispositivo As TextBox
    Public WithEvents cboActivo As ComboBox
    Public WithEvents NumericSerialInferior As NumericUpDown
    Public WithEvents NumericSerialSuperior As NumericUpDown
    Public WithEvents NumericBarreraPosAbre As NumericUpDown
    Public WithEvents NumericBarreraPRE As NumericUpDown
    Public WithEvents NumericRetardo As NumericUpDown
    Public WithEvents NumericSonidoAlarma As NumericUpDown
    Public WithEvents NumericMarquesinaOperacion As NumericUpDown
    Public WithEvents NumericMarquesinaIAV As NumericUpDown
    Public WithEvents NumericMarquesinaCR As NumericUpDown
    Public WithEvents NumericSemaforoSigue As NumericUpDown
    Public WithEvents txtIPExterna As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents lblUsuarioID As Label
    Public WithEvents cboIP As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtPws As TextBox
    Friend WithEvents txtClaveID As TextBox
    Friend WithEvents lblPWS As Label
    Friend WithEvents lblUserID As Label
    Friend WithEvents txtPrefijo As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents txtCierra As TextBox
    Friend WithEvents txtAbre As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents txtTCP2 As TextBox
    Friend WithEvents txtCatalogo As TextBox
    Friend WithEvents Label24 As Label
End Class
End Namespace
