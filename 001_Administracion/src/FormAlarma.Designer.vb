Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAlarma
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btncanceltipo = New System.Windows.Forms.Button()
        Me.txttipo = New System.Windows.Forms.TextBox()
        Me.btnsavetipo = New System.Windows.Forms.Button()
        Me.dgvtipo = New System.Windows.Forms.DataGridView()
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Accion = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvalarma = New System.Windows.Forms.DataGridView()
        Me.Identificador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoAlarma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NombreAlarma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Action = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btncancelalarma = New System.Windows.Forms.Button()
        Me.btnsavealarma = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtalarma = New System.Windows.Forms.TextBox()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.txtbuscaralarma = New System.Windows.Forms.TextBox()
        Me.txtbuscartipo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvtipo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvalarma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btncanceltipo)
        Me.GroupBox1.Controls.Add(Me.txttipo)
        Me.GroupBox1.Controls.Add(Me.btnsavetipo)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(15, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 216)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "..:: Información de tipo de alarma ::.."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Nombre:"
        '
        'btncanceltipo
        '
        Me.btncanceltipo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btncanceltipo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btncanceltipo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btncanceltipo.Image = Global.My.Resources.Resources.erase1
        Me.btncanceltipo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btncanceltipo.Location = New System.Drawing.Point(146, 85)
        Me.btncanceltipo.Name = "btncanceltipo"
        Me.btncanceltipo.Size = New System.Drawing.Size(84, 54)
        Me.btncanceltipo.TabIndex = 5
        Me.btncanceltipo.Text = "Cancelar"
        Me.btncanceltipo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btncanceltipo.UseVisualStyleBackColor = False
        '
        'txttipo
        '
        Me.txttipo.BackColor = System.Drawing.Color.Azure
        Me.txttipo.Location = New System.Drawing.Point(6, 53)
        Me.txttipo.Name = "txttipo"
        Me.txttipo.Size = New System.Drawing.Size(264, 26)
        Me.txttipo.TabIndex = 4
        '
        'btnsavetipo
        '
        Me.btnsavetipo.BackColor = System.Drawing.Color.SteelBlue
        Me.btnsavetipo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnsavetipo.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.btnsavetipo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsavetipo.ForeColor = System.Drawing.Color.White
        Me.btnsavetipo.Image = Global.My.Resources.Resources.save
        Me.btnsavetipo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnsavetipo.Location = New System.Drawing.Point(46, 85)
        Me.btnsavetipo.Name = "btnsavetipo"
        Me.btnsavetipo.Size = New System.Drawing.Size(81, 54)
        Me.btnsavetipo.TabIndex = 0
        Me.btnsavetipo.Text = "Guardar"
        Me.btnsavetipo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnsavetipo.UseVisualStyleBackColor = False
        '
        'dgvtipo
        '
        Me.dgvtipo.AllowUserToAddRows = False
        Me.dgvtipo.AllowUserToDeleteRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.SkyBlue
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvtipo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvtipo.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvtipo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvtipo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvtipo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Numero, Me.Tipo, Me.Accion})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvtipo.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvtipo.EnableHeadersVisualStyles = False
        Me.dgvtipo.Location = New System.Drawing.Point(15, 280)
        Me.dgvtipo.Name = "dgvtipo"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvtipo.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvtipo.RowHeadersVisible = False
        Me.dgvtipo.Size = New System.Drawing.Size(296, 209)
        Me.dgvtipo.TabIndex = 1
        '
        'Numero
        '
        Me.Numero.HeaderText = "#"
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        Me.Numero.Width = 50
        '
        'Tipo
        '
        Me.Tipo.HeaderText = "Nombre"
        Me.Tipo.Name = "Tipo"
        Me.Tipo.ReadOnly = True
        Me.Tipo.Width = 150
        '
        'Accion
        '
        Me.Accion.HeaderText = "Acción"
        Me.Accion.Name = "Accion"
        Me.Accion.Width = 70
        '
        'dgvalarma
        '
        Me.dgvalarma.AllowUserToAddRows = False
        Me.dgvalarma.AllowUserToDeleteRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.SkyBlue
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvalarma.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvalarma.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvalarma.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvalarma.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvalarma.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Identificador, Me.IdTipo, Me.TipoAlarma, Me.NombreAlarma, Me.Action})
        Me.dgvalarma.EnableHeadersVisualStyles = False
        Me.dgvalarma.Location = New System.Drawing.Point(317, 280)
        Me.dgvalarma.Name = "dgvalarma"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvalarma.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvalarma.RowHeadersVisible = False
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvalarma.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvalarma.Size = New System.Drawing.Size(375, 209)
        Me.dgvalarma.TabIndex = 3
        '
        'Identificador
        '
        Me.Identificador.HeaderText = "#"
        Me.Identificador.Name = "Identificador"
        Me.Identificador.ReadOnly = True
        Me.Identificador.Width = 50
        '
        'IdTipo
        '
        Me.IdTipo.HeaderText = "IdTipo"
        Me.IdTipo.Name = "IdTipo"
        Me.IdTipo.ReadOnly = True
        Me.IdTipo.Visible = False
        '
        'TipoAlarma
        '
        Me.TipoAlarma.HeaderText = "Tipo"
        Me.TipoAlarma.Name = "TipoAlarma"
        Me.TipoAlarma.ReadOnly = True
        Me.TipoAlarma.Width = 125
        '
        'NombreAlarma
        '
        Me.NombreAlarma.HeaderText = "Nombre"
        Me.NombreAlarma.Name = "NombreAlarma"
        Me.NombreAlarma.ReadOnly = True
        Me.NombreAlarma.Width = 125
        '
        'Action
        '
        Me.Action.HeaderText = "Accion"
        Me.Action.Name = "Action"
        Me.Action.Width = 70
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btncancelalarma)
        Me.GroupBox2.Controls.Add(Me.btnsavealarma)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtalarma)
        Me.GroupBox2.Controls.Add(Me.cmbtipo)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(317, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(375, 216)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "..:: Información de alarmas ::.."
        '
        'btncancelalarma
        '
        Me.btncancelalarma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btncancelalarma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btncancelalarma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btncancelalarma.Image = Global.My.Resources.Resources.erase1
        Me.btncancelalarma.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btncancelalarma.Location = New System.Drawing.Point(186, 143)
        Me.btncancelalarma.Name = "btncancelalarma"
        Me.btncancelalarma.Size = New System.Drawing.Size(84, 54)
        Me.btncancelalarma.TabIndex = 8
        Me.btncancelalarma.Text = "Cancelar"
        Me.btncancelalarma.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btncancelalarma.UseVisualStyleBackColor = False
        '
        'btnsavealarma
        '
        Me.btnsavealarma.BackColor = System.Drawing.Color.SteelBlue
        Me.btnsavealarma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnsavealarma.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.btnsavealarma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsavealarma.ForeColor = System.Drawing.Color.White
        Me.btnsavealarma.Image = Global.My.Resources.Resources.save
        Me.btnsavealarma.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnsavealarma.Location = New System.Drawing.Point(86, 143)
        Me.btnsavealarma.Name = "btnsavealarma"
        Me.btnsavealarma.Size = New System.Drawing.Size(81, 54)
        Me.btnsavealarma.TabIndex = 7
        Me.btnsavealarma.Text = "Guardar"
        Me.btnsavealarma.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnsavealarma.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Nombre:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Tipo:"
        '
        'txtalarma
        '
        Me.txtalarma.BackColor = System.Drawing.Color.Azure
        Me.txtalarma.Location = New System.Drawing.Point(22, 111)
        Me.txtalarma.Name = "txtalarma"
        Me.txtalarma.Size = New System.Drawing.Size(331, 26)
        Me.txtalarma.TabIndex = 1
        '
        'cmbtipo
        '
        Me.cmbtipo.BackColor = System.Drawing.Color.Azure
        Me.cmbtipo.FormattingEnabled = True
        Me.cmbtipo.Location = New System.Drawing.Point(22, 53)
        Me.cmbtipo.Name = "cmbtipo"
        Me.cmbtipo.Size = New System.Drawing.Size(331, 28)
        Me.cmbtipo.TabIndex = 0
        '
        'txtbuscaralarma
        '
        Me.txtbuscaralarma.BackColor = System.Drawing.Color.Azure
        Me.txtbuscaralarma.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbuscaralarma.Location = New System.Drawing.Point(503, 248)
        Me.txtbuscaralarma.Name = "txtbuscaralarma"
        Me.txtbuscaralarma.Size = New System.Drawing.Size(189, 26)
        Me.txtbuscaralarma.TabIndex = 4
        '
        'txtbuscartipo
        '
        Me.txtbuscartipo.BackColor = System.Drawing.Color.Azure
        Me.txtbuscartipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbuscartipo.Location = New System.Drawing.Point(102, 248)
        Me.txtbuscartipo.Name = "txtbuscartipo"
        Me.txtbuscartipo.Size = New System.Drawing.Size(189, 26)
        Me.txtbuscartipo.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(434, 251)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Buscar:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(33, 251)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 20)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Buscar:"
        '
        'FormAlarma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(704, 502)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtbuscartipo)
        Me.Controls.Add(Me.txtbuscaralarma)
        Me.Controls.Add(Me.dgvalarma)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.dgvtipo)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormAlarma"
        Me.Text = "FormAlarma"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvtipo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvalarma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents dgvtipo As DataGridView
    Friend WithEvents dgvalarma As DataGridView
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btncanceltipo As Button
    Friend WithEvents txttipo As TextBox
    Friend WithEvents btnsavetipo As Button
    Friend WithEvents btncancelalarma As Button
    Friend WithEvents btnsavealarma As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtalarma As TextBox
    Friend WithEvents cmbtipo As ComboBox
    Friend WithEvents txtbuscaralarma As TextBox
    Friend WithEvents txtbuscartipo As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Numero As DataGridViewTextBoxColumn
    Friend WithEvents Tipo As DataGridViewTextBoxColumn
    Friend WithEvents Accion As DataGridViewButtonColumn
    Friend WithEvents Identificador As DataGridViewTextBoxColumn
    Friend WithEvents IdTipo As DataGridViewTextBoxColumn
    Friend WithEvents TipoAlarma As DataGridViewTextBoxColumn
    Friend WithEvents NombreAlarma As DataGridViewTextBoxColumn
    Friend WithEvents Action As DataGridViewButtonColumn
End Class
End Namespace
