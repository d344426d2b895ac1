Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnLog = New System.Windows.Forms.Button()
        Me.btnINI = New System.Windows.Forms.Button()
        Me.btnReenvio = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnInicializar = New System.Windows.Forms.Button()
        Me.btnTXT = New System.Windows.Forms.Button()
        Me.btnTiraCarril = New System.Windows.Forms.Button()
        Me.btnFolio = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btnExcentos = New System.Windows.Forms.Button()
        Me.btnReportes = New System.Windows.Forms.Button()
        Me.btnDatosCarril = New System.Windows.Forms.Button()
        Me.btnTipoPago = New System.Windows.Forms.Button()
        Me.btnTurno = New System.Windows.Forms.Button()
        Me.btnTurnoDetalle = New System.Windows.Forms.Button()
        Me.btnTarifa = New System.Windows.Forms.Button()
        Me.btnModelo = New System.Windows.Forms.Button()
        Me.btnDetallePago = New System.Windows.Forms.Button()
        Me.btnUsuario = New System.Windows.Forms.Button()
        Me.btnDispositivo = New System.Windows.Forms.Button()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.btnLog)
        Me.GroupBox1.Controls.Add(Me.btnINI)
        Me.GroupBox1.Controls.Add(Me.btnReenvio)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.btnInicializar)
        Me.GroupBox1.Controls.Add(Me.btnTXT)
        Me.GroupBox1.Controls.Add(Me.btnTiraCarril)
        Me.GroupBox1.Controls.Add(Me.btnFolio)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.btnExcentos)
        Me.GroupBox1.Controls.Add(Me.btnReportes)
        Me.GroupBox1.Controls.Add(Me.btnDatosCarril)
        Me.GroupBox1.Controls.Add(Me.btnTipoPago)
        Me.GroupBox1.Controls.Add(Me.btnTurno)
        Me.GroupBox1.Controls.Add(Me.btnTurnoDetalle)
        Me.GroupBox1.Controls.Add(Me.btnTarifa)
        Me.GroupBox1.Controls.Add(Me.btnModelo)
        Me.GroupBox1.Controls.Add(Me.btnDetallePago)
        Me.GroupBox1.Controls.Add(Me.btnUsuario)
        Me.GroupBox1.Controls.Add(Me.btnDispositivo)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 50)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(795, 576)
        Me.GroupBox1.TabIndex = 48
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CONFIGURACIÓN DEL SISTEMA"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Image = My.Resources.Resources.xml_32px
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.Location = New System.Drawing.Point(287, 386)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(116, 97)
        Me.Button2.TabIndex = 57
        Me.Button2.Text = "Configuración XML"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'btnLog
        '
        Me.btnLog.BackColor = System.Drawing.Color.Gold
        Me.btnLog.FlatAppearance.BorderSize = 0
        Me.btnLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLog.ForeColor = System.Drawing.Color.Maroon
        Me.btnLog.Image = My.Resources.Resources.pinion1
        Me.btnLog.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLog.Location = New System.Drawing.Point(165, 386)
        Me.btnLog.Name = "btnLog"
        Me.btnLog.Size = New System.Drawing.Size(116, 97)
        Me.btnLog.TabIndex = 56
        Me.btnLog.Text = "Log Carril"
        Me.btnLog.UseVisualStyleBackColor = False
        '
        'btnINI
        '
        Me.btnINI.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnINI.FlatAppearance.BorderSize = 0
        Me.btnINI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnINI.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINI.ForeColor = System.Drawing.Color.White
        Me.btnINI.Image = My.Resources.Resources.application1
        Me.btnINI.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnINI.Location = New System.Drawing.Point(37, 386)
        Me.btnINI.Name = "btnINI"
        Me.btnINI.Size = New System.Drawing.Size(116, 97)
        Me.btnINI.TabIndex = 55
        Me.btnINI.Text = "INI"
        Me.btnINI.UseVisualStyleBackColor = False
        '
        'btnReenvio
        '
        Me.btnReenvio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnReenvio.FlatAppearance.BorderSize = 0
        Me.btnReenvio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReenvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReenvio.ForeColor = System.Drawing.Color.White
        Me.btnReenvio.Image = My.Resources.Resources.component
        Me.btnReenvio.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReenvio.Location = New System.Drawing.Point(410, 275)
        Me.btnReenvio.Name = "btnReenvio"
        Me.btnReenvio.Size = New System.Drawing.Size(116, 97)
        Me.btnReenvio.TabIndex = 54
        Me.btnReenvio.Text = "Reenviar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Aforo"
        Me.btnReenvio.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gold
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Maroon
        Me.Button1.Image = My.Resources.Resources.Cal1
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(38, 275)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(116, 97)
        Me.Button1.TabIndex = 53
        Me.Button1.Text = "Datos de Caseta"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnInicializar
        '
        Me.btnInicializar.BackColor = System.Drawing.Color.SteelBlue
        Me.btnInicializar.FlatAppearance.BorderSize = 0
        Me.btnInicializar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInicializar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInicializar.ForeColor = System.Drawing.Color.White
        Me.btnInicializar.Image = My.Resources.Resources.text_preview
        Me.btnInicializar.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnInicializar.Location = New System.Drawing.Point(532, 275)
        Me.btnInicializar.Name = "btnInicializar"
        Me.btnInicializar.Size = New System.Drawing.Size(116, 97)
        Me.btnInicializar.TabIndex = 51
        Me.btnInicializar.Text = "Resetear Base"
        Me.btnInicializar.UseVisualStyleBackColor = False
        '
        'btnTXT
        '
        Me.btnTXT.BackColor = System.Drawing.Color.Gold
        Me.btnTXT.FlatAppearance.BorderSize = 0
        Me.btnTXT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTXT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTXT.ForeColor = System.Drawing.Color.White
        Me.btnTXT.Image = My.Resources.Resources.text_preview
        Me.btnTXT.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTXT.Location = New System.Drawing.Point(287, 275)
        Me.btnTXT.Name = "btnTXT"
        Me.btnTXT.Size = New System.Drawing.Size(116, 97)
        Me.btnTXT.TabIndex = 50
        Me.btnTXT.Text = "TXT"
        Me.btnTXT.UseVisualStyleBackColor = False
        '
        'btnTiraCarril
        '
        Me.btnTiraCarril.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnTiraCarril.FlatAppearance.BorderSize = 0
        Me.btnTiraCarril.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTiraCarril.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTiraCarril.ForeColor = System.Drawing.Color.White
        Me.btnTiraCarril.Image = My.Resources.Resources.table
        Me.btnTiraCarril.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTiraCarril.Location = New System.Drawing.Point(165, 275)
        Me.btnTiraCarril.Name = "btnTiraCarril"
        Me.btnTiraCarril.Size = New System.Drawing.Size(116, 97)
        Me.btnTiraCarril.TabIndex = 49
        Me.btnTiraCarril.Text = "Tira Carril"
        Me.btnTiraCarril.UseVisualStyleBackColor = False
        '
        'btnFolio
        '
        Me.btnFolio.BackColor = System.Drawing.Color.SteelBlue
        Me.btnFolio.FlatAppearance.BorderSize = 0
        Me.btnFolio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFolio.ForeColor = System.Drawing.Color.White
        Me.btnFolio.Image = My.Resources.Resources.sync
        Me.btnFolio.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFolio.Location = New System.Drawing.Point(655, 162)
        Me.btnFolio.Name = "btnFolio"
        Me.btnFolio.Size = New System.Drawing.Size(116, 97)
        Me.btnFolio.TabIndex = 48
        Me.btnFolio.Text = "Folio"
        Me.btnFolio.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Red
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.White
        Me.Button6.Image = My.Resources.Resources.erase1
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button6.Location = New System.Drawing.Point(654, 275)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(117, 97)
        Me.Button6.TabIndex = 47
        Me.Button6.Text = "Salir"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'btnExcentos
        '
        Me.btnExcentos.BackColor = System.Drawing.Color.Gold
        Me.btnExcentos.FlatAppearance.BorderSize = 0
        Me.btnExcentos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcentos.ForeColor = System.Drawing.Color.Maroon
        Me.btnExcentos.Image = My.Resources.Resources.taxi
        Me.btnExcentos.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExcentos.Location = New System.Drawing.Point(36, 48)
        Me.btnExcentos.Name = "btnExcentos"
        Me.btnExcentos.Size = New System.Drawing.Size(121, 97)
        Me.btnExcentos.TabIndex = 44
        Me.btnExcentos.Text = "VSC"
        Me.btnExcentos.UseVisualStyleBackColor = False
        '
        'btnReportes
        '
        Me.btnReportes.BackColor = System.Drawing.Color.Gold
        Me.btnReportes.FlatAppearance.BorderSize = 0
        Me.btnReportes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReportes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReportes.ForeColor = System.Drawing.Color.Maroon
        Me.btnReportes.Image = My.Resources.Resources.report
        Me.btnReportes.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReportes.Location = New System.Drawing.Point(532, 162)
        Me.btnReportes.Name = "btnReportes"
        Me.btnReportes.Size = New System.Drawing.Size(116, 97)
        Me.btnReportes.TabIndex = 46
        Me.btnReportes.Text = "Reportes"
        Me.btnReportes.UseVisualStyleBackColor = False
        '
        'btnDatosCarril
        '
        Me.btnDatosCarril.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDatosCarril.FlatAppearance.BorderSize = 0
        Me.btnDatosCarril.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDatosCarril.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDatosCarril.ForeColor = System.Drawing.Color.White
        Me.btnDatosCarril.Image = My.Resources.Resources.list
        Me.btnDatosCarril.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDatosCarril.Location = New System.Drawing.Point(165, 48)
        Me.btnDatosCarril.Name = "btnDatosCarril"
        Me.btnDatosCarril.Size = New System.Drawing.Size(116, 97)
        Me.btnDatosCarril.TabIndex = 36
        Me.btnDatosCarril.Text = "Datos Carril"
        Me.btnDatosCarril.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDatosCarril.UseVisualStyleBackColor = False
        '
        'btnTipoPago
        '
        Me.btnTipoPago.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnTipoPago.FlatAppearance.BorderSize = 0
        Me.btnTipoPago.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTipoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTipoPago.ForeColor = System.Drawing.Color.White
        Me.btnTipoPago.Image = My.Resources.Resources.euro
        Me.btnTipoPago.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTipoPago.Location = New System.Drawing.Point(36, 162)
        Me.btnTipoPago.Name = "btnTipoPago"
        Me.btnTipoPago.Size = New System.Drawing.Size(121, 97)
        Me.btnTipoPago.TabIndex = 45
        Me.btnTipoPago.Text = "TipoPago"
        Me.btnTipoPago.UseVisualStyleBackColor = False
        '
        'btnTurno
        '
        Me.btnTurno.BackColor = System.Drawing.Color.SteelBlue
        Me.btnTurno.FlatAppearance.BorderSize = 0
        Me.btnTurno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTurno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTurno.ForeColor = System.Drawing.Color.White
        Me.btnTurno.Image = My.Resources.Resources.Cal3
        Me.btnTurno.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTurno.Location = New System.Drawing.Point(287, 48)
        Me.btnTurno.Name = "btnTurno"
        Me.btnTurno.Size = New System.Drawing.Size(116, 97)
        Me.btnTurno.TabIndex = 37
        Me.btnTurno.Text = "Turno"
        Me.btnTurno.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTurno.UseVisualStyleBackColor = False
        '
        'btnTurnoDetalle
        '
        Me.btnTurnoDetalle.BackColor = System.Drawing.Color.Gold
        Me.btnTurnoDetalle.FlatAppearance.BorderSize = 0
        Me.btnTurnoDetalle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTurnoDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTurnoDetalle.ForeColor = System.Drawing.Color.Maroon
        Me.btnTurnoDetalle.Image = My.Resources.Resources.Cal12
        Me.btnTurnoDetalle.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTurnoDetalle.Location = New System.Drawing.Point(410, 47)
        Me.btnTurnoDetalle.Name = "btnTurnoDetalle"
        Me.btnTurnoDetalle.Size = New System.Drawing.Size(116, 97)
        Me.btnTurnoDetalle.TabIndex = 38
        Me.btnTurnoDetalle.Text = "Turno Detalle"
        Me.btnTurnoDetalle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTurnoDetalle.UseVisualStyleBackColor = False
        '
        'btnTarifa
        '
        Me.btnTarifa.BackColor = System.Drawing.Color.SteelBlue
        Me.btnTarifa.FlatAppearance.BorderSize = 0
        Me.btnTarifa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTarifa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTarifa.ForeColor = System.Drawing.Color.White
        Me.btnTarifa.Image = My.Resources.Resources.mobile_phone
        Me.btnTarifa.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTarifa.Location = New System.Drawing.Point(410, 162)
        Me.btnTarifa.Name = "btnTarifa"
        Me.btnTarifa.Size = New System.Drawing.Size(116, 97)
        Me.btnTarifa.TabIndex = 43
        Me.btnTarifa.Text = "Tarifa"
        Me.btnTarifa.UseVisualStyleBackColor = False
        '
        'btnModelo
        '
        Me.btnModelo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnModelo.FlatAppearance.BorderSize = 0
        Me.btnModelo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModelo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModelo.ForeColor = System.Drawing.Color.White
        Me.btnModelo.Image = My.Resources.Resources.component
        Me.btnModelo.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModelo.Location = New System.Drawing.Point(287, 162)
        Me.btnModelo.Name = "btnModelo"
        Me.btnModelo.Size = New System.Drawing.Size(116, 97)
        Me.btnModelo.TabIndex = 39
        Me.btnModelo.Text = "Ticket"
        Me.btnModelo.UseVisualStyleBackColor = False
        '
        'btnDetallePago
        '
        Me.btnDetallePago.BackColor = System.Drawing.Color.Gold
        Me.btnDetallePago.FlatAppearance.BorderSize = 0
        Me.btnDetallePago.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDetallePago.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDetallePago.ForeColor = System.Drawing.Color.Maroon
        Me.btnDetallePago.Image = My.Resources.Resources.pinion1
        Me.btnDetallePago.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDetallePago.Location = New System.Drawing.Point(165, 162)
        Me.btnDetallePago.Name = "btnDetallePago"
        Me.btnDetallePago.Size = New System.Drawing.Size(116, 97)
        Me.btnDetallePago.TabIndex = 42
        Me.btnDetallePago.Text = "Detalle Pago"
        Me.btnDetallePago.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDetallePago.UseVisualStyleBackColor = False
        '
        'btnUsuario
        '
        Me.btnUsuario.BackColor = System.Drawing.Color.SteelBlue
        Me.btnUsuario.FlatAppearance.BorderSize = 0
        Me.btnUsuario.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUsuario.ForeColor = System.Drawing.Color.White
        Me.btnUsuario.Image = My.Resources.Resources.people1
        Me.btnUsuario.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnUsuario.Location = New System.Drawing.Point(532, 48)
        Me.btnUsuario.Name = "btnUsuario"
        Me.btnUsuario.Size = New System.Drawing.Size(116, 97)
        Me.btnUsuario.TabIndex = 40
        Me.btnUsuario.Text = "Usuario"
        Me.btnUsuario.UseVisualStyleBackColor = False
        '
        'btnDispositivo
        '
        Me.btnDispositivo.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btnDispositivo.FlatAppearance.BorderSize = 0
        Me.btnDispositivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDispositivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDispositivo.ForeColor = System.Drawing.Color.White
        Me.btnDispositivo.Image = My.Resources.Resources.ambilancia
        Me.btnDispositivo.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDispositivo.Location = New System.Drawing.Point(655, 47)
        Me.btnDispositivo.Name = "btnDispositivo"
        Me.btnDispositivo.Size = New System.Drawing.Size(116, 97)
        Me.btnDispositivo.TabIndex = 41
        Me.btnDispositivo.Text = "Dispositivo"
        Me.btnDispositivo.UseVisualStyleBackColor = False
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuario.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblUsuario.Location = New System.Drawing.Point(3, 9)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(98, 24)
        Me.lblUsuario.TabIndex = 49
        Me.lblUsuario.Text = "usuarioID"
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblNombre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblNombre.Location = New System.Drawing.Point(77, 9)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(85, 24)
        Me.lblNombre.TabIndex = 51
        Me.lblNombre.Text = "Nombre"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(662, 9)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(50, 37)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 53
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(717, 9)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 37)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 52
        Me.PictureBox1.TabStop = False
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(805, 635)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblNombre)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPrincipal"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDatosCarril As Button
    Friend WithEvents btnTurno As Button
    Friend WithEvents btnTurnoDetalle As Button
    Friend WithEvents btnModelo As Button
    Friend WithEvents btnUsuario As Button
    Friend WithEvents btnDispositivo As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents btnReportes As System.Windows.Forms.Button
    Friend WithEvents btnTipoPago As System.Windows.Forms.Button
    Friend WithEvents btnExcentos As Button
    Friend WithEvents btnTarifa As Button
    Friend WithEvents btnDetallePago As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnFolio As Button
    Friend WithEvents btnTiraCarril As Button
    Friend WithEvents btnTXT As Button
    Friend WithEvents btnInicializar As Button
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Public WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Button1 As Button
    Friend WithEvents btnReenvio As Button
    Friend WithEvents btnINI As Button
    Friend WithEvents btnLog As Button
    Friend WithEvents Button2 As Button
End Class
End Namespace
