Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReset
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnMantanimiento = New System.Windows.Forms.Button()
        Me.btnCopiarBase = New System.Windows.Forms.Button()
        Me.btnRestaurar = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtRuta = New System.Windows.Forms.TextBox()
        Me.bntArreglar = New System.Windows.Forms.Button()
        Me.txtEstatus = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Red
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(620, 60)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(116, 76)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Cancelar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.Color.SteelBlue
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReset.Location = New System.Drawing.Point(13, 60)
        Me.btnReset.Margin = New System.Windows.Forms.Padding(4)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(200, 78)
        Me.btnReset.TabIndex = 45
        Me.btnReset.Text = "InicializarBase"
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'btnMantanimiento
        '
        Me.btnMantanimiento.BackColor = System.Drawing.Color.SteelBlue
        Me.btnMantanimiento.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMantanimiento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMantanimiento.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMantanimiento.Location = New System.Drawing.Point(13, 161)
        Me.btnMantanimiento.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMantanimiento.Name = "btnMantanimiento"
        Me.btnMantanimiento.Size = New System.Drawing.Size(200, 78)
        Me.btnMantanimiento.TabIndex = 46
        Me.btnMantanimiento.Text = "Mantenimiento"
        Me.btnMantanimiento.UseVisualStyleBackColor = False
        '
        'btnCopiarBase
        '
        Me.btnCopiarBase.BackColor = System.Drawing.Color.SteelBlue
        Me.btnCopiarBase.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCopiarBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopiarBase.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCopiarBase.Location = New System.Drawing.Point(231, 60)
        Me.btnCopiarBase.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCopiarBase.Name = "btnCopiarBase"
        Me.btnCopiarBase.Size = New System.Drawing.Size(200, 78)
        Me.btnCopiarBase.TabIndex = 47
        Me.btnCopiarBase.Text = "Copia Base"
        Me.btnCopiarBase.UseVisualStyleBackColor = False
        '
        'btnRestaurar
        '
        Me.btnRestaurar.BackColor = System.Drawing.Color.SteelBlue
        Me.btnRestaurar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRestaurar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestaurar.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRestaurar.Location = New System.Drawing.Point(231, 161)
        Me.btnRestaurar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRestaurar.Name = "btnRestaurar"
        Me.btnRestaurar.Size = New System.Drawing.Size(200, 78)
        Me.btnRestaurar.TabIndex = 48
        Me.btnRestaurar.Text = "Restaurar Base"
        Me.btnRestaurar.UseVisualStyleBackColor = False
        '
        'txtRuta
        '
        Me.txtRuta.Enabled = False
        Me.txtRuta.Location = New System.Drawing.Point(4, 6)
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(740, 26)
        Me.txtRuta.TabIndex = 49
        '
        'bntArreglar
        '
        Me.bntArreglar.BackColor = System.Drawing.Color.SteelBlue
        Me.bntArreglar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bntArreglar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bntArreglar.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.bntArreglar.Location = New System.Drawing.Point(448, 161)
        Me.bntArreglar.Margin = New System.Windows.Forms.Padding(4)
        Me.bntArreglar.Name = "bntArreglar"
        Me.bntArreglar.Size = New System.Drawing.Size(200, 78)
        Me.bntArreglar.TabIndex = 50
        Me.bntArreglar.Text = "Arreglar Base"
        Me.bntArreglar.UseVisualStyleBackColor = False
        '
        'txtEstatus
        '
        Me.txtEstatus.BackColor = System.Drawing.Color.White
        Me.txtEstatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEstatus.Location = New System.Drawing.Point(142, 268)
        Me.txtEstatus.Name = "txtEstatus"
        Me.txtEstatus.Size = New System.Drawing.Size(454, 19)
        Me.txtEstatus.TabIndex = 51
        Me.txtEstatus.Visible = False
        '
        'frmReset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(749, 306)
        Me.Controls.Add(Me.txtEstatus)
        Me.Controls.Add(Me.bntArreglar)
        Me.Controls.Add(Me.txtRuta)
        Me.Controls.Add(Me.btnRestaurar)
        Me.Controls.Add(Me.btnCopiarBase)
        Me.Controls.Add(Me.btnMantanimiento)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmReset"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmReset"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents btnReset As Button
    Friend WithEvents btnMantanimiento As Button
    Friend WithEvents btnCopiarBase As Button
    Friend WithEvents btnRestaurar As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents txtRuta As TextBox
    Friend WithEvents bntArreglar As Button
    Friend WithEvents txtEstatus As TextBox
End Class
End Namespace
