Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCasetaTramo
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvtramocaseta = New System.Windows.Forms.DataGridView()
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CasetaId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TramoId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Caseta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tramo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Estado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Editar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkactive = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbcaseta = New System.Windows.Forms.ComboBox()
        Me.cmbtramo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtbuscar = New System.Windows.Forms.TextBox()
        CType(Me.dgvtramocaseta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvtramocaseta
        '
        Me.dgvtramocaseta.AllowUserToAddRows = False
        Me.dgvtramocaseta.AllowUserToDeleteRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.SkyBlue
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvtramocaseta.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvtramocaseta.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvtramocaseta.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvtramocaseta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvtramocaseta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Numero, Me.CasetaId, Me.TramoId, Me.Caseta, Me.Tramo, Me.Estado, Me.Editar})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvtramocaseta.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvtramocaseta.EnableHeadersVisualStyles = False
        Me.dgvtramocaseta.Location = New System.Drawing.Point(13, 217)
        Me.dgvtramocaseta.Name = "dgvtramocaseta"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvtramocaseta.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvtramocaseta.RowHeadersVisible = False
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvtramocaseta.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvtramocaseta.Size = New System.Drawing.Size(679, 208)
        Me.dgvtramocaseta.TabIndex = 1093
        '
        'Numero
        '
        Me.Numero.HeaderText = "#"
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        Me.Numero.Width = 50
        '
        'CasetaId
        '
        Me.CasetaId.HeaderText = "CasetaId"
        Me.CasetaId.Name = "CasetaId"
        Me.CasetaId.ReadOnly = True
        Me.CasetaId.Visible = False
        '
        'TramoId
        '
        Me.TramoId.HeaderText = "TramoId"
        Me.TramoId.Name = "TramoId"
        Me.TramoId.ReadOnly = True
        Me.TramoId.Visible = False
        '
        'Caseta
        '
        Me.Caseta.HeaderText = "Caseta"
        Me.Caseta.Name = "Caseta"
        Me.Caseta.ReadOnly = True
        Me.Caseta.Width = 239
        '
        'Tramo
        '
        Me.Tramo.HeaderText = "Tramo"
        Me.Tramo.Name = "Tramo"
        Me.Tramo.ReadOnly = True
        Me.Tramo.Width = 239
        '
        'Estado
        '
        Me.Estado.HeaderText = "Estado"
        Me.Estado.Name = "Estado"
        Me.Estado.Width = 65
        '
        'Editar
        '
        Me.Editar.HeaderText = "Acción"
        Me.Editar.Name = "Editar"
        Me.Editar.Width = 65
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkactive)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmbcaseta)
        Me.GroupBox1.Controls.Add(Me.cmbtramo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btncancel)
        Me.GroupBox1.Controls.Add(Me.btnsave)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(13, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(679, 158)
        Me.GroupBox1.TabIndex = 1092
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "..:: Información de asignación ::.."
        '
        'chkactive
        '
        Me.chkactive.AutoSize = True
        Me.chkactive.Location = New System.Drawing.Point(96, 92)
        Me.chkactive.Name = "chkactive"
        Me.chkactive.Size = New System.Drawing.Size(71, 24)
        Me.chkactive.TabIndex = 1098
        Me.chkactive.Text = "Activo"
        Me.chkactive.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 20)
        Me.Label5.TabIndex = 1097
        Me.Label5.Text = "Estado:"
        '
        'cmbcaseta
        '
        Me.cmbcaseta.BackColor = System.Drawing.Color.Azure
        Me.cmbcaseta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcaseta.FormattingEnabled = True
        Me.cmbcaseta.Location = New System.Drawing.Point(96, 28)
        Me.cmbcaseta.Name = "cmbcaseta"
        Me.cmbcaseta.Size = New System.Drawing.Size(567, 28)
        Me.cmbcaseta.TabIndex = 1096
        '
        'cmbtramo
        '
        Me.cmbtramo.BackColor = System.Drawing.Color.Azure
        Me.cmbtramo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtramo.FormattingEnabled = True
        Me.cmbtramo.Location = New System.Drawing.Point(96, 59)
        Me.cmbtramo.Name = "cmbtramo"
        Me.cmbtramo.Size = New System.Drawing.Size(567, 28)
        Me.cmbtramo.TabIndex = 1095
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 20)
        Me.Label3.TabIndex = 1094
        Me.Label3.Text = "Tramo:"
        '
        'btncancel
        '
        Me.btncancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btncancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btncancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btncancel.Image = My.Resources.Resources._erase
        Me.btncancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btncancel.Location = New System.Drawing.Point(372, 93)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(82, 54)
        Me.btncancel.TabIndex = 1093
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
        Me.btnsave.Location = New System.Drawing.Point(283, 93)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(83, 54)
        Me.btnsave.TabIndex = 1092
        Me.btnsave.Text = "Guardar"
        Me.btnsave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnsave.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 1090
        Me.Label1.Text = "Caseta:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(316, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 20)
        Me.Label2.TabIndex = 1095
        Me.Label2.Text = "Buscar:"
        '
        'txtbuscar
        '
        Me.txtbuscar.BackColor = System.Drawing.Color.Azure
        Me.txtbuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbuscar.Location = New System.Drawing.Point(385, 189)
        Me.txtbuscar.Name = "txtbuscar"
        Me.txtbuscar.Size = New System.Drawing.Size(307, 26)
        Me.txtbuscar.TabIndex = 1094
        '
        'FormCasetaTramo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(704, 443)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtbuscar)
        Me.Controls.Add(Me.dgvtramocaseta)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormCasetaTramo"
        Me.Text = "FormCasetaTramo"
        CType(Me.dgvtramocaseta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvtramocaseta As DataGridView
    Private WithEvents GroupBox1 As GroupBox
    Friend WithEvents btncancel As Button
    Friend WithEvents btnsave As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbcaseta As ComboBox
    Friend WithEvents cmbtramo As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtbuscar As TextBox
    Friend WithEvents chkactive As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Numero As DataGridViewTextBoxColumn
    Friend WithEvents CasetaId As DataGridViewTextBoxColumn
    Friend WithEvents TramoId As DataGridViewTextBoxColumn
    Friend WithEvents Caseta As DataGridViewTextBoxColumn
    Friend WithEvents Tramo As DataGridViewTextBoxColumn
    Friend WithEvents Estado As DataGridViewCheckBoxColumn
    Friend WithEvents Editar As DataGridViewButtonColumn
End Class
End Namespace
