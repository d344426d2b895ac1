Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTarifa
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblFechaInicio = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboTipoPago = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chekPersonalizarEE = New System.Windows.Forms.CheckBox()
        Me.txtP = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtL = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtT09C = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtT08C = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtT07C = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtT04B = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtT03B = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtT06C = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtT05C = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtT04C = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtT03C = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtT02C = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtT02B = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtT01M = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtT01A = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.grpVigencia = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblFechaFin = New System.Windows.Forms.Label()
        Me.grpPago = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dvLista = New System.Data.DataView()
        Me.lblFilasEncontradas = New System.Windows.Forms.Label()
        Me.dgvLista = New System.Windows.Forms.DataGridView()
        Me.cboTipoPagoID = New System.Windows.Forms.ComboBox()
        Me.grpCaseta = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cboTramoID = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboCasetaID = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblEstatus = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblEstatusTexto = New System.Windows.Forms.Label()
        Me.lblActivo = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnActivar = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.PictureTeclado = New System.Windows.Forms.PictureBox()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grpVigencia.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.grpPago.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dvLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCaseta.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureTeclado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblFechaInicio)
        Me.Panel1.Location = New System.Drawing.Point(9, 50)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(205, 38)
        Me.Panel1.TabIndex = 0
        '
        'lblFechaInicio
        '
        Me.lblFechaInicio.AutoSize = True
        Me.lblFechaInicio.BackColor = System.Drawing.Color.LimeGreen
        Me.lblFechaInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaInicio.Location = New System.Drawing.Point(5, 5)
        Me.lblFechaInicio.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFechaInicio.Name = "lblFechaInicio"
        Me.lblFechaInicio.Size = New System.Drawing.Size(197, 25)
        Me.lblFechaInicio.TabIndex = 4
        Me.lblFechaInicio.Text = "2018-10-17 00:00:01"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pago:"
        '
        'cboTipoPago
        '
        Me.cboTipoPago.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTipoPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoPago.ForeColor = System.Drawing.Color.Maroon
        Me.cboTipoPago.FormattingEnabled = True
        Me.cboTipoPago.Location = New System.Drawing.Point(60, 11)
        Me.cboTipoPago.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTipoPago.Name = "cboTipoPago"
        Me.cboTipoPago.Size = New System.Drawing.Size(149, 33)
        Me.cboTipoPago.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.chekPersonalizarEE)
        Me.Panel2.Controls.Add(Me.txtP)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.txtL)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.txtT09C)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.txtT08C)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.txtT07C)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtT04B)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtT03B)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.TextBox11)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtT06C)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txtT05C)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txtT04C)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtT03C)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtT02C)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txtT02B)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtT01M)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtT01A)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Location = New System.Drawing.Point(11, 105)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1207, 103)
        Me.Panel2.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label17.ForeColor = System.Drawing.Color.Gold
        Me.Label17.Location = New System.Drawing.Point(691, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(141, 20)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Personalizar Ejes"
        '
        'chekPersonalizarEE
        '
        Me.chekPersonalizarEE.AutoSize = True
        Me.chekPersonalizarEE.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.chekPersonalizarEE.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chekPersonalizarEE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chekPersonalizarEE.Location = New System.Drawing.Point(677, 63)
        Me.chekPersonalizarEE.Name = "chekPersonalizarEE"
        Me.chekPersonalizarEE.Size = New System.Drawing.Size(161, 33)
        Me.chekPersonalizarEE.TabIndex = 32
        Me.chekPersonalizarEE.Text = "Excedentes"
        Me.chekPersonalizarEE.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chekPersonalizarEE.UseVisualStyleBackColor = False
        '
        'txtP
        '
        Me.txtP.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP.Location = New System.Drawing.Point(1128, 57)
        Me.txtP.Margin = New System.Windows.Forms.Padding(2)
        Me.txtP.MaxLength = 10
        Me.txtP.Name = "txtP"
        Me.txtP.Size = New System.Drawing.Size(67, 34)
        Me.txtP.TabIndex = 22
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(1031, 66)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(116, 25)
        Me.Label21.TabIndex = 31
        Me.Label21.Text = "EE Pesado:"
        '
        'txtL
        '
        Me.txtL.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL.Location = New System.Drawing.Point(963, 57)
        Me.txtL.Margin = New System.Windows.Forms.Padding(2)
        Me.txtL.MaxLength = 10
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(67, 34)
        Me.txtL.TabIndex = 21
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(866, 66)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(103, 25)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "EE Ligero:"
        '
        'txtT09C
        '
        Me.txtT09C.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT09C.Location = New System.Drawing.Point(596, 57)
        Me.txtT09C.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT09C.MaxLength = 10
        Me.txtT09C.Name = "txtT09C"
        Me.txtT09C.Size = New System.Drawing.Size(67, 34)
        Me.txtT09C.TabIndex = 20
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(531, 66)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(68, 25)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "T09C:"
        '
        'txtT08C
        '
        Me.txtT08C.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT08C.Location = New System.Drawing.Point(461, 57)
        Me.txtT08C.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT08C.MaxLength = 10
        Me.txtT08C.Name = "txtT08C"
        Me.txtT08C.Size = New System.Drawing.Size(67, 34)
        Me.txtT08C.TabIndex = 19
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(400, 66)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 25)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "T08C:"
        '
        'txtT07C
        '
        Me.txtT07C.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT07C.Location = New System.Drawing.Point(329, 57)
        Me.txtT07C.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT07C.MaxLength = 10
        Me.txtT07C.Name = "txtT07C"
        Me.txtT07C.Size = New System.Drawing.Size(67, 34)
        Me.txtT07C.TabIndex = 18
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(272, 66)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(68, 25)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "T07C:"
        '
        'txtT04B
        '
        Me.txtT04B.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT04B.Location = New System.Drawing.Point(871, 11)
        Me.txtT04B.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT04B.MaxLength = 10
        Me.txtT04B.Name = "txtT04B"
        Me.txtT04B.Size = New System.Drawing.Size(67, 34)
        Me.txtT04B.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(799, 22)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 25)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "T04B:"
        '
        'txtT03B
        '
        Me.txtT03B.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT03B.Location = New System.Drawing.Point(596, 11)
        Me.txtT03B.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT03B.MaxLength = 10
        Me.txtT03B.Name = "txtT03B"
        Me.txtT03B.Size = New System.Drawing.Size(67, 34)
        Me.txtT03B.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(532, 22)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 25)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "T03B:"
        '
        'TextBox11
        '
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.Location = New System.Drawing.Point(67, 386)
        Me.TextBox11.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(84, 38)
        Me.TextBox11.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 397)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 20)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "T07C:"
        '
        'txtT06C
        '
        Me.txtT06C.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT06C.Location = New System.Drawing.Point(202, 57)
        Me.txtT06C.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT06C.MaxLength = 10
        Me.txtT06C.Name = "txtT06C"
        Me.txtT06C.Size = New System.Drawing.Size(67, 34)
        Me.txtT06C.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(136, 66)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 25)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "T06C:"
        '
        'txtT05C
        '
        Me.txtT05C.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT05C.Location = New System.Drawing.Point(68, 57)
        Me.txtT05C.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT05C.MaxLength = 10
        Me.txtT05C.Name = "txtT05C"
        Me.txtT05C.Size = New System.Drawing.Size(67, 34)
        Me.txtT05C.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 66)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 25)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "T05C:"
        '
        'txtT04C
        '
        Me.txtT04C.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT04C.Location = New System.Drawing.Point(1010, 11)
        Me.txtT04C.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT04C.MaxLength = 10
        Me.txtT04C.Name = "txtT04C"
        Me.txtT04C.Size = New System.Drawing.Size(67, 34)
        Me.txtT04C.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(944, 19)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 25)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "T04C:"
        '
        'txtT03C
        '
        Me.txtT03C.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT03C.Location = New System.Drawing.Point(729, 11)
        Me.txtT03C.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT03C.MaxLength = 10
        Me.txtT03C.Name = "txtT03C"
        Me.txtT03C.Size = New System.Drawing.Size(67, 34)
        Me.txtT03C.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(666, 22)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 25)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "T03C:"
        '
        'txtT02C
        '
        Me.txtT02C.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT02C.Location = New System.Drawing.Point(460, 11)
        Me.txtT02C.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT02C.MaxLength = 10
        Me.txtT02C.Name = "txtT02C"
        Me.txtT02C.Size = New System.Drawing.Size(67, 34)
        Me.txtT02C.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(400, 22)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 25)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "T02C:"
        '
        'txtT02B
        '
        Me.txtT02B.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT02B.Location = New System.Drawing.Point(329, 11)
        Me.txtT02B.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT02B.MaxLength = 10
        Me.txtT02B.Name = "txtT02B"
        Me.txtT02B.Size = New System.Drawing.Size(67, 34)
        Me.txtT02B.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(272, 22)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 25)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "T02B:"
        '
        'txtT01M
        '
        Me.txtT01M.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT01M.Location = New System.Drawing.Point(202, 11)
        Me.txtT01M.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT01M.MaxLength = 10
        Me.txtT01M.Name = "txtT01M"
        Me.txtT01M.Size = New System.Drawing.Size(67, 34)
        Me.txtT01M.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(139, 22)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 25)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "T01M:"
        '
        'txtT01A
        '
        Me.txtT01A.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtT01A.Location = New System.Drawing.Point(68, 11)
        Me.txtT01A.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT01A.MaxLength = 10
        Me.txtT01A.Name = "txtT01A"
        Me.txtT01A.Size = New System.Drawing.Size(67, 34)
        Me.txtT01A.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 22)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 25)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "T01A:"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Panel6.Location = New System.Drawing.Point(671, 47)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(529, 52)
        Me.Panel6.TabIndex = 35
        '
        'grpVigencia
        '
        Me.grpVigencia.Controls.Add(Me.PictureBox2)
        Me.grpVigencia.Controls.Add(Me.PictureBox1)
        Me.grpVigencia.Controls.Add(Me.Label15)
        Me.grpVigencia.Controls.Add(Me.Label22)
        Me.grpVigencia.Controls.Add(Me.Panel3)
        Me.grpVigencia.Controls.Add(Me.Panel1)
        Me.grpVigencia.Location = New System.Drawing.Point(238, 0)
        Me.grpVigencia.Margin = New System.Windows.Forms.Padding(2)
        Me.grpVigencia.Name = "grpVigencia"
        Me.grpVigencia.Padding = New System.Windows.Forms.Padding(2)
        Me.grpVigencia.Size = New System.Drawing.Size(450, 101)
        Me.grpVigencia.TabIndex = 11
        Me.grpVigencia.TabStop = False
        Me.grpVigencia.Text = "Vigencia"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.PictureBox2.Image = My.Resources.Resources.add
        Me.PictureBox2.Location = New System.Drawing.Point(401, 15)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(27, 32)
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.PictureBox1.Image = My.Resources.Resources.add
        Me.PictureBox1.Location = New System.Drawing.Point(186, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(29, 32)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(220, 21)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 20)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Fecha Fin:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 27)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 20)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Fecha Inicio:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.lblFechaFin)
        Me.Panel3.Location = New System.Drawing.Point(221, 49)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(207, 38)
        Me.Panel3.TabIndex = 6
        '
        'lblFechaFin
        '
        Me.lblFechaFin.AutoSize = True
        Me.lblFechaFin.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblFechaFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaFin.Location = New System.Drawing.Point(2, 5)
        Me.lblFechaFin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFechaFin.Name = "lblFechaFin"
        Me.lblFechaFin.Size = New System.Drawing.Size(197, 25)
        Me.lblFechaFin.TabIndex = 5
        Me.lblFechaFin.Text = "2018-12-30 23:59:59"
        '
        'grpPago
        '
        Me.grpPago.Controls.Add(Me.Panel4)
        Me.grpPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPago.Location = New System.Drawing.Point(700, 2)
        Me.grpPago.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPago.Name = "grpPago"
        Me.grpPago.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPago.Size = New System.Drawing.Size(239, 99)
        Me.grpPago.TabIndex = 12
        Me.grpPago.TabStop = False
        Me.grpPago.Text = "Seleccionar"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.cboTipoPago)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Location = New System.Drawing.Point(8, 30)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(220, 50)
        Me.Panel4.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(515, 698)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(169, 25)
        Me.Label23.TabIndex = 35
        Me.Label23.Text = "Tarifas Cargadas:"
        '
        'lblFilasEncontradas
        '
        Me.lblFilasEncontradas.AutoSize = True
        Me.lblFilasEncontradas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilasEncontradas.ForeColor = System.Drawing.Color.Navy
        Me.lblFilasEncontradas.Location = New System.Drawing.Point(249, 714)
        Me.lblFilasEncontradas.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFilasEncontradas.Name = "lblFilasEncontradas"
        Me.lblFilasEncontradas.Size = New System.Drawing.Size(93, 25)
        Me.lblFilasEncontradas.TabIndex = 47
        Me.lblFilasEncontradas.Text = "Registros"
        '
        'dgvLista
        '
        Me.dgvLista.AllowUserToAddRows = False
        Me.dgvLista.AllowUserToDeleteRows = False
        Me.dgvLista.AllowUserToResizeColumns = False
        Me.dgvLista.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.dgvLista.BackgroundColor = System.Drawing.Color.White
        Me.dgvLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLista.Location = New System.Drawing.Point(10, 212)
        Me.dgvLista.Name = "dgvLista"
        Me.dgvLista.RowHeadersWidth = 51
        Me.dgvLista.RowTemplate.Height = 35
        Me.dgvLista.Size = New System.Drawing.Size(1208, 484)
        Me.dgvLista.TabIndex = 49
        '
        'cboTipoPagoID
        '
        Me.cboTipoPagoID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoPagoID.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoPagoID.FormattingEnabled = True
        Me.cboTipoPagoID.Location = New System.Drawing.Point(508, 721)
        Me.cboTipoPagoID.Name = "cboTipoPagoID"
        Me.cboTipoPagoID.Size = New System.Drawing.Size(168, 39)
        Me.cboTipoPagoID.TabIndex = 50
        '
        'grpCaseta
        '
        Me.grpCaseta.Controls.Add(Me.Label25)
        Me.grpCaseta.Controls.Add(Me.cboTramoID)
        Me.grpCaseta.Controls.Add(Me.Label24)
        Me.grpCaseta.Controls.Add(Me.cboCasetaID)
        Me.grpCaseta.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCaseta.Location = New System.Drawing.Point(7, 0)
        Me.grpCaseta.Name = "grpCaseta"
        Me.grpCaseta.Size = New System.Drawing.Size(217, 100)
        Me.grpCaseta.TabIndex = 51
        Me.grpCaseta.TabStop = False
        Me.grpCaseta.Text = "Caseta"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(17, 63)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(87, 20)
        Me.Label25.TabIndex = 54
        Me.Label25.Text = "TramoID:"
        '
        'cboTramoID
        '
        Me.cboTramoID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTramoID.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTramoID.FormattingEnabled = True
        Me.cboTramoID.Location = New System.Drawing.Point(107, 57)
        Me.cboTramoID.Name = "cboTramoID"
        Me.cboTramoID.Size = New System.Drawing.Size(95, 37)
        Me.cboTramoID.TabIndex = 7
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(17, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(93, 20)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "CasetaID:"
        '
        'cboCasetaID
        '
        Me.cboCasetaID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCasetaID.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCasetaID.FormattingEnabled = True
        Me.cboCasetaID.Location = New System.Drawing.Point(107, 15)
        Me.cboCasetaID.Name = "cboCasetaID"
        Me.cboCasetaID.Size = New System.Drawing.Size(96, 37)
        Me.cboCasetaID.TabIndex = 6
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(417, 738)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 20)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "Teclado"
        '
        'lblEstatus
        '
        Me.lblEstatus.AutoSize = True
        Me.lblEstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstatus.ForeColor = System.Drawing.Color.Navy
        Me.lblEstatus.Location = New System.Drawing.Point(810, 755)
        Me.lblEstatus.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblEstatus.Name = "lblEstatus"
        Me.lblEstatus.Size = New System.Drawing.Size(73, 24)
        Me.lblEstatus.TabIndex = 64
        Me.lblEstatus.Text = "Buscar:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel5)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(954, 2)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Size = New System.Drawing.Size(264, 99)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Seleccionar"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.lblEstatusTexto)
        Me.Panel5.Controls.Add(Me.lblActivo)
        Me.Panel5.Controls.Add(Me.Label16)
        Me.Panel5.Location = New System.Drawing.Point(8, 30)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(251, 50)
        Me.Panel5.TabIndex = 0
        '
        'lblEstatusTexto
        '
        Me.lblEstatusTexto.AutoSize = True
        Me.lblEstatusTexto.Location = New System.Drawing.Point(133, 13)
        Me.lblEstatusTexto.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblEstatusTexto.Name = "lblEstatusTexto"
        Me.lblEstatusTexto.Size = New System.Drawing.Size(79, 20)
        Me.lblEstatusTexto.TabIndex = 2
        Me.lblEstatusTexto.Text = "Estatus:"
        '
        'lblActivo
        '
        Me.lblActivo.AutoSize = True
        Me.lblActivo.Location = New System.Drawing.Point(86, 13)
        Me.lblActivo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblActivo.Name = "lblActivo"
        Me.lblActivo.Size = New System.Drawing.Size(0, 20)
        Me.lblActivo.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(5, 11)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 20)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Estatus:"
        '
        'btnActivar
        '
        Me.btnActivar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnActivar.BackColor = System.Drawing.Color.SteelBlue
        Me.btnActivar.FlatAppearance.BorderSize = 0
        Me.btnActivar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActivar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivar.ForeColor = System.Drawing.Color.White
        Me.btnActivar.Location = New System.Drawing.Point(11, 707)
        Me.btnActivar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnActivar.Name = "btnActivar"
        Me.btnActivar.Size = New System.Drawing.Size(106, 63)
        Me.btnActivar.TabIndex = 65
        Me.btnActivar.Text = "Activacion Manual"
        Me.btnActivar.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnClose.BackColor = System.Drawing.Color.Red
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Image = My.Resources.Resources.delete
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClose.Location = New System.Drawing.Point(955, 699)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(78, 55)
        Me.btnClose.TabIndex = 27
        Me.btnClose.Text = "Salir"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnGuardar.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGuardar.FlatAppearance.BorderSize = 0
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardar.ForeColor = System.Drawing.Color.White
        Me.btnGuardar.Image = My.Resources.Resources.save
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGuardar.Location = New System.Drawing.Point(869, 700)
        Me.btnGuardar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(82, 55)
        Me.btnGuardar.TabIndex = 26
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardar.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancelar.BackColor = System.Drawing.Color.Gold
        Me.btnCancelar.FlatAppearance.BorderSize = 0
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.Image = My.Resources.Resources.thumbs_down
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelar.Location = New System.Drawing.Point(777, 700)
        Me.btnCancelar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 55)
        Me.btnCancelar.TabIndex = 24
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnNuevo
        '
        Me.btnNuevo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNuevo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNuevo.FlatAppearance.BorderSize = 0
        Me.btnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevo.Image = My.Resources.Resources.new_document
        Me.btnNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNuevo.Location = New System.Drawing.Point(688, 701)
        Me.btnNuevo.Margin = New System.Windows.Forms.Padding(2)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(85, 55)
        Me.btnNuevo.TabIndex = 23
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevo.UseVisualStyleBackColor = False
        '
        'PictureTeclado
        '
        Me.PictureTeclado.Image = My.Resources.Resources.teclado
        Me.PictureTeclado.Location = New System.Drawing.Point(424, 702)
        Me.PictureTeclado.Name = "PictureTeclado"
        Me.PictureTeclado.Size = New System.Drawing.Size(47, 37)
        Me.PictureTeclado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureTeclado.TabIndex = 52
        Me.PictureTeclado.TabStop = False
        '
        'btnImportar
        '
        Me.btnImportar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnImportar.BackColor = System.Drawing.Color.SteelBlue
        Me.btnImportar.FlatAppearance.BorderSize = 0
        Me.btnImportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportar.ForeColor = System.Drawing.Color.White
        Me.btnImportar.Location = New System.Drawing.Point(121, 707)
        Me.btnImportar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(95, 63)
        Me.btnImportar.TabIndex = 66
        Me.btnImportar.Text = "Importar"
        Me.btnImportar.UseVisualStyleBackColor = False
        '
        'frmTarifa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1244, 781)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.btnActivar)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.lblEstatus)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.PictureTeclado)
        Me.Controls.Add(Me.grpCaseta)
        Me.Controls.Add(Me.cboTipoPagoID)
        Me.Controls.Add(Me.dgvLista)
        Me.Controls.Add(Me.lblFilasEncontradas)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.grpPago)
        Me.Controls.Add(Me.grpVigencia)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTarifa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTarifa"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grpVigencia.ResumeLayout(False)
        Me.grpVigencia.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.grpPago.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.dvLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCaseta.ResumeLayout(False)
        Me.grpCaseta.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureTeclado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblFechaInicio As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cboTipoPago As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents txtT08C As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtT07C As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtT06C As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtT05C As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtT04C As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtT03C As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtT02C As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtT04B As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtT03B As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtT02B As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtT01M As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtT01A As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents grpVigencia As GroupBox
    Friend WithEvents grpPago As GroupBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents txtP As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents txtL As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents txtT09C As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label23 As Label
    Friend WithEvents btnClose As Button
    Friend WithEvents btnGuardar As Button
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnNuevo As Button
    Friend WithEvents dvLista As DataView
    Friend WithEvents lblFilasEncontradas As Label
    Friend WithEvents dgvLista As DataGridView
    Friend WithEvents cboTipoPagoID As ComboBox
    Friend WithEvents grpCaseta As GroupBox
    Friend WithEvents cboTramoID As ComboBox
    Friend WithEvents cboCasetaID As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents PictureTeclado As PictureBox
    Friend WithEvents Label26 As Label
    Friend WithEvents lblEstatus As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents lblFechaFin As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents chekPersonalizarEE As CheckBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents lblActivo As Label
    Friend WithEvents btnActivar As Button
    Friend WithEvents lblEstatusTexto As Label
    Friend WithEvents btnImportar As Button
End Class
End Namespace
