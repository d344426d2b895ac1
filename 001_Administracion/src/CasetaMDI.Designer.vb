Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CasetaMDI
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
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnalarma = New System.Windows.Forms.Button()
        Me.btnmodope = New System.Windows.Forms.Button()
        Me.btncasetas = New System.Windows.Forms.Button()
        Me.btntramos = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnasignar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.panelbody = New System.Windows.Forms.Panel()
        Me.panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.panel1.Controls.Add(Me.TabControl1)
        Me.panel1.Controls.Add(Me.btnsalir)
        Me.panel1.Location = New System.Drawing.Point(1, -1)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(716, 96)
        Me.panel1.TabIndex = 12
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(622, 96)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.SteelBlue
        Me.TabPage1.Controls.Add(Me.btnalarma)
        Me.TabPage1.Controls.Add(Me.btnmodope)
        Me.TabPage1.Controls.Add(Me.btncasetas)
        Me.TabPage1.Controls.Add(Me.btntramos)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(614, 65)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "..:: Caseta ::.."
        '
        'btnalarma
        '
        Me.btnalarma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnalarma.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnalarma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnalarma.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnalarma.ForeColor = System.Drawing.Color.White
        Me.btnalarma.Image = My.Resources.Resources.blue_key
        Me.btnalarma.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnalarma.Location = New System.Drawing.Point(350, 4)
        Me.btnalarma.Name = "btnalarma"
        Me.btnalarma.Size = New System.Drawing.Size(77, 58)
        Me.btnalarma.TabIndex = 7
        Me.btnalarma.Text = "Alarmas"
        Me.btnalarma.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnalarma.UseVisualStyleBackColor = True
        '
        'btnmodope
        '
        Me.btnmodope.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnmodope.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnmodope.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnmodope.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnmodope.ForeColor = System.Drawing.Color.White
        Me.btnmodope.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnmodope.Location = New System.Drawing.Point(176, 4)
        Me.btnmodope.Name = "btnmodope"
        Me.btnmodope.Size = New System.Drawing.Size(158, 58)
        Me.btnmodope.TabIndex = 6
        Me.btnmodope.Text = "Operación"
        Me.btnmodope.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnmodope.UseVisualStyleBackColor = True
        '
        'btncasetas
        '
        Me.btncasetas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btncasetas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btncasetas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btncasetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncasetas.ForeColor = System.Drawing.Color.White
        Me.btncasetas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btncasetas.Location = New System.Drawing.Point(3, 4)
        Me.btncasetas.Name = "btncasetas"
        Me.btncasetas.Size = New System.Drawing.Size(75, 58)
        Me.btncasetas.TabIndex = 5
        Me.btncasetas.Text = "Caseta"
        Me.btncasetas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btncasetas.UseVisualStyleBackColor = True
        '
        'btntramos
        '
        Me.btntramos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btntramos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btntramos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btntramos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btntramos.ForeColor = System.Drawing.Color.White
        Me.btntramos.Image = My.Resources.Resources.taxi
        Me.btntramos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btntramos.Location = New System.Drawing.Point(84, 4)
        Me.btntramos.Name = "btntramos"
        Me.btntramos.Size = New System.Drawing.Size(75, 58)
        Me.btntramos.TabIndex = 4
        Me.btntramos.Text = "Tramos"
        Me.btntramos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btntramos.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.SteelBlue
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.btnasignar)
        Me.TabPage2.Location = New System.Drawing.Point(4, 27)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(614, 65)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "..:: Operación ::.."
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(88, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 58)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Modo Operación"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnasignar
        '
        Me.btnasignar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnasignar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnasignar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnasignar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnasignar.ForeColor = System.Drawing.Color.White
        Me.btnasignar.Image = My.Resources.Resources.list
        Me.btnasignar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnasignar.Location = New System.Drawing.Point(7, 3)
        Me.btnasignar.Name = "btnasignar"
        Me.btnasignar.Size = New System.Drawing.Size(75, 58)
        Me.btnasignar.TabIndex = 4
        Me.btnasignar.Text = "Asignar"
        Me.btnasignar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnasignar.UseVisualStyleBackColor = True
        '
        'btnsalir
        '
        Me.btnsalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnsalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnsalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsalir.ForeColor = System.Drawing.Color.White
        Me.btnsalir.Image = My.Resources.Resources._erase
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnsalir.Location = New System.Drawing.Point(628, 30)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Size = New System.Drawing.Size(75, 59)
        Me.btnsalir.TabIndex = 2
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnsalir.UseVisualStyleBackColor = True
        '
        'panelbody
        '
        Me.panelbody.AutoScroll = True
        Me.panelbody.BackColor = System.Drawing.Color.White
        Me.panelbody.Location = New System.Drawing.Point(1, 96)
        Me.panelbody.Name = "panelbody"
        Me.panelbody.Size = New System.Drawing.Size(716, 457)
        Me.panelbody.TabIndex = 13
        '
        'CasetaMDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(716, 554)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelbody)
        Me.Controls.Add(Me.panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CasetaMDI"
        Me.Text = "CONFIGURANDO CASETA"
        Me.panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents panel1 As Panel
    Friend WithEvents btncasetas As Button
    Friend WithEvents btntramos As Button
    Friend WithEvents btnsalir As Button
    Friend WithEvents panelbody As Panel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents btnmodope As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents btnasignar As Button
    Friend WithEvents btnalarma As Button
End Class
End Namespace
