Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTiraCarril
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblCarril = New System.Windows.Forms.Label()
        Me.cboCarril = New System.Windows.Forms.ComboBox()
        Me.dgvTira = New System.Windows.Forms.DataGridView()
        Me.btnPrimero = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnUltimo = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvTira, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblCarril)
        Me.Panel1.Controls.Add(Me.cboCarril)
        Me.Panel1.Controls.Add(Me.dgvTira)
        Me.Panel1.Controls.Add(Me.btnPrimero)
        Me.Panel1.Controls.Add(Me.btnAtras)
        Me.Panel1.Controls.Add(Me.btnAdelante)
        Me.Panel1.Controls.Add(Me.btnUltimo)
        Me.Panel1.Controls.Add(Me.btnCerrar)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(10, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(880, 575)
        Me.Panel1.TabIndex = 0
        '
        'lblCarril
        '
        Me.lblCarril.AutoSize = True
        Me.lblCarril.Location = New System.Drawing.Point(5, 8)
        Me.lblCarril.Name = "lblCarril"
        Me.lblCarril.Size = New System.Drawing.Size(50, 25)
        Me.lblCarril.TabIndex = 7
        Me.lblCarril.Text = "Carril"
        '
        'cboCarril
        '
        Me.cboCarril.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCarril.Location = New System.Drawing.Point(80, 5)
        Me.cboCarril.Name = "cboCarril"
        Me.cboCarril.Size = New System.Drawing.Size(150, 30)
        Me.cboCarril.TabIndex = 0
        '
        'dgvTira
        '
        Me.dgvTira.AllowUserToAddRows = False
        Me.dgvTira.AllowUserToDeleteRows = False
        Me.dgvTira.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.dgvTira.BackgroundColor = System.Drawing.Color.White
        Me.dgvTira.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTira.Location = New System.Drawing.Point(3, 40)
        Me.dgvTira.MultiSelect = False
        Me.dgvTira.Name = "dgvTira"
        Me.dgvTira.ReadOnly = True
        Me.dgvTira.RowHeadersWidth = 51
        Me.dgvTira.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTira.Size = New System.Drawing.Size(870, 456)
        Me.dgvTira.TabIndex = 1
        '
        'btnPrimero
        '
        Me.btnPrimero.Image = My.Resources.Resources.first
        Me.btnPrimero.Location = New System.Drawing.Point(3, 503)
        Me.btnPrimero.Name = "btnPrimero"
        Me.btnPrimero.Size = New System.Drawing.Size(61, 61)
        Me.btnPrimero.Text = "|<"
        Me.btnPrimero.TabIndex = 2
        '
        'btnAtras
        '
        Me.btnAtras.Image = My.Resources.Resources.back
        Me.btnAtras.Location = New System.Drawing.Point(67, 503)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(61, 61)
        Me.btnAtras.Text = "<"
        Me.btnAtras.TabIndex = 3
        '
        'btnAdelante
        '
        Me.btnAdelante.Image = My.Resources.Resources.forward
        Me.btnAdelante.Location = New System.Drawing.Point(131, 503)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(61, 61)
        Me.btnAdelante.Text = ">"
        Me.btnAdelante.TabIndex = 4
        '
        'btnUltimo
        '
        Me.btnUltimo.Image = My.Resources.Resources.last
        Me.btnUltimo.Location = New System.Drawing.Point(195, 503)
        Me.btnUltimo.Name = "btnUltimo"
        Me.btnUltimo.Size = New System.Drawing.Size(61, 61)
        Me.btnUltimo.Text = ">|"
        Me.btnUltimo.TabIndex = 5
        '
        'btnCerrar
        '
        Me.btnCerrar.Image = My.Resources.Resources.thumbs_down
        Me.btnCerrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCerrar.Location = New System.Drawing.Point(741, 503)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(132, 61)
        Me.btnCerrar.TabIndex = 6
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'frmTiraCarril
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmTiraCarril"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTiraCarril"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvTira, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblCarril As Label
    Friend WithEvents cboCarril As ComboBox
    Friend WithEvents dgvTira As DataGridView
    Friend WithEvents btnPrimero As Button
    Friend WithEvents btnAtras As Button
    Friend WithEvents btnAdelante As Button
    Friend WithEvents btnUltimo As Button
    Friend WithEvents btnCerrar As Button
End Class
End Namespace
