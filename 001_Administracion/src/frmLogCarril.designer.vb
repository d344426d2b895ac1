Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogCarril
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
        Dim dgvAlarma_AlternatingRowsDefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvPre_AlternatingRowsDefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvTele_AlternatingRowsDefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvTag_AlternatingRowsDefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvNavegacion_AlternatingRowsDefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvArchivos_AlternatingRowsDefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabLog = New System.Windows.Forms.TabControl()
        Me.TabAlarma = New System.Windows.Forms.TabPage()
        Me.PanelAlarma = New System.Windows.Forms.Panel()
        Me.lblFilasEncontras = New System.Windows.Forms.Label()
        Me.txtNumeroFilas = New System.Windows.Forms.TextBox()
        Me.lblMostrar = New System.Windows.Forms.Label()
        Me.cboFecha = New System.Windows.Forms.ComboBox()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.dgvAlarma = New System.Windows.Forms.DataGridView()
        Me.TabTabOperacion = New System.Windows.Forms.TabPage()
        Me.dgvOperacion = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblFilasOperacion = New System.Windows.Forms.Label()
        Me.txtFilasOperacion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboFechaOperacion = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabTPV = New System.Windows.Forms.TabPage()
        Me.dgvTPV = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblFilasTPV = New System.Windows.Forms.Label()
        Me.txtFilasTPV = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboFechaTpv = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPreclasificado = New System.Windows.Forms.TabPage()
        Me.dgvPre = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnConsultarPreclasificado = New System.Windows.Forms.Button()
        Me.dtpFechaFinPreclasificado = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpFechaInicioPreclasificado = New System.Windows.Forms.DateTimePicker()
        Me.txtFilasPre = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabTelepejae = New System.Windows.Forms.TabPage()
        Me.dgvTele = New System.Windows.Forms.DataGridView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnConsultarTelepeaje = New System.Windows.Forms.Button()
        Me.dtpFechaFinTelepeaje = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtpFechaInicioTelepeaje = New System.Windows.Forms.DateTimePicker()
        Me.txtTelepeaje = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabConsultaTag = New System.Windows.Forms.TabPage()
        Me.dgvTag = New System.Windows.Forms.DataGridView()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnConsultarTag = New System.Windows.Forms.Button()
        Me.dtpFechaFinTag = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpFechaInicioTag = New System.Windows.Forms.DateTimePicker()
        Me.txtTag = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabNavegacion = New System.Windows.Forms.TabPage()
        Me.dgvNavegacion = New System.Windows.Forms.DataGridView()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtNavegacion = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabArchivos = New System.Windows.Forms.TabPage()
        Me.dgvArchivos = New System.Windows.Forms.DataGridView()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtArchivo = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnConsultarNavegacion = New System.Windows.Forms.Button()
        Me.dtpFechaFinNavegacion = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dtpFechaInicioNavegacion = New System.Windows.Forms.DateTimePicker()
        Me.btnConsultarArchivo = New System.Windows.Forms.Button()
        Me.dtpFechaFinArchivos = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dtpFechaInicioArchivos = New System.Windows.Forms.DateTimePicker()
        Me.TabLog.SuspendLayout()
        Me.TabAlarma.SuspendLayout()
        Me.PanelAlarma.SuspendLayout()
        CType(Me.dgvAlarma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabTabOperacion.SuspendLayout()
        CType(Me.dgvOperacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabTPV.SuspendLayout()
        CType(Me.dgvTPV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabPreclasificado.SuspendLayout()
        CType(Me.dgvPre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TabTelepejae.SuspendLayout()
        CType(Me.dgvTele, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TabConsultaTag.SuspendLayout()
        CType(Me.dgvTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.TabNavegacion.SuspendLayout()
        CType(Me.dgvNavegacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.TabArchivos.SuspendLayout()
        CType(Me.dgvArchivos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabLog
        '
        Me.TabLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabLog.Controls.Add(Me.TabAlarma)
        Me.TabLog.Controls.Add(Me.TabTabOperacion)
        Me.TabLog.Controls.Add(Me.TabTPV)
        Me.TabLog.Controls.Add(Me.TabPreclasificado)
        Me.TabLog.Controls.Add(Me.TabTelepejae)
        Me.TabLog.Controls.Add(Me.TabConsultaTag)
        Me.TabLog.Controls.Add(Me.TabNavegacion)
        Me.TabLog.Controls.Add(Me.TabArchivos)
        Me.TabLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabLog.Location = New System.Drawing.Point(3, 2)
        Me.TabLog.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabLog.Name = "TabLog"
        Me.TabLog.SelectedIndex = 0
        Me.TabLog.Size = New System.Drawing.Size(1616, 911)
        Me.TabLog.TabIndex = 0
        '
        'TabAlarma
        '
        Me.TabAlarma.Controls.Add(Me.PanelAlarma)
        Me.TabAlarma.Controls.Add(Me.dgvAlarma)
        Me.TabAlarma.Location = New System.Drawing.Point(4, 38)
        Me.TabAlarma.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabAlarma.Name = "TabAlarma"
        Me.TabAlarma.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabAlarma.Size = New System.Drawing.Size(1607, 853)
        Me.TabAlarma.TabIndex = 0
        Me.TabAlarma.Text = "Alarmas"
        Me.TabAlarma.UseVisualStyleBackColor = True
        '
        'PanelAlarma
        '
        Me.PanelAlarma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelAlarma.BackColor = System.Drawing.Color.Navy
        Me.PanelAlarma.Controls.Add(Me.lblFilasEncontras)
        Me.PanelAlarma.Controls.Add(Me.txtNumeroFilas)
        Me.PanelAlarma.Controls.Add(Me.lblMostrar)
        Me.PanelAlarma.Controls.Add(Me.cboFecha)
        Me.PanelAlarma.Controls.Add(Me.lblFecha)
        Me.PanelAlarma.Location = New System.Drawing.Point(0, 2)
        Me.PanelAlarma.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelAlarma.Name = "PanelAlarma"
        Me.PanelAlarma.Size = New System.Drawing.Size(1604, 72)
        Me.PanelAlarma.TabIndex = 26
        '
        'lblFilasEncontras
        '
        Me.lblFilasEncontras.AutoSize = True
        Me.lblFilasEncontras.ForeColor = System.Drawing.Color.White
        Me.lblFilasEncontras.Location = New System.Drawing.Point(732, 21)
        Me.lblFilasEncontras.Name = "lblFilasEncontras"
        Me.lblFilasEncontras.Size = New System.Drawing.Size(26, 29)
        Me.lblFilasEncontras.TabIndex = 4
        Me.lblFilasEncontras.Text = "0"
        '
        'txtNumeroFilas
        '
        Me.txtNumeroFilas.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroFilas.Location = New System.Drawing.Point(112, 17)
        Me.txtNumeroFilas.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtNumeroFilas.Name = "txtNumeroFilas"
        Me.txtNumeroFilas.Size = New System.Drawing.Size(100, 41)
        Me.txtNumeroFilas.TabIndex = 3
        Me.txtNumeroFilas.Text = "1000"
        '
        'lblMostrar
        '
        Me.lblMostrar.AutoSize = True
        Me.lblMostrar.ForeColor = System.Drawing.Color.White
        Me.lblMostrar.Location = New System.Drawing.Point(5, 26)
        Me.lblMostrar.Name = "lblMostrar"
        Me.lblMostrar.Size = New System.Drawing.Size(100, 29)
        Me.lblMostrar.TabIndex = 2
        Me.lblMostrar.Text = "Mostrar:"
        '
        'cboFecha
        '
        Me.cboFecha.FormattingEnabled = True
        Me.cboFecha.Location = New System.Drawing.Point(379, 18)
        Me.cboFecha.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboFecha.Name = "cboFecha"
        Me.cboFecha.Size = New System.Drawing.Size(243, 37)
        Me.cboFecha.TabIndex = 1
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.ForeColor = System.Drawing.Color.White
        Me.lblFecha.Location = New System.Drawing.Point(285, 26)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(86, 29)
        Me.lblFecha.TabIndex = 0
        Me.lblFecha.Text = "Fecha:"
        '
        'dgvAlarma
        '
        Me.dgvAlarma.AllowUserToAddRows = False
        Me.dgvAlarma.AllowUserToDeleteRows = False
        Me.dgvAlarma.AllowUserToResizeColumns = False
        dgvAlarma_AlternatingRowsDefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvAlarma.AlternatingRowsDefaultCellStyle = dgvAlarma_AlternatingRowsDefaultCellStyle
        Me.dgvAlarma.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAlarma.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvAlarma.BackgroundColor = System.Drawing.Color.White
        Me.dgvAlarma.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAlarma.Location = New System.Drawing.Point(7, 82)
        Me.dgvAlarma.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvAlarma.Name = "dgvAlarma"
        Me.dgvAlarma.RowHeadersVisible = False
        Me.dgvAlarma.RowHeadersWidth = 51
        Me.dgvAlarma.RowTemplate.Height = 35
        Me.dgvAlarma.Size = New System.Drawing.Size(1593, 764)
        Me.dgvAlarma.TabIndex = 25
        '
        'TabTabOperacion
        '
        Me.TabTabOperacion.Controls.Add(Me.dgvOperacion)
        Me.TabTabOperacion.Controls.Add(Me.Panel1)
        Me.TabTabOperacion.Location = New System.Drawing.Point(4, 38)
        Me.TabTabOperacion.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabTabOperacion.Name = "TabTabOperacion"
        Me.TabTabOperacion.Size = New System.Drawing.Size(1607, 853)
        Me.TabTabOperacion.TabIndex = 6
        Me.TabTabOperacion.Text = "Operacion"
        Me.TabTabOperacion.UseVisualStyleBackColor = True
        '
        'dgvOperacion
        '
        Me.dgvOperacion.AllowUserToAddRows = False
        Me.dgvOperacion.AllowUserToDeleteRows = False
        Me.dgvOperacion.AllowUserToResizeColumns = False
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvOperacion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvOperacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOperacion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvOperacion.BackgroundColor = System.Drawing.Color.White
        Me.dgvOperacion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOperacion.Location = New System.Drawing.Point(7, 79)
        Me.dgvOperacion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvOperacion.Name = "dgvOperacion"
        Me.dgvOperacion.RowHeadersVisible = False
        Me.dgvOperacion.RowHeadersWidth = 51
        Me.dgvOperacion.RowTemplate.Height = 35
        Me.dgvOperacion.Size = New System.Drawing.Size(1588, 774)
        Me.dgvOperacion.TabIndex = 28
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.Controls.Add(Me.lblFilasOperacion)
        Me.Panel1.Controls.Add(Me.txtFilasOperacion)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cboFechaOperacion)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1593, 74)
        Me.Panel1.TabIndex = 27
        '
        'lblFilasOperacion
        '
        Me.lblFilasOperacion.AutoSize = True
        Me.lblFilasOperacion.ForeColor = System.Drawing.Color.White
        Me.lblFilasOperacion.Location = New System.Drawing.Point(732, 21)
        Me.lblFilasOperacion.Name = "lblFilasOperacion"
        Me.lblFilasOperacion.Size = New System.Drawing.Size(26, 29)
        Me.lblFilasOperacion.TabIndex = 4
        Me.lblFilasOperacion.Text = "0"
        '
        'txtFilasOperacion
        '
        Me.txtFilasOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilasOperacion.Location = New System.Drawing.Point(112, 17)
        Me.txtFilasOperacion.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtFilasOperacion.Name = "txtFilasOperacion"
        Me.txtFilasOperacion.Size = New System.Drawing.Size(100, 41)
        Me.txtFilasOperacion.TabIndex = 3
        Me.txtFilasOperacion.Text = "1000"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(5, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 29)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Mostrar:"
        '
        'cboFechaOperacion
        '
        Me.cboFechaOperacion.FormattingEnabled = True
        Me.cboFechaOperacion.Location = New System.Drawing.Point(379, 18)
        Me.cboFechaOperacion.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboFechaOperacion.Name = "cboFechaOperacion"
        Me.cboFechaOperacion.Size = New System.Drawing.Size(243, 37)
        Me.cboFechaOperacion.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(285, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 29)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Fecha:"
        '
        'TabTPV
        '
        Me.TabTPV.Controls.Add(Me.dgvTPV)
        Me.TabTPV.Controls.Add(Me.Panel2)
        Me.TabTPV.Location = New System.Drawing.Point(4, 38)
        Me.TabTPV.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabTPV.Name = "TabTPV"
        Me.TabTPV.Size = New System.Drawing.Size(1607, 853)
        Me.TabTPV.TabIndex = 3
        Me.TabTPV.Text = "TPV"
        Me.TabTPV.UseVisualStyleBackColor = True
        '
        'dgvTPV
        '
        Me.dgvTPV.AllowUserToAddRows = False
        Me.dgvTPV.AllowUserToDeleteRows = False
        Me.dgvTPV.AllowUserToResizeColumns = False
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvTPV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvTPV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTPV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTPV.BackgroundColor = System.Drawing.Color.White
        Me.dgvTPV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTPV.Location = New System.Drawing.Point(4, 84)
        Me.dgvTPV.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvTPV.Name = "dgvTPV"
        Me.dgvTPV.RowHeadersVisible = False
        Me.dgvTPV.RowHeadersWidth = 51
        Me.dgvTPV.RowTemplate.Height = 35
        Me.dgvTPV.Size = New System.Drawing.Size(1593, 761)
        Me.dgvTPV.TabIndex = 29
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Navy
        Me.Panel2.Controls.Add(Me.lblFilasTPV)
        Me.Panel2.Controls.Add(Me.txtFilasTPV)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cboFechaTpv)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(3, 2)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1607, 74)
        Me.Panel2.TabIndex = 28
        '
        'lblFilasTPV
        '
        Me.lblFilasTPV.AutoSize = True
        Me.lblFilasTPV.ForeColor = System.Drawing.Color.White
        Me.lblFilasTPV.Location = New System.Drawing.Point(732, 21)
        Me.lblFilasTPV.Name = "lblFilasTPV"
        Me.lblFilasTPV.Size = New System.Drawing.Size(26, 29)
        Me.lblFilasTPV.TabIndex = 4
        Me.lblFilasTPV.Text = "0"
        '
        'txtFilasTPV
        '
        Me.txtFilasTPV.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilasTPV.Location = New System.Drawing.Point(112, 17)
        Me.txtFilasTPV.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtFilasTPV.Name = "txtFilasTPV"
        Me.txtFilasTPV.Size = New System.Drawing.Size(100, 41)
        Me.txtFilasTPV.TabIndex = 3
        Me.txtFilasTPV.Text = "1000"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(5, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 29)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Mostrar:"
        '
        'cboFechaTpv
        '
        Me.cboFechaTpv.FormattingEnabled = True
        Me.cboFechaTpv.Location = New System.Drawing.Point(379, 18)
        Me.cboFechaTpv.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboFechaTpv.Name = "cboFechaTpv"
        Me.cboFechaTpv.Size = New System.Drawing.Size(243, 37)
        Me.cboFechaTpv.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(285, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 29)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Fecha:"
        '
        'TabPreclasificado
        '
        Me.TabPreclasificado.Controls.Add(Me.dgvPre)
        Me.TabPreclasificado.Controls.Add(Me.Panel3)
        Me.TabPreclasificado.Location = New System.Drawing.Point(4, 38)
        Me.TabPreclasificado.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPreclasificado.Name = "TabPreclasificado"
        Me.TabPreclasificado.Size = New System.Drawing.Size(1607, 853)
        Me.TabPreclasificado.TabIndex = 2
        Me.TabPreclasificado.Text = "Preclasificado"
        Me.TabPreclasificado.UseVisualStyleBackColor = True
        '
        'dgvPre
        '
        Me.dgvPre.AllowUserToAddRows = False
        Me.dgvPre.AllowUserToDeleteRows = False
        Me.dgvPre.AllowUserToResizeColumns = False
        dgvPre_AlternatingRowsDefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPre.AlternatingRowsDefaultCellStyle = dgvPre_AlternatingRowsDefaultCellStyle
        Me.dgvPre.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPre.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPre.BackgroundColor = System.Drawing.Color.White
        Me.dgvPre.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPre.Location = New System.Drawing.Point(4, 84)
        Me.dgvPre.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvPre.Name = "dgvPre"
        Me.dgvPre.RowHeadersVisible = False
        Me.dgvPre.RowHeadersWidth = 51
        Me.dgvPre.RowTemplate.Height = 35
        Me.dgvPre.Size = New System.Drawing.Size(1594, 762)
        Me.dgvPre.TabIndex = 30
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Navy
        Me.Panel3.Controls.Add(Me.btnConsultarPreclasificado)
        Me.Panel3.Controls.Add(Me.dtpFechaFinPreclasificado)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.dtpFechaInicioPreclasificado)
        Me.Panel3.Controls.Add(Me.txtFilasPre)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Location = New System.Drawing.Point(3, 2)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1608, 74)
        Me.Panel3.TabIndex = 29
        '
        'btnConsultarPreclasificado
        '
        Me.btnConsultarPreclasificado.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnConsultarPreclasificado.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnConsultarPreclasificado.Location = New System.Drawing.Point(967, 16)
        Me.btnConsultarPreclasificado.Margin = New System.Windows.Forms.Padding(2)
        Me.btnConsultarPreclasificado.Name = "btnConsultarPreclasificado"
        Me.btnConsultarPreclasificado.Size = New System.Drawing.Size(178, 39)
        Me.btnConsultarPreclasificado.TabIndex = 8
        Me.btnConsultarPreclasificado.Text = "Consultar"
        Me.btnConsultarPreclasificado.UseVisualStyleBackColor = False
        '
        'dtpFechaFinPreclasificado
        '
        Me.dtpFechaFinPreclasificado.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaFinPreclasificado.Location = New System.Drawing.Point(733, 16)
        Me.dtpFechaFinPreclasificado.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaFinPreclasificado.Name = "dtpFechaFinPreclasificado"
        Me.dtpFechaFinPreclasificado.Size = New System.Drawing.Size(159, 34)
        Me.dtpFechaFinPreclasificado.TabIndex = 8
        Me.dtpFechaFinPreclasificado.Value = New Date(2021, 4, 22, 0, 0, 0, 0)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(692, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 29)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "A:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(444, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 29)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "De:"
        '
        'dtpFechaInicioPreclasificado
        '
        Me.dtpFechaInicioPreclasificado.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaInicioPreclasificado.Location = New System.Drawing.Point(514, 17)
        Me.dtpFechaInicioPreclasificado.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaInicioPreclasificado.Name = "dtpFechaInicioPreclasificado"
        Me.dtpFechaInicioPreclasificado.Size = New System.Drawing.Size(141, 34)
        Me.dtpFechaInicioPreclasificado.TabIndex = 5
        Me.dtpFechaInicioPreclasificado.Value = New Date(2021, 4, 1, 0, 0, 0, 0)
        '
        'txtFilasPre
        '
        Me.txtFilasPre.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilasPre.Location = New System.Drawing.Point(112, 17)
        Me.txtFilasPre.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtFilasPre.Name = "txtFilasPre"
        Me.txtFilasPre.Size = New System.Drawing.Size(100, 41)
        Me.txtFilasPre.TabIndex = 3
        Me.txtFilasPre.Text = "1000"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(5, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 29)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Mostrar:"
        '
        'TabTelepejae
        '
        Me.TabTelepejae.Controls.Add(Me.dgvTele)
        Me.TabTelepejae.Controls.Add(Me.Panel4)
        Me.TabTelepejae.Location = New System.Drawing.Point(4, 38)
        Me.TabTelepejae.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabTelepejae.Name = "TabTelepejae"
        Me.TabTelepejae.Size = New System.Drawing.Size(1607, 853)
        Me.TabTelepejae.TabIndex = 4
        Me.TabTelepejae.Text = "Telepeaje"
        Me.TabTelepejae.UseVisualStyleBackColor = True
        '
        'dgvTele
        '
        Me.dgvTele.AllowUserToAddRows = False
        Me.dgvTele.AllowUserToDeleteRows = False
        Me.dgvTele.AllowUserToResizeColumns = False
        dgvTele_AlternatingRowsDefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvTele.AlternatingRowsDefaultCellStyle = dgvTele_AlternatingRowsDefaultCellStyle
        Me.dgvTele.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTele.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTele.BackgroundColor = System.Drawing.Color.White
        Me.dgvTele.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTele.Location = New System.Drawing.Point(8, 75)
        Me.dgvTele.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvTele.Name = "dgvTele"
        Me.dgvTele.RowHeadersVisible = False
        Me.dgvTele.RowHeadersWidth = 51
        Me.dgvTele.RowTemplate.Height = 35
        Me.dgvTele.Size = New System.Drawing.Size(1593, 761)
        Me.dgvTele.TabIndex = 30
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Navy
        Me.Panel4.Controls.Add(Me.btnConsultarTelepeaje)
        Me.Panel4.Controls.Add(Me.dtpFechaFinTelepeaje)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.dtpFechaInicioTelepeaje)
        Me.Panel4.Controls.Add(Me.txtTelepeaje)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Location = New System.Drawing.Point(3, 2)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1607, 74)
        Me.Panel4.TabIndex = 29
        '
        'btnConsultarTelepeaje
        '
        Me.btnConsultarTelepeaje.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnConsultarTelepeaje.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnConsultarTelepeaje.Location = New System.Drawing.Point(968, 16)
        Me.btnConsultarTelepeaje.Margin = New System.Windows.Forms.Padding(2)
        Me.btnConsultarTelepeaje.Name = "btnConsultarTelepeaje"
        Me.btnConsultarTelepeaje.Size = New System.Drawing.Size(186, 41)
        Me.btnConsultarTelepeaje.TabIndex = 12
        Me.btnConsultarTelepeaje.Text = "Consultar"
        Me.btnConsultarTelepeaje.UseVisualStyleBackColor = False
        '
        'dtpFechaFinTelepeaje
        '
        Me.dtpFechaFinTelepeaje.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaFinTelepeaje.Location = New System.Drawing.Point(728, 16)
        Me.dtpFechaFinTelepeaje.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaFinTelepeaje.Name = "dtpFechaFinTelepeaje"
        Me.dtpFechaFinTelepeaje.Size = New System.Drawing.Size(142, 34)
        Me.dtpFechaFinTelepeaje.TabIndex = 13
        Me.dtpFechaFinTelepeaje.Value = New Date(2021, 4, 22, 0, 0, 0, 0)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(687, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 29)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "A:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(438, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 29)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "De:"
        '
        'dtpFechaInicioTelepeaje
        '
        Me.dtpFechaInicioTelepeaje.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaInicioTelepeaje.Location = New System.Drawing.Point(508, 17)
        Me.dtpFechaInicioTelepeaje.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaInicioTelepeaje.Name = "dtpFechaInicioTelepeaje"
        Me.dtpFechaInicioTelepeaje.Size = New System.Drawing.Size(143, 34)
        Me.dtpFechaInicioTelepeaje.TabIndex = 9
        Me.dtpFechaInicioTelepeaje.Value = New Date(2021, 4, 1, 0, 0, 0, 0)
        '
        'txtTelepeaje
        '
        Me.txtTelepeaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelepeaje.Location = New System.Drawing.Point(112, 17)
        Me.txtTelepeaje.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTelepeaje.Name = "txtTelepeaje"
        Me.txtTelepeaje.Size = New System.Drawing.Size(100, 41)
        Me.txtTelepeaje.TabIndex = 3
        Me.txtTelepeaje.Text = "1000"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(5, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 29)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Mostrar:"
        '
        'TabConsultaTag
        '
        Me.TabConsultaTag.Controls.Add(Me.dgvTag)
        Me.TabConsultaTag.Controls.Add(Me.Panel5)
        Me.TabConsultaTag.Location = New System.Drawing.Point(4, 38)
        Me.TabConsultaTag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabConsultaTag.Name = "TabConsultaTag"
        Me.TabConsultaTag.Size = New System.Drawing.Size(1607, 853)
        Me.TabConsultaTag.TabIndex = 5
        Me.TabConsultaTag.Text = "ConsultaTag"
        Me.TabConsultaTag.UseVisualStyleBackColor = True
        '
        'dgvTag
        '
        Me.dgvTag.AllowUserToAddRows = False
        Me.dgvTag.AllowUserToDeleteRows = False
        Me.dgvTag.AllowUserToResizeColumns = False
        dgvTag_AlternatingRowsDefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvTag.AlternatingRowsDefaultCellStyle = dgvTag_AlternatingRowsDefaultCellStyle
        Me.dgvTag.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTag.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTag.BackgroundColor = System.Drawing.Color.White
        Me.dgvTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTag.Location = New System.Drawing.Point(8, 84)
        Me.dgvTag.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvTag.Name = "dgvTag"
        Me.dgvTag.RowHeadersVisible = False
        Me.dgvTag.RowHeadersWidth = 51
        Me.dgvTag.RowTemplate.Height = 35
        Me.dgvTag.Size = New System.Drawing.Size(1595, 769)
        Me.dgvTag.TabIndex = 30
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.Navy
        Me.Panel5.Controls.Add(Me.btnConsultarTag)
        Me.Panel5.Controls.Add(Me.dtpFechaFinTag)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.dtpFechaInicioTag)
        Me.Panel5.Controls.Add(Me.txtTag)
        Me.Panel5.Controls.Add(Me.Label13)
        Me.Panel5.Location = New System.Drawing.Point(3, 2)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1601, 74)
        Me.Panel5.TabIndex = 29
        '
        'btnConsultarTag
        '
        Me.btnConsultarTag.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnConsultarTag.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnConsultarTag.Location = New System.Drawing.Point(966, 15)
        Me.btnConsultarTag.Margin = New System.Windows.Forms.Padding(2)
        Me.btnConsultarTag.Name = "btnConsultarTag"
        Me.btnConsultarTag.Size = New System.Drawing.Size(186, 41)
        Me.btnConsultarTag.TabIndex = 17
        Me.btnConsultarTag.Text = "Consultar"
        Me.btnConsultarTag.UseVisualStyleBackColor = False
        '
        'dtpFechaFinTag
        '
        Me.dtpFechaFinTag.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaFinTag.Location = New System.Drawing.Point(722, 17)
        Me.dtpFechaFinTag.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaFinTag.Name = "dtpFechaFinTag"
        Me.dtpFechaFinTag.Size = New System.Drawing.Size(143, 34)
        Me.dtpFechaFinTag.TabIndex = 18
        Me.dtpFechaFinTag.Value = New Date(2021, 4, 22, 0, 0, 0, 0)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(681, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 29)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "A:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(435, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 29)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "De:"
        '
        'dtpFechaInicioTag
        '
        Me.dtpFechaInicioTag.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaInicioTag.Location = New System.Drawing.Point(505, 17)
        Me.dtpFechaInicioTag.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaInicioTag.Name = "dtpFechaInicioTag"
        Me.dtpFechaInicioTag.Size = New System.Drawing.Size(146, 34)
        Me.dtpFechaInicioTag.TabIndex = 14
        Me.dtpFechaInicioTag.Value = New Date(2021, 4, 1, 0, 0, 0, 0)
        '
        'txtTag
        '
        Me.txtTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTag.Location = New System.Drawing.Point(112, 17)
        Me.txtTag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTag.Name = "txtTag"
        Me.txtTag.Size = New System.Drawing.Size(100, 41)
        Me.txtTag.TabIndex = 3
        Me.txtTag.Text = "1000"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(5, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 29)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Mostrar:"
        '
        'TabNavegacion
        '
        Me.TabNavegacion.Controls.Add(Me.dgvNavegacion)
        Me.TabNavegacion.Controls.Add(Me.Panel6)
        Me.TabNavegacion.Location = New System.Drawing.Point(4, 38)
        Me.TabNavegacion.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabNavegacion.Name = "TabNavegacion"
        Me.TabNavegacion.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabNavegacion.Size = New System.Drawing.Size(1607, 853)
        Me.TabNavegacion.TabIndex = 1
        Me.TabNavegacion.Text = "Navegación"
        Me.TabNavegacion.UseVisualStyleBackColor = True
        '
        'dgvNavegacion
        '
        Me.dgvNavegacion.AllowUserToAddRows = False
        Me.dgvNavegacion.AllowUserToDeleteRows = False
        Me.dgvNavegacion.AllowUserToResizeColumns = False
        dgvNavegacion_AlternatingRowsDefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvNavegacion.AlternatingRowsDefaultCellStyle = dgvNavegacion_AlternatingRowsDefaultCellStyle
        Me.dgvNavegacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvNavegacion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvNavegacion.BackgroundColor = System.Drawing.Color.White
        Me.dgvNavegacion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNavegacion.Location = New System.Drawing.Point(4, 84)
        Me.dgvNavegacion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvNavegacion.Name = "dgvNavegacion"
        Me.dgvNavegacion.RowHeadersVisible = False
        Me.dgvNavegacion.RowHeadersWidth = 51
        Me.dgvNavegacion.RowTemplate.Height = 35
        Me.dgvNavegacion.Size = New System.Drawing.Size(1599, 771)
        Me.dgvNavegacion.TabIndex = 30
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackColor = System.Drawing.Color.Navy
        Me.Panel6.Controls.Add(Me.btnConsultarNavegacion)
        Me.Panel6.Controls.Add(Me.dtpFechaFinNavegacion)
        Me.Panel6.Controls.Add(Me.Label14)
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Controls.Add(Me.dtpFechaInicioNavegacion)
        Me.Panel6.Controls.Add(Me.txtNavegacion)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Location = New System.Drawing.Point(0, 5)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1601, 74)
        Me.Panel6.TabIndex = 29
        '
        'txtNavegacion
        '
        Me.txtNavegacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNavegacion.Location = New System.Drawing.Point(112, 17)
        Me.txtNavegacion.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtNavegacion.Name = "txtNavegacion"
        Me.txtNavegacion.Size = New System.Drawing.Size(100, 41)
        Me.txtNavegacion.TabIndex = 3
        Me.txtNavegacion.Text = "1000"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(5, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 29)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Mostrar:"
        '
        'TabArchivos
        '
        Me.TabArchivos.Controls.Add(Me.dgvArchivos)
        Me.TabArchivos.Controls.Add(Me.Panel7)
        Me.TabArchivos.Location = New System.Drawing.Point(4, 38)
        Me.TabArchivos.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabArchivos.Name = "TabArchivos"
        Me.TabArchivos.Size = New System.Drawing.Size(1608, 869)
        Me.TabArchivos.TabIndex = 7
        Me.TabArchivos.Text = "Archivos"
        Me.TabArchivos.UseVisualStyleBackColor = True
        '
        'dgvArchivos
        '
        Me.dgvArchivos.AllowUserToAddRows = False
        Me.dgvArchivos.AllowUserToDeleteRows = False
        Me.dgvArchivos.AllowUserToResizeColumns = False
        dgvArchivos_AlternatingRowsDefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvArchivos.AlternatingRowsDefaultCellStyle = dgvArchivos_AlternatingRowsDefaultCellStyle
        Me.dgvArchivos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvArchivos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvArchivos.BackgroundColor = System.Drawing.Color.White
        Me.dgvArchivos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArchivos.Location = New System.Drawing.Point(4, 84)
        Me.dgvArchivos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvArchivos.Name = "dgvArchivos"
        Me.dgvArchivos.RowHeadersVisible = False
        Me.dgvArchivos.RowHeadersWidth = 51
        Me.dgvArchivos.RowTemplate.Height = 35
        Me.dgvArchivos.Size = New System.Drawing.Size(1604, 789)
        Me.dgvArchivos.TabIndex = 30
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackColor = System.Drawing.Color.Navy
        Me.Panel7.Controls.Add(Me.btnConsultarArchivo)
        Me.Panel7.Controls.Add(Me.dtpFechaFinArchivos)
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Controls.Add(Me.Label18)
        Me.Panel7.Controls.Add(Me.dtpFechaInicioArchivos)
        Me.Panel7.Controls.Add(Me.txtArchivo)
        Me.Panel7.Controls.Add(Me.Label19)
        Me.Panel7.Location = New System.Drawing.Point(3, 2)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1602, 74)
        Me.Panel7.TabIndex = 29
        '
        'txtArchivo
        '
        Me.txtArchivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArchivo.Location = New System.Drawing.Point(112, 17)
        Me.txtArchivo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtArchivo.Name = "txtArchivo"
        Me.txtArchivo.Size = New System.Drawing.Size(100, 41)
        Me.txtArchivo.TabIndex = 3
        Me.txtArchivo.Text = "1000"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(5, 26)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 29)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Mostrar:"
        '
        'btnConsultarNavegacion
        '
        Me.btnConsultarNavegacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnConsultarNavegacion.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnConsultarNavegacion.Location = New System.Drawing.Point(971, 14)
        Me.btnConsultarNavegacion.Margin = New System.Windows.Forms.Padding(2)
        Me.btnConsultarNavegacion.Name = "btnConsultarNavegacion"
        Me.btnConsultarNavegacion.Size = New System.Drawing.Size(186, 41)
        Me.btnConsultarNavegacion.TabIndex = 22
        Me.btnConsultarNavegacion.Text = "Consultar"
        Me.btnConsultarNavegacion.UseVisualStyleBackColor = False
        '
        'dtpFechaFinNavegacion
        '
        Me.dtpFechaFinNavegacion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaFinNavegacion.Location = New System.Drawing.Point(705, 17)
        Me.dtpFechaFinNavegacion.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaFinNavegacion.Name = "dtpFechaFinNavegacion"
        Me.dtpFechaFinNavegacion.Size = New System.Drawing.Size(146, 34)
        Me.dtpFechaFinNavegacion.TabIndex = 23
        Me.dtpFechaFinNavegacion.Value = New Date(2021, 4, 22, 0, 0, 0, 0)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(664, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 29)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "A:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(439, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 29)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "De:"
        '
        'dtpFechaInicioNavegacion
        '
        Me.dtpFechaInicioNavegacion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaInicioNavegacion.Location = New System.Drawing.Point(496, 17)
        Me.dtpFechaInicioNavegacion.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaInicioNavegacion.Name = "dtpFechaInicioNavegacion"
        Me.dtpFechaInicioNavegacion.Size = New System.Drawing.Size(145, 34)
        Me.dtpFechaInicioNavegacion.TabIndex = 19
        Me.dtpFechaInicioNavegacion.Value = New Date(2021, 4, 1, 0, 0, 0, 0)
        '
        'btnConsultarArchivo
        '
        Me.btnConsultarArchivo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnConsultarArchivo.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnConsultarArchivo.Location = New System.Drawing.Point(970, 14)
        Me.btnConsultarArchivo.Margin = New System.Windows.Forms.Padding(2)
        Me.btnConsultarArchivo.Name = "btnConsultarArchivo"
        Me.btnConsultarArchivo.Size = New System.Drawing.Size(186, 41)
        Me.btnConsultarArchivo.TabIndex = 27
        Me.btnConsultarArchivo.Text = "Consultar"
        Me.btnConsultarArchivo.UseVisualStyleBackColor = False
        '
        'dtpFechaFinArchivos
        '
        Me.dtpFechaFinArchivos.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaFinArchivos.Location = New System.Drawing.Point(707, 17)
        Me.dtpFechaFinArchivos.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaFinArchivos.Name = "dtpFechaFinArchivos"
        Me.dtpFechaFinArchivos.Size = New System.Drawing.Size(146, 34)
        Me.dtpFechaFinArchivos.TabIndex = 28
        Me.dtpFechaFinArchivos.Value = New Date(2021, 4, 22, 0, 0, 0, 0)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(666, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 29)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "A:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(431, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 29)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "De:"
        '
        'dtpFechaInicioArchivos
        '
        Me.dtpFechaInicioArchivos.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaInicioArchivos.Location = New System.Drawing.Point(488, 19)
        Me.dtpFechaInicioArchivos.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaInicioArchivos.Name = "dtpFechaInicioArchivos"
        Me.dtpFechaInicioArchivos.Size = New System.Drawing.Size(141, 34)
        Me.dtpFechaInicioArchivos.TabIndex = 24
        Me.dtpFechaInicioArchivos.Value = New Date(2021, 4, 1, 0, 0, 0, 0)
        '
        'frmLogCarril
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1623, 917)
        Me.Controls.Add(Me.TabLog)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmLogCarril"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmLogCarril"
        Me.TabLog.ResumeLayout(False)
        Me.TabAlarma.ResumeLayout(False)
        Me.PanelAlarma.ResumeLayout(False)
        Me.PanelAlarma.PerformLayout()
        CType(Me.dgvAlarma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabTabOperacion.ResumeLayout(False)
        CType(Me.dgvOperacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabTPV.ResumeLayout(False)
        CType(Me.dgvTPV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPreclasificado.ResumeLayout(False)
        CType(Me.dgvPre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabTelepejae.ResumeLayout(False)
        CType(Me.dgvTele, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabConsultaTag.ResumeLayout(False)
        CType(Me.dgvTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabNavegacion.ResumeLayout(False)
        CType(Me.dgvNavegacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabArchivos.ResumeLayout(False)
        CType(Me.dgvArchivos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabLog As TabControl
    Friend WithEvents TabAlarma As TabPage
    Friend WithEvents TabNavegacion As TabPage
    Friend WithEvents TabPreclasificado As TabPage
    Friend WithEvents TabTPV As TabPage
    Friend WithEvents TabTelepejae As TabPage
    Friend WithEvents TabConsultaTag As TabPage
    Friend WithEvents TabTabOperacion As TabPage
    Friend WithEvents TabArchivos As TabPage
    Friend WithEvents dgvAlarma As DataGridView
    Friend WithEvents PanelAlarma As Panel
    Friend WithEvents cboFecha As ComboBox
    Friend WithEvents txtNumeroFilas As TextBox
    Friend WithEvents lblMostrar As Label
    Friend WithEvents lblFilasEncontras As Label
    Friend WithEvents lblFecha As Label
    Friend WithEvents dgvOperacion As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblFilasOperacion As Label
    Friend WithEvents txtFilasOperacion As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cboFechaOperacion As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents dgvTPV As DataGridView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lblFilasTPV As Label
    Friend WithEvents txtFilasTPV As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cboFechaTpv As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents dgvPre As DataGridView
    Friend WithEvents Panel3 As Panel
    Friend WithEvents txtFilasPre As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents dgvTele As DataGridView
    Friend WithEvents Panel4 As Panel
    Friend WithEvents txtTelepeaje As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents dgvTag As DataGridView
    Friend WithEvents Panel5 As Panel
    Friend WithEvents txtTag As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents dgvNavegacion As DataGridView
    Friend WithEvents Panel6 As Panel
    Friend WithEvents txtNavegacion As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents dgvArchivos As DataGridView
    Friend WithEvents Panel7 As Panel
    Friend WithEvents txtArchivo As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents dtpFechaInicioPreclasificado As DateTimePicker
    Friend WithEvents dtpFechaFinPreclasificado As DateTimePicker
    Friend WithEvents Label6 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnConsultarPreclasificado As Button
    Friend WithEvents btnConsultarTelepeaje As Button
    Friend WithEvents dtpFechaFinTelepeaje As DateTimePicker
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents dtpFechaInicioTelepeaje As DateTimePicker
    Friend WithEvents btnConsultarTag As Button
    Friend WithEvents dtpFechaFinTag As DateTimePicker
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents dtpFechaInicioTag As DateTimePicker
    Friend WithEvents btnConsultarNavegacion As Button
    Friend WithEvents dtpFechaFinNavegacion As DateTimePicker
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents dtpFechaInicioNavegacion As DateTimePicker
    Friend WithEvents btnConsultarArchivo As Button
    Friend WithEvents dtpFechaFinArchivos As DateTimePicker
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents dtpFechaInicioArchivos As DateTimePicker
End Class
End Namespace
