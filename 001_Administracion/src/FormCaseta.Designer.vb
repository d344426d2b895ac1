Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCaseta
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim cellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim cellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim cellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim cellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim cellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.txtCasetaID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.chkactive = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcaseta = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgvcaseta = New System.Windows.Forms.DataGridView()
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Estado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Editar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.txtbuscar = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvcaseta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnNuevo)
        Me.GroupBox1.Controls.Add(Me.txtCasetaID)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btncancel)
        Me.GroupBox1.Controls.Add(Me.btnsave)
        Me.GroupBox1.Controls.Add(Me.chkactive)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtcaseta)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(19, 23)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(903, 154)
        Me.GroupBox1.TabIndex = 1086
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "..:: Información de la caseta ::.."
        '
        'btnNuevo
        '
        Me.btnNuevo.BackColor = System.Drawing.Color.SteelBlue
        Me.btnNuevo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNuevo.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.btnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevo.ForeColor = System.Drawing.Color.White
        Me.btnNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNuevo.Location = New System.Drawing.Point(509, 76)
        Me.btnNuevo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(111, 66)
        Me.btnNuevo.TabIndex = 1098
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevo.UseVisualStyleBackColor = False
        '
        'txtCasetaID
        '
        Me.txtCasetaID.BackColor = System.Drawing.Color.Azure
        Me.txtCasetaID.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtCasetaID.Location = New System.Drawing.Point(109, 35)
        Me.txtCasetaID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCasetaID.MaxLength = 20
        Me.txtCasetaID.Name = "txtCasetaID"
        Me.txtCasetaID.Size = New System.Drawing.Size(167, 30)
        Me.txtCasetaID.TabIndex = 1097
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 36)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 25)
        Me.Label3.TabIndex = 1096
        Me.Label3.Text = "CasetaID:"
        '
        'btncancel
        '
        Me.btncancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btncancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btncancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btncancel.Image = My.Resources.Resources._erase
        Me.btncancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btncancel.Location = New System.Drawing.Point(767, 75)
        Me.btncancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(109, 66)
        Me.btncancel.TabIndex = 1095
        Me.btncancel.Text = "Cancelar"
        Me.btncancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btncancel.UseVisualStyleBackColor = False
        '
        'btnsave
        '
        Me.btnsave.BackColor = System.Drawing.Color.SteelBlue
        Me.btnsave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnsave.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.btnsave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsave.ForeColor = System.Drawing.Color.White
        Me.btnsave.Image = My.Resources.Resources.save
        Me.btnsave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnsave.Location = New System.Drawing.Point(649, 75)
        Me.btnsave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(111, 66)
        Me.btnsave.TabIndex = 1094
        Me.btnsave.Text = "Guardar"
        Me.btnsave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnsave.UseVisualStyleBackColor = False
        '
        'chkactive
        '
        Me.chkactive.AutoSize = True
        Me.chkactive.Location = New System.Drawing.Point(128, 75)
        Me.chkactive.Margin = New System.Windows.Forms.Padding(4)
        Me.chkactive.Name = "chkactive"
        Me.chkactive.Size = New System.Drawing.Size(88, 29)
        Me.chkactive.TabIndex = 1091
        Me.chkactive.Text = "Activo"
        Me.chkactive.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(284, 39)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 25)
        Me.Label1.TabIndex = 1090
        Me.Label1.Text = "Nombre:"
        '
        'txtcaseta
        '
        Me.txtcaseta.BackColor = System.Drawing.Color.Azure
        Me.txtcaseta.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtcaseta.Location = New System.Drawing.Point(379, 34)
        Me.txtcaseta.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcaseta.MaxLength = 20
        Me.txtcaseta.Name = "txtcaseta"
        Me.txtcaseta.Size = New System.Drawing.Size(497, 30)
        Me.txtcaseta.TabIndex = 1083
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 76)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 25)
        Me.Label5.TabIndex = 1089
        Me.Label5.Text = "Estado:"
        '
        'dgvcaseta
        '
        Me.dgvcaseta.AllowUserToAddRows = False
        Me.dgvcaseta.AllowUserToDeleteRows = False
        cellStyle1.BackColor = System.Drawing.Color.SkyBlue
        cellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvcaseta.AlternatingRowsDefaultCellStyle = cellStyle1
        Me.dgvcaseta.BackgroundColor = System.Drawing.Color.White
        cellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        cellStyle2.BackColor = System.Drawing.Color.SteelBlue
        cellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cellStyle2.ForeColor = System.Drawing.Color.White
        cellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        cellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        cellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvcaseta.ColumnHeadersDefaultCellStyle = cellStyle2
        Me.dgvcaseta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvcaseta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Numero, Me.Nombre, Me.Estado, Me.Editar})
        cellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        cellStyle3.BackColor = System.Drawing.SystemColors.Window
        cellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        cellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        cellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        cellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvcaseta.DefaultCellStyle = cellStyle3
        Me.dgvcaseta.EnableHeadersVisualStyles = False
        Me.dgvcaseta.Location = New System.Drawing.Point(19, 235)
        Me.dgvcaseta.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvcaseta.Name = "dgvcaseta"
        cellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        cellStyle4.BackColor = System.Drawing.SystemColors.Control
        cellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        cellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        cellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvcaseta.RowHeadersDefaultCellStyle = cellStyle4
        Me.dgvcaseta.RowHeadersVisible = False
        Me.dgvcaseta.RowHeadersWidth = 51
        cellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvcaseta.RowsDefaultCellStyle = cellStyle5
        Me.dgvcaseta.Size = New System.Drawing.Size(903, 297)
        Me.dgvcaseta.TabIndex = 1087
        '
        'Numero
        '
        Me.Numero.HeaderText = "#"
        Me.Numero.MinimumWidth = 6
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        Me.Numero.Width = 50
        '
        'Nombre
        '
        Me.Nombre.HeaderText = "Nombre"
        Me.Nombre.MinimumWidth = 6
        Me.Nombre.Name = "Nombre"
        Me.Nombre.ReadOnly = True
        Me.Nombre.Width = 472
        '
        'Estado
        '
        Me.Estado.HeaderText = "Estado"
        Me.Estado.MinimumWidth = 6
        Me.Estado.Name = "Estado"
        Me.Estado.Width = 65
        '
        'Editar
        '
        Me.Editar.HeaderText = "Acción"
        Me.Editar.MinimumWidth = 6
        Me.Editar.Name = "Editar"
        Me.Editar.Text = "Editar"
        Me.Editar.Width = 70
        '
        'txtbuscar
        '
        Me.txtbuscar.BackColor = System.Drawing.Color.Azure
        Me.txtbuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbuscar.Location = New System.Drawing.Point(516, 201)
        Me.txtbuscar.Margin = New System.Windows.Forms.Padding(4)
        Me.txtbuscar.Name = "txtbuscar"
        Me.txtbuscar.Size = New System.Drawing.Size(404, 30)
        Me.txtbuscar.TabIndex = 1089
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(424, 204)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 25)
        Me.Label2.TabIndex = 1090
        Me.Label2.Text = "Buscar:"
        '
        'FormCaseta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(937, 556)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtbuscar)
        Me.Controls.Add(Me.dgvcaseta)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormCaseta"
        Me.Text = "FormCaseta"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvcaseta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcaseta As System.Windows.Forms.TextBox
    Friend WithEvents chkactive As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dgvcaseta As System.Windows.Forms.DataGridView
    Friend WithEvents txtbuscar As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Estado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Editar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents txtCasetaID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
End Class
End Namespace
