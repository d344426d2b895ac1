Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmReenvioTransacciones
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
        Me.PanelPrincipal = New System.Windows.Forms.Panel()
        Me.lblFilasEncontradas = New System.Windows.Forms.Label()
        Me.dgvAforo = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnReenviar = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cboFechaFin = New System.Windows.Forms.ComboBox()
        Me.cboFechaInicio = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFechaInicio = New System.Windows.Forms.Label()
        Me.lblFiltrar = New System.Windows.Forms.Label()
        Me.PanelPrincipal.SuspendLayout()
        CType(Me.dgvAforo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelPrincipal
        '
        Me.PanelPrincipal.BackColor = System.Drawing.Color.White
        Me.PanelPrincipal.Controls.Add(Me.lblFilasEncontradas)
        Me.PanelPrincipal.Controls.Add(Me.dgvAforo)
        Me.PanelPrincipal.Controls.Add(Me.Panel1)
        Me.PanelPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.PanelPrincipal.Name = "PanelPrincipal"
        Me.PanelPrincipal.Size = New System.Drawing.Size(1172, 616)
        Me.PanelPrincipal.TabIndex = 0
        '
        'lblFilasEncontradas
        '
        Me.lblFilasEncontradas.AutoSize = True
        Me.lblFilasEncontradas.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilasEncontradas.Location = New System.Drawing.Point(4, 103)
        Me.lblFilasEncontradas.Name = "lblFilasEncontradas"
        Me.lblFilasEncontradas.Size = New System.Drawing.Size(20, 24)
        Me.lblFilasEncontradas.TabIndex = 4
        Me.lblFilasEncontradas.Text = "0"
        '
        'dgvAforo
        '
        Me.dgvAforo.BackgroundColor = System.Drawing.Color.White
        Me.dgvAforo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAforo.Location = New System.Drawing.Point(3, 130)
        Me.dgvAforo.Name = "dgvAforo"
        Me.dgvAforo.RowHeadersWidth = 51
        Me.dgvAforo.RowTemplate.Height = 24
        Me.dgvAforo.Size = New System.Drawing.Size(1166, 483)
        Me.dgvAforo.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.Controls.Add(Me.btnReenviar)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.cboFechaFin)
        Me.Panel1.Controls.Add(Me.cboFechaInicio)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblFechaInicio)
        Me.Panel1.Controls.Add(Me.lblFiltrar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1172, 100)
        Me.Panel1.TabIndex = 0
        '
        'btnReenviar
        '
        Me.btnReenviar.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnReenviar.FlatAppearance.BorderSize = 0
        Me.btnReenviar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReenviar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReenviar.ForeColor = System.Drawing.Color.White
        Me.btnReenviar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnReenviar.Location = New System.Drawing.Point(831, 22)
        Me.btnReenviar.Name = "btnReenviar"
        Me.btnReenviar.Size = New System.Drawing.Size(134, 60)
        Me.btnReenviar.TabIndex = 25
        Me.btnReenviar.Text = "Reenviar"
        Me.btnReenviar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReenviar.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(1026, 22)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(134, 60)
        Me.btnClose.TabIndex = 24
        Me.btnClose.Text = "Salir"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'cboFechaFin
        '
        Me.cboFechaFin.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboFechaFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFechaFin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboFechaFin.FormattingEnabled = True
        Me.cboFechaFin.Location = New System.Drawing.Point(528, 47)
        Me.cboFechaFin.Name = "cboFechaFin"
        Me.cboFechaFin.Size = New System.Drawing.Size(279, 33)
        Me.cboFechaFin.TabIndex = 5
        '
        'cboFechaInicio
        '
        Me.cboFechaInicio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboFechaInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFechaInicio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboFechaInicio.FormattingEnabled = True
        Me.cboFechaInicio.Location = New System.Drawing.Point(131, 44)
        Me.cboFechaInicio.Name = "cboFechaInicio"
        Me.cboFechaInicio.Size = New System.Drawing.Size(276, 33)
        Me.cboFechaInicio.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(417, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 25)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Fecha Fin:"
        '
        'lblFechaInicio
        '
        Me.lblFechaInicio.AutoSize = True
        Me.lblFechaInicio.ForeColor = System.Drawing.Color.White
        Me.lblFechaInicio.Location = New System.Drawing.Point(3, 52)
        Me.lblFechaInicio.Name = "lblFechaInicio"
        Me.lblFechaInicio.Size = New System.Drawing.Size(123, 25)
        Me.lblFechaInicio.TabIndex = 1
        Me.lblFechaInicio.Text = "Fecha Inicio:"
        '
        'lblFiltrar
        '
        Me.lblFiltrar.AutoSize = True
        Me.lblFiltrar.ForeColor = System.Drawing.Color.White
        Me.lblFiltrar.Location = New System.Drawing.Point(3, 7)
        Me.lblFiltrar.Name = "lblFiltrar"
        Me.lblFiltrar.Size = New System.Drawing.Size(223, 25)
        Me.lblFiltrar.TabIndex = 0
        Me.lblFiltrar.Text = "Reenviar Transacciones"
        '
        'frmReenvioTransacciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1172, 616)
        Me.Controls.Add(Me.PanelPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmReenvioTransacciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmReenvioTransacciones"
        Me.PanelPrincipal.ResumeLayout(False)
        Me.PanelPrincipal.PerformLayout()
        CType(Me.dgvAforo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelPrincipal As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cboFechaFin As ComboBox
    Friend WithEvents cboFechaInicio As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lblFechaInicio As Label
    Friend WithEvents lblFiltrar As Label
    Friend WithEvents btnClose As Button
    Friend WithEvents btnReenviar As Button
    Friend WithEvents dgvAforo As DataGridView
    Friend WithEvents lblFilasEncontradas As Label
End Class
End Namespace
