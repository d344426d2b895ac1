Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTecladoFolio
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.bt_point = New System.Windows.Forms.Button()
        Me.bt_backspace = New System.Windows.Forms.Button()
        Me.bt_0 = New System.Windows.Forms.Button()
        Me.bt_9 = New System.Windows.Forms.Button()
        Me.bt_8 = New System.Windows.Forms.Button()
        Me.bt_7 = New System.Windows.Forms.Button()
        Me.bt_6 = New System.Windows.Forms.Button()
        Me.bt_5 = New System.Windows.Forms.Button()
        Me.bt_4 = New System.Windows.Forms.Button()
        Me.bt_3 = New System.Windows.Forms.Button()
        Me.bt_2 = New System.Windows.Forms.Button()
        Me.bt_1 = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.btnCerrar)
        Me.GroupBox2.Controls.Add(Me.bt_point)
        Me.GroupBox2.Controls.Add(Me.bt_backspace)
        Me.GroupBox2.Controls.Add(Me.bt_0)
        Me.GroupBox2.Controls.Add(Me.bt_9)
        Me.GroupBox2.Controls.Add(Me.bt_8)
        Me.GroupBox2.Controls.Add(Me.bt_7)
        Me.GroupBox2.Controls.Add(Me.bt_6)
        Me.GroupBox2.Controls.Add(Me.bt_5)
        Me.GroupBox2.Controls.Add(Me.bt_4)
        Me.GroupBox2.Controls.Add(Me.bt_3)
        Me.GroupBox2.Controls.Add(Me.bt_2)
        Me.GroupBox2.Controls.Add(Me.bt_1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 18)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(508, 434)
        Me.GroupBox2.TabIndex = 118
        Me.GroupBox2.TabStop = False
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCerrar.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.btnCerrar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.btnCerrar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCerrar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCerrar.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.ForeColor = System.Drawing.Color.Black
        Me.btnCerrar.Location = New System.Drawing.Point(388, 163)
        Me.btnCerrar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(113, 98)
        Me.btnCerrar.TabIndex = 197
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'bt_point
        '
        Me.bt_point.BackColor = System.Drawing.Color.SteelBlue
        Me.bt_point.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.bt_point.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.bt_point.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bt_point.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.bt_point.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_point.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_point.ForeColor = System.Drawing.Color.Black
        Me.bt_point.Location = New System.Drawing.Point(11, 316)
        Me.bt_point.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt_point.Name = "bt_point"
        Me.bt_point.Size = New System.Drawing.Size(113, 98)
        Me.bt_point.TabIndex = 195
        Me.bt_point.Text = "."
        Me.bt_point.UseVisualStyleBackColor = False
        '
        'bt_backspace
        '
        Me.bt_backspace.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bt_backspace.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.bt_backspace.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.bt_backspace.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bt_backspace.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.bt_backspace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_backspace.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_backspace.ForeColor = System.Drawing.Color.Black
        Me.bt_backspace.Location = New System.Drawing.Point(246, 316)
        Me.bt_backspace.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt_backspace.Name = "bt_backspace"
        Me.bt_backspace.Size = New System.Drawing.Size(111, 98)
        Me.bt_backspace.TabIndex = 159
        Me.bt_backspace.Text = "Borrar"
        Me.bt_backspace.UseVisualStyleBackColor = False
        '
        'bt_0
        '
        Me.bt_0.BackColor = System.Drawing.Color.SteelBlue
        Me.bt_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.bt_0.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.bt_0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bt_0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.bt_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_0.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_0.ForeColor = System.Drawing.Color.Black
        Me.bt_0.Location = New System.Drawing.Point(128, 316)
        Me.bt_0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt_0.Name = "bt_0"
        Me.bt_0.Size = New System.Drawing.Size(113, 98)
        Me.bt_0.TabIndex = 156
        Me.bt_0.Text = "0"
        Me.bt_0.UseVisualStyleBackColor = False
        '
        'bt_9
        '
        Me.bt_9.BackColor = System.Drawing.Color.SteelBlue
        Me.bt_9.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.bt_9.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.bt_9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bt_9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.bt_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_9.ForeColor = System.Drawing.Color.Black
        Me.bt_9.Location = New System.Drawing.Point(246, 12)
        Me.bt_9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt_9.Name = "bt_9"
        Me.bt_9.Size = New System.Drawing.Size(111, 98)
        Me.bt_9.TabIndex = 155
        Me.bt_9.Text = "9"
        Me.bt_9.UseVisualStyleBackColor = False
        '
        'bt_8
        '
        Me.bt_8.BackColor = System.Drawing.Color.SteelBlue
        Me.bt_8.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.bt_8.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.bt_8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bt_8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.bt_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_8.ForeColor = System.Drawing.Color.Black
        Me.bt_8.Location = New System.Drawing.Point(128, 12)
        Me.bt_8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt_8.Name = "bt_8"
        Me.bt_8.Size = New System.Drawing.Size(113, 98)
        Me.bt_8.TabIndex = 154
        Me.bt_8.Text = "8"
        Me.bt_8.UseVisualStyleBackColor = False
        '
        'bt_7
        '
        Me.bt_7.BackColor = System.Drawing.Color.SteelBlue
        Me.bt_7.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.bt_7.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.bt_7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bt_7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.bt_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_7.ForeColor = System.Drawing.Color.Black
        Me.bt_7.Location = New System.Drawing.Point(9, 12)
        Me.bt_7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt_7.Name = "bt_7"
        Me.bt_7.Size = New System.Drawing.Size(113, 98)
        Me.bt_7.TabIndex = 153
        Me.bt_7.Text = "7"
        Me.bt_7.UseVisualStyleBackColor = False
        '
        'bt_6
        '
        Me.bt_6.BackColor = System.Drawing.Color.SteelBlue
        Me.bt_6.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.bt_6.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.bt_6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bt_6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.bt_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_6.ForeColor = System.Drawing.Color.Black
        Me.bt_6.Location = New System.Drawing.Point(246, 114)
        Me.bt_6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt_6.Name = "bt_6"
        Me.bt_6.Size = New System.Drawing.Size(111, 98)
        Me.bt_6.TabIndex = 152
        Me.bt_6.Text = "6"
        Me.bt_6.UseVisualStyleBackColor = False
        '
        'bt_5
        '
        Me.bt_5.BackColor = System.Drawing.Color.SteelBlue
        Me.bt_5.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.bt_5.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.bt_5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bt_5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.bt_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_5.ForeColor = System.Drawing.Color.Black
        Me.bt_5.Location = New System.Drawing.Point(128, 114)
        Me.bt_5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt_5.Name = "bt_5"
        Me.bt_5.Size = New System.Drawing.Size(113, 98)
        Me.bt_5.TabIndex = 151
        Me.bt_5.Text = "5"
        Me.bt_5.UseVisualStyleBackColor = False
        '
        'bt_4
        '
        Me.bt_4.BackColor = System.Drawing.Color.SteelBlue
        Me.bt_4.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.bt_4.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.bt_4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bt_4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.bt_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_4.ForeColor = System.Drawing.Color.Black
        Me.bt_4.Location = New System.Drawing.Point(10, 114)
        Me.bt_4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt_4.Name = "bt_4"
        Me.bt_4.Size = New System.Drawing.Size(113, 98)
        Me.bt_4.TabIndex = 150
        Me.bt_4.Text = "4"
        Me.bt_4.UseVisualStyleBackColor = False
        '
        'bt_3
        '
        Me.bt_3.BackColor = System.Drawing.Color.SteelBlue
        Me.bt_3.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.bt_3.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.bt_3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bt_3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.bt_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_3.ForeColor = System.Drawing.Color.Black
        Me.bt_3.Location = New System.Drawing.Point(246, 215)
        Me.bt_3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt_3.Name = "bt_3"
        Me.bt_3.Size = New System.Drawing.Size(111, 98)
        Me.bt_3.TabIndex = 149
        Me.bt_3.Text = "3"
        Me.bt_3.UseVisualStyleBackColor = False
        '
        'bt_2
        '
        Me.bt_2.BackColor = System.Drawing.Color.SteelBlue
        Me.bt_2.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.bt_2.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.bt_2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bt_2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.bt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_2.ForeColor = System.Drawing.Color.Black
        Me.bt_2.Location = New System.Drawing.Point(128, 215)
        Me.bt_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt_2.Name = "bt_2"
        Me.bt_2.Size = New System.Drawing.Size(113, 98)
        Me.bt_2.TabIndex = 148
        Me.bt_2.Text = "2"
        Me.bt_2.UseVisualStyleBackColor = False
        '
        'bt_1
        '
        Me.bt_1.BackColor = System.Drawing.Color.SteelBlue
        Me.bt_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.Highlight
        Me.bt_1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.bt_1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bt_1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.bt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_1.ForeColor = System.Drawing.Color.Black
        Me.bt_1.Location = New System.Drawing.Point(11, 215)
        Me.bt_1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt_1.Name = "bt_1"
        Me.bt_1.Size = New System.Drawing.Size(113, 98)
        Me.bt_1.TabIndex = 147
        Me.bt_1.Text = "1"
        Me.bt_1.UseVisualStyleBackColor = False
        '
        'frmTecladoFolio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(533, 470)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmTecladoFolio"
        Me.Text = "Capture Importe"
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents btnCerrar As System.Windows.Forms.Button
    Private WithEvents bt_point As System.Windows.Forms.Button
    Private WithEvents bt_backspace As System.Windows.Forms.Button
    Private WithEvents bt_0 As System.Windows.Forms.Button
    Private WithEvents bt_9 As System.Windows.Forms.Button
    Private WithEvents bt_8 As System.Windows.Forms.Button
    Private WithEvents bt_7 As System.Windows.Forms.Button
    Private WithEvents bt_6 As System.Windows.Forms.Button
    Private WithEvents bt_5 As System.Windows.Forms.Button
    Private WithEvents bt_4 As System.Windows.Forms.Button
    Private WithEvents bt_3 As System.Windows.Forms.Button
    Private WithEvents bt_2 As System.Windows.Forms.Button
    Private WithEvents bt_1 As System.Windows.Forms.Button
End Class
End Namespace
