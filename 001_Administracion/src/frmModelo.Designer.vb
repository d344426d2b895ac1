Namespace Administracion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModelo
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTitulacion = New System.Windows.Forms.RichTextBox()
        Me.txtTicket = New System.Windows.Forms.RichTextBox()
        Me.chkBarrera = New System.Windows.Forms.CheckBox()
        Me.chkFolio = New System.Windows.Forms.CheckBox()
        Me.chkImprime = New System.Windows.Forms.CheckBox()
        Me.cboTipoPago = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtConsecutivo = New System.Windows.Forms.TextBox()
        Me.dgvLista = New System.Windows.Forms.DataGridView()
        Me.btnCasetaID = New System.Windows.Forms.Button()
        Me.btnCaseta = New System.Windows.Forms.Button()
        Me.btnCajeroID = New System.Windows.Forms.Button()
        Me.btnCajero = New System.Windows.Forms.Button()
        Me.btnCarrilID = New System.Windows.Forms.Button()
        Me.btnCarrilNacional = New System.Windows.Forms.Button()
        Me.btnCuerpo = New System.Windows.Forms.Button()
        Me.btnFolio = New System.Windows.Forms.Button()
        Me.btnSecuencial = New System.Windows.Forms.Button()
        Me.btnVehiculoID = New System.Windows.Forms.Button()
        Me.btnImporte = New System.Windows.Forms.Button()
        Me.btnIVA = New System.Windows.Forms.Button()
        Me.btnTotal = New System.Windows.Forms.Button()
        Me.btnFirma = New System.Windows.Forms.Button()
        Me.btnQR = New System.Windows.Forms.Button()
        Me.btnCodigo39 = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.txtEstatus = New System.Windows.Forms.TextBox()
        Me.dvLista = New System.Data.DataView()
        Me.btnTarjeta = New System.Windows.Forms.Button()
        Me.btnVistaPrevia = New System.Windows.Forms.Button()
        Me.btnVehiculoECT = New System.Windows.Forms.Button()
        Me.btnFecha = New System.Windows.Forms.Button()
        Me.btnHora = New System.Windows.Forms.Button()
        Me.btnSubTotal = New System.Windows.Forms.Button()
        Me.btnPagoID = New System.Windows.Forms.Button()
        Me.btnPlacas = New System.Windows.Forms.Button()
        Me.btnNumeroAutorizacion = New System.Windows.Forms.Button()
        Me.btnTipoTarjeta = New System.Windows.Forms.Button()
        Me.btnCodigoSeguridad = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnSaldoAnterior = New System.Windows.Forms.Button()
        Me.btnSaldoNuevo = New System.Windows.Forms.Button()
        Me.btnObservaciones = New System.Windows.Forms.Button()
        Me.btnSaltoLinea = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnJefeTurno = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnTramoIDOrigen = New System.Windows.Forms.Button()
        Me.btnTramoOrigen = New System.Windows.Forms.Button()
        Me.btnCRIniciales = New System.Windows.Forms.Button()
        Me.btnClaseSCT = New System.Windows.Forms.Button()
        Me.btnCRBreviado = New System.Windows.Forms.Button()
        Me.txtTitulacionAlterna = New System.Windows.Forms.RichTextBox()
        Me.lblCasetaID = New System.Windows.Forms.Label()
        Me.chkSolicitarDatos = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dvLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkSolicitarDatos)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtTitulacion)
        Me.Panel1.Controls.Add(Me.txtTicket)
        Me.Panel1.Controls.Add(Me.chkBarrera)
        Me.Panel1.Controls.Add(Me.chkFolio)
        Me.Panel1.Controls.Add(Me.chkImprime)
        Me.Panel1.Controls.Add(Me.cboTipoPago)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtConsecutivo)
        Me.Panel1.Location = New System.Drawing.Point(1, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(373, 820)
        Me.Panel1.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 513)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 24)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Titulación:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 208)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 29)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Ticket:"
        '
        'txtTitulacion
        '
        Me.txtTitulacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTitulacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulacion.Location = New System.Drawing.Point(7, 542)
        Me.txtTitulacion.Name = "txtTitulacion"
        Me.txtTitulacion.Size = New System.Drawing.Size(353, 267)
        Me.txtTitulacion.TabIndex = 12
        Me.txtTitulacion.Text = ""
        '
        'txtTicket
        '
        Me.txtTicket.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTicket.Location = New System.Drawing.Point(10, 242)
        Me.txtTicket.Name = "txtTicket"
        Me.txtTicket.Size = New System.Drawing.Size(350, 267)
        Me.txtTicket.TabIndex = 11
        Me.txtTicket.Text = ""
        '
        'chkBarrera
        '
        Me.chkBarrera.AutoSize = True
        Me.chkBarrera.Location = New System.Drawing.Point(127, 170)
        Me.chkBarrera.Name = "chkBarrera"
        Me.chkBarrera.Size = New System.Drawing.Size(166, 33)
        Me.chkBarrera.TabIndex = 10
        Me.chkBarrera.Text = "AbreBarrera"
        Me.chkBarrera.UseVisualStyleBackColor = True
        '
        'chkFolio
        '
        Me.chkFolio.AutoSize = True
        Me.chkFolio.Location = New System.Drawing.Point(127, 136)
        Me.chkFolio.Name = "chkFolio"
        Me.chkFolio.Size = New System.Drawing.Size(170, 33)
        Me.chkFolio.TabIndex = 9
        Me.chkFolio.Text = "GeneraFolio"
        Me.chkFolio.UseVisualStyleBackColor = True
        '
        'chkImprime
        '
        Me.chkImprime.AutoSize = True
        Me.chkImprime.Location = New System.Drawing.Point(127, 102)
        Me.chkImprime.Name = "chkImprime"
        Me.chkImprime.Size = New System.Drawing.Size(195, 33)
        Me.chkImprime.TabIndex = 8
        Me.chkImprime.Text = "Imprime Ticket"
        Me.chkImprime.UseVisualStyleBackColor = True
        '
        'cboTipoPago
        '
        Me.cboTipoPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoPago.FormattingEnabled = True
        Me.cboTipoPago.Location = New System.Drawing.Point(95, 48)
        Me.cboTipoPago.Name = "cboTipoPago"
        Me.cboTipoPago.Size = New System.Drawing.Size(221, 47)
        Me.cboTipoPago.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 29)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Pago:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 29)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ID:"
        '
        'txtConsecutivo
        '
        Me.txtConsecutivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtConsecutivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsecutivo.Location = New System.Drawing.Point(95, 4)
        Me.txtConsecutivo.MaxLength = 6
        Me.txtConsecutivo.Multiline = True
        Me.txtConsecutivo.Name = "txtConsecutivo"
        Me.txtConsecutivo.Size = New System.Drawing.Size(76, 40)
        Me.txtConsecutivo.TabIndex = 0
        '
        'dgvLista
        '
        Me.dgvLista.AllowUserToAddRows = False
        Me.dgvLista.AllowUserToDeleteRows = False
        Me.dgvLista.AllowUserToResizeColumns = False
        Me.dgvLista.BackgroundColor = System.Drawing.Color.White
        Me.dgvLista.ColumnHeadersHeight = 30
        Me.dgvLista.Location = New System.Drawing.Point(383, 30)
        Me.dgvLista.Margin = New System.Windows.Forms.Padding(6)
        Me.dgvLista.Name = "dgvLista"
        Me.dgvLista.ReadOnly = True
        Me.dgvLista.RowHeadersVisible = False
        Me.dgvLista.RowHeadersWidth = 51
        Me.dgvLista.RowTemplate.Height = 30
        Me.dgvLista.Size = New System.Drawing.Size(928, 338)
        Me.dgvLista.TabIndex = 18
        '
        'btnCasetaID
        '
        Me.btnCasetaID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCasetaID.Location = New System.Drawing.Point(384, 371)
        Me.btnCasetaID.Name = "btnCasetaID"
        Me.btnCasetaID.Size = New System.Drawing.Size(111, 56)
        Me.btnCasetaID.TabIndex = 19
        Me.btnCasetaID.Text = "CasetaID"
        Me.btnCasetaID.UseVisualStyleBackColor = True
        '
        'btnCaseta
        '
        Me.btnCaseta.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCaseta.Location = New System.Drawing.Point(496, 371)
        Me.btnCaseta.Name = "btnCaseta"
        Me.btnCaseta.Size = New System.Drawing.Size(111, 56)
        Me.btnCaseta.TabIndex = 20
        Me.btnCaseta.Text = "Caseta"
        Me.btnCaseta.UseVisualStyleBackColor = True
        '
        'btnCajeroID
        '
        Me.btnCajeroID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCajeroID.Location = New System.Drawing.Point(607, 371)
        Me.btnCajeroID.Name = "btnCajeroID"
        Me.btnCajeroID.Size = New System.Drawing.Size(116, 56)
        Me.btnCajeroID.TabIndex = 21
        Me.btnCajeroID.Text = "CajeroID"
        Me.btnCajeroID.UseVisualStyleBackColor = True
        '
        'btnCajero
        '
        Me.btnCajero.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCajero.Location = New System.Drawing.Point(725, 371)
        Me.btnCajero.Name = "btnCajero"
        Me.btnCajero.Size = New System.Drawing.Size(116, 56)
        Me.btnCajero.TabIndex = 22
        Me.btnCajero.Text = "Cajero"
        Me.btnCajero.UseVisualStyleBackColor = True
        '
        'btnCarrilID
        '
        Me.btnCarrilID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCarrilID.Location = New System.Drawing.Point(842, 371)
        Me.btnCarrilID.Name = "btnCarrilID"
        Me.btnCarrilID.Size = New System.Drawing.Size(116, 56)
        Me.btnCarrilID.TabIndex = 23
        Me.btnCarrilID.Text = "CarrilID"
        Me.btnCarrilID.UseVisualStyleBackColor = True
        '
        'btnCarrilNacional
        '
        Me.btnCarrilNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCarrilNacional.Location = New System.Drawing.Point(961, 371)
        Me.btnCarrilNacional.Name = "btnCarrilNacional"
        Me.btnCarrilNacional.Size = New System.Drawing.Size(116, 56)
        Me.btnCarrilNacional.TabIndex = 24
        Me.btnCarrilNacional.Text = "N.Carril"
        Me.btnCarrilNacional.UseVisualStyleBackColor = True
        '
        'btnCuerpo
        '
        Me.btnCuerpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCuerpo.Location = New System.Drawing.Point(1080, 371)
        Me.btnCuerpo.Name = "btnCuerpo"
        Me.btnCuerpo.Size = New System.Drawing.Size(102, 56)
        Me.btnCuerpo.TabIndex = 25
        Me.btnCuerpo.Text = "Cuerpo"
        Me.btnCuerpo.UseVisualStyleBackColor = True
        '
        'btnFolio
        '
        Me.btnFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFolio.Location = New System.Drawing.Point(384, 428)
        Me.btnFolio.Name = "btnFolio"
        Me.btnFolio.Size = New System.Drawing.Size(111, 56)
        Me.btnFolio.TabIndex = 26
        Me.btnFolio.Text = "Folio"
        Me.btnFolio.UseVisualStyleBackColor = True
        '
        'btnSecuencial
        '
        Me.btnSecuencial.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSecuencial.Location = New System.Drawing.Point(496, 428)
        Me.btnSecuencial.Name = "btnSecuencial"
        Me.btnSecuencial.Size = New System.Drawing.Size(111, 56)
        Me.btnSecuencial.TabIndex = 27
        Me.btnSecuencial.Text = "Secuencial"
        Me.btnSecuencial.UseVisualStyleBackColor = True
        '
        'btnVehiculoID
        '
        Me.btnVehiculoID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVehiculoID.Location = New System.Drawing.Point(607, 428)
        Me.btnVehiculoID.Name = "btnVehiculoID"
        Me.btnVehiculoID.Size = New System.Drawing.Size(116, 56)
        Me.btnVehiculoID.TabIndex = 28
        Me.btnVehiculoID.Text = "VehiculoID"
        Me.btnVehiculoID.UseVisualStyleBackColor = True
        '
        'btnImporte
        '
        Me.btnImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImporte.Location = New System.Drawing.Point(725, 428)
        Me.btnImporte.Name = "btnImporte"
        Me.btnImporte.Size = New System.Drawing.Size(116, 56)
        Me.btnImporte.TabIndex = 29
        Me.btnImporte.Text = "$ Importe"
        Me.btnImporte.UseVisualStyleBackColor = True
        '
        'btnIVA
        '
        Me.btnIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIVA.Location = New System.Drawing.Point(842, 428)
        Me.btnIVA.Name = "btnIVA"
        Me.btnIVA.Size = New System.Drawing.Size(116, 56)
        Me.btnIVA.TabIndex = 30
        Me.btnIVA.Text = "$ IVA"
        Me.btnIVA.UseVisualStyleBackColor = True
        '
        'btnTotal
        '
        Me.btnTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTotal.Location = New System.Drawing.Point(961, 428)
        Me.btnTotal.Name = "btnTotal"
        Me.btnTotal.Size = New System.Drawing.Size(116, 56)
        Me.btnTotal.TabIndex = 31
        Me.btnTotal.Text = "$ Total"
        Me.btnTotal.UseVisualStyleBackColor = True
        '
        'btnFirma
        '
        Me.btnFirma.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFirma.Location = New System.Drawing.Point(1080, 428)
        Me.btnFirma.Name = "btnFirma"
        Me.btnFirma.Size = New System.Drawing.Size(102, 56)
        Me.btnFirma.TabIndex = 32
        Me.btnFirma.Text = " Firma"
        Me.btnFirma.UseVisualStyleBackColor = True
        '
        'btnQR
        '
        Me.btnQR.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQR.Location = New System.Drawing.Point(384, 484)
        Me.btnQR.Name = "btnQR"
        Me.btnQR.Size = New System.Drawing.Size(111, 56)
        Me.btnQR.TabIndex = 33
        Me.btnQR.Text = "QR"
        Me.btnQR.UseVisualStyleBackColor = True
        '
        'btnCodigo39
        '
        Me.btnCodigo39.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCodigo39.Location = New System.Drawing.Point(496, 484)
        Me.btnCodigo39.Name = "btnCodigo39"
        Me.btnCodigo39.Size = New System.Drawing.Size(111, 56)
        Me.btnCodigo39.TabIndex = 34
        Me.btnCodigo39.Text = "Barras39"
        Me.btnCodigo39.UseVisualStyleBackColor = True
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
        Me.btnClose.Location = New System.Drawing.Point(842, 718)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(96, 60)
        Me.btnClose.TabIndex = 38
        Me.btnClose.Text = "Salir"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnGuardar
        '
        Me.btnGuardar.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGuardar.FlatAppearance.BorderSize = 0
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardar.ForeColor = System.Drawing.Color.White
        Me.btnGuardar.Image = My.Resources.Resources.save
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGuardar.Location = New System.Drawing.Point(385, 718)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(89, 59)
        Me.btnGuardar.TabIndex = 37
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardar.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Gold
        Me.btnCancelar.FlatAppearance.BorderSize = 0
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Image = My.Resources.Resources.thumbs_down
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelar.Location = New System.Drawing.Point(492, 718)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(99, 60)
        Me.btnCancelar.TabIndex = 36
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnNuevo
        '
        Me.btnNuevo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNuevo.FlatAppearance.BorderSize = 0
        Me.btnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevo.Image = My.Resources.Resources.new_document
        Me.btnNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNuevo.Location = New System.Drawing.Point(607, 718)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(98, 62)
        Me.btnNuevo.TabIndex = 35
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevo.UseVisualStyleBackColor = False
        '
        'txtEstatus
        '
        Me.txtEstatus.BackColor = System.Drawing.Color.White
        Me.txtEstatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstatus.ForeColor = System.Drawing.Color.Navy
        Me.txtEstatus.Location = New System.Drawing.Point(644, 2)
        Me.txtEstatus.Multiline = True
        Me.txtEstatus.Name = "txtEstatus"
        Me.txtEstatus.Size = New System.Drawing.Size(538, 25)
        Me.txtEstatus.TabIndex = 39
        '
        'dvLista
        '
        '
        'btnTarjeta
        '
        Me.btnTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTarjeta.Location = New System.Drawing.Point(607, 484)
        Me.btnTarjeta.Name = "btnTarjeta"
        Me.btnTarjeta.Size = New System.Drawing.Size(116, 56)
        Me.btnTarjeta.TabIndex = 40
        Me.btnTarjeta.Text = "Tarjeta"
        Me.btnTarjeta.UseVisualStyleBackColor = True
        '
        'btnVistaPrevia
        '
        Me.btnVistaPrevia.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnVistaPrevia.FlatAppearance.BorderSize = 0
        Me.btnVistaPrevia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVistaPrevia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVistaPrevia.Image = My.Resources.Resources.new_document
        Me.btnVistaPrevia.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVistaPrevia.Location = New System.Drawing.Point(725, 718)
        Me.btnVistaPrevia.Name = "btnVistaPrevia"
        Me.btnVistaPrevia.Size = New System.Drawing.Size(97, 62)
        Me.btnVistaPrevia.TabIndex = 41
        Me.btnVistaPrevia.Text = "VistaPrevia"
        Me.btnVistaPrevia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVistaPrevia.UseVisualStyleBackColor = False
        '
        'btnVehiculoECT
        '
        Me.btnVehiculoECT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVehiculoECT.Location = New System.Drawing.Point(725, 484)
        Me.btnVehiculoECT.Name = "btnVehiculoECT"
        Me.btnVehiculoECT.Size = New System.Drawing.Size(116, 56)
        Me.btnVehiculoECT.TabIndex = 42
        Me.btnVehiculoECT.Text = "VehiculoID_ECT"
        Me.btnVehiculoECT.UseVisualStyleBackColor = True
        '
        'btnFecha
        '
        Me.btnFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFecha.Location = New System.Drawing.Point(842, 484)
        Me.btnFecha.Name = "btnFecha"
        Me.btnFecha.Size = New System.Drawing.Size(116, 56)
        Me.btnFecha.TabIndex = 43
        Me.btnFecha.Text = "Fecha"
        Me.btnFecha.UseVisualStyleBackColor = True
        '
        'btnHora
        '
        Me.btnHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHora.Location = New System.Drawing.Point(961, 484)
        Me.btnHora.Name = "btnHora"
        Me.btnHora.Size = New System.Drawing.Size(116, 56)
        Me.btnHora.TabIndex = 44
        Me.btnHora.Text = "Hora"
        Me.btnHora.UseVisualStyleBackColor = True
        '
        'btnSubTotal
        '
        Me.btnSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubTotal.Location = New System.Drawing.Point(1080, 484)
        Me.btnSubTotal.Name = "btnSubTotal"
        Me.btnSubTotal.Size = New System.Drawing.Size(102, 56)
        Me.btnSubTotal.TabIndex = 45
        Me.btnSubTotal.Text = "SubTotal"
        Me.btnSubTotal.UseVisualStyleBackColor = True
        '
        'btnPagoID
        '
        Me.btnPagoID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagoID.Location = New System.Drawing.Point(385, 540)
        Me.btnPagoID.Name = "btnPagoID"
        Me.btnPagoID.Size = New System.Drawing.Size(111, 56)
        Me.btnPagoID.TabIndex = 46
        Me.btnPagoID.Text = "PagoID"
        Me.btnPagoID.UseVisualStyleBackColor = True
        '
        'btnPlacas
        '
        Me.btnPlacas.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlacas.Location = New System.Drawing.Point(496, 540)
        Me.btnPlacas.Name = "btnPlacas"
        Me.btnPlacas.Size = New System.Drawing.Size(111, 56)
        Me.btnPlacas.TabIndex = 47
        Me.btnPlacas.Text = "Placas"
        Me.btnPlacas.UseVisualStyleBackColor = True
        '
        'btnNumeroAutorizacion
        '
        Me.btnNumeroAutorizacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNumeroAutorizacion.Location = New System.Drawing.Point(607, 539)
        Me.btnNumeroAutorizacion.Name = "btnNumeroAutorizacion"
        Me.btnNumeroAutorizacion.Size = New System.Drawing.Size(116, 56)
        Me.btnNumeroAutorizacion.TabIndex = 48
        Me.btnNumeroAutorizacion.Text = "Núm.Autorización"
        Me.btnNumeroAutorizacion.UseVisualStyleBackColor = True
        '
        'btnTipoTarjeta
        '
        Me.btnTipoTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTipoTarjeta.Location = New System.Drawing.Point(725, 540)
        Me.btnTipoTarjeta.Name = "btnTipoTarjeta"
        Me.btnTipoTarjeta.Size = New System.Drawing.Size(116, 56)
        Me.btnTipoTarjeta.TabIndex = 49
        Me.btnTipoTarjeta.Text = "TipoTarjeta"
        Me.btnTipoTarjeta.UseVisualStyleBackColor = True
        '
        'btnCodigoSeguridad
        '
        Me.btnCodigoSeguridad.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCodigoSeguridad.Location = New System.Drawing.Point(842, 540)
        Me.btnCodigoSeguridad.Name = "btnCodigoSeguridad"
        Me.btnCodigoSeguridad.Size = New System.Drawing.Size(116, 56)
        Me.btnCodigoSeguridad.TabIndex = 50
        Me.btnCodigoSeguridad.Text = "Codigo Seguridad"
        Me.btnCodigoSeguridad.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(961, 540)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(116, 56)
        Me.Button1.TabIndex = 51
        Me.Button1.Text = "Codigo Seguridad"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnSaldoAnterior
        '
        Me.btnSaldoAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaldoAnterior.Location = New System.Drawing.Point(1080, 540)
        Me.btnSaldoAnterior.Name = "btnSaldoAnterior"
        Me.btnSaldoAnterior.Size = New System.Drawing.Size(102, 56)
        Me.btnSaldoAnterior.TabIndex = 52
        Me.btnSaldoAnterior.Text = "Saldo Anterior"
        Me.btnSaldoAnterior.UseVisualStyleBackColor = True
        '
        'btnSaldoNuevo
        '
        Me.btnSaldoNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaldoNuevo.Location = New System.Drawing.Point(385, 596)
        Me.btnSaldoNuevo.Name = "btnSaldoNuevo"
        Me.btnSaldoNuevo.Size = New System.Drawing.Size(111, 56)
        Me.btnSaldoNuevo.TabIndex = 53
        Me.btnSaldoNuevo.Text = "Saldo Nuevo"
        Me.btnSaldoNuevo.UseVisualStyleBackColor = True
        '
        'btnObservaciones
        '
        Me.btnObservaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnObservaciones.Location = New System.Drawing.Point(496, 594)
        Me.btnObservaciones.Name = "btnObservaciones"
        Me.btnObservaciones.Size = New System.Drawing.Size(111, 56)
        Me.btnObservaciones.TabIndex = 54
        Me.btnObservaciones.Text = "Observaciones"
        Me.btnObservaciones.UseVisualStyleBackColor = True
        '
        'btnSaltoLinea
        '
        Me.btnSaltoLinea.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaltoLinea.Location = New System.Drawing.Point(725, 596)
        Me.btnSaltoLinea.Name = "btnSaltoLinea"
        Me.btnSaltoLinea.Size = New System.Drawing.Size(116, 56)
        Me.btnSaltoLinea.TabIndex = 55
        Me.btnSaltoLinea.Text = "Enter"
        Me.btnSaltoLinea.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(400, 2)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(191, 25)
        Me.Label12.TabIndex = 56
        Me.Label12.Text = "Seleccionar Registro"
        '
        'btnJefeTurno
        '
        Me.btnJefeTurno.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJefeTurno.Location = New System.Drawing.Point(608, 596)
        Me.btnJefeTurno.Name = "btnJefeTurno"
        Me.btnJefeTurno.Size = New System.Drawing.Size(115, 56)
        Me.btnJefeTurno.TabIndex = 57
        Me.btnJefeTurno.Text = "JefeTurno"
        Me.btnJefeTurno.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(842, 596)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(116, 56)
        Me.Button2.TabIndex = 58
        Me.Button2.Text = "VehiculoID  _EAP"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(961, 596)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(116, 56)
        Me.Button3.TabIndex = 59
        Me.Button3.Text = "Descripción Vehículo"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(1080, 596)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(102, 56)
        Me.Button4.TabIndex = 60
        Me.Button4.Text = "Des. Ret. F.I.O"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnTramoIDOrigen
        '
        Me.btnTramoIDOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTramoIDOrigen.Location = New System.Drawing.Point(385, 651)
        Me.btnTramoIDOrigen.Name = "btnTramoIDOrigen"
        Me.btnTramoIDOrigen.Size = New System.Drawing.Size(110, 56)
        Me.btnTramoIDOrigen.TabIndex = 61
        Me.btnTramoIDOrigen.Text = "TramoID Origen"
        Me.btnTramoIDOrigen.UseVisualStyleBackColor = True
        '
        'btnTramoOrigen
        '
        Me.btnTramoOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTramoOrigen.Location = New System.Drawing.Point(496, 651)
        Me.btnTramoOrigen.Name = "btnTramoOrigen"
        Me.btnTramoOrigen.Size = New System.Drawing.Size(111, 56)
        Me.btnTramoOrigen.TabIndex = 62
        Me.btnTramoOrigen.Text = "Tramo Origen"
        Me.btnTramoOrigen.UseVisualStyleBackColor = True
        '
        'btnCRIniciales
        '
        Me.btnCRIniciales.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCRIniciales.Location = New System.Drawing.Point(608, 651)
        Me.btnCRIniciales.Name = "btnCRIniciales"
        Me.btnCRIniciales.Size = New System.Drawing.Size(115, 56)
        Me.btnCRIniciales.TabIndex = 63
        Me.btnCRIniciales.Text = "CR-Inicial"
        Me.btnCRIniciales.UseVisualStyleBackColor = True
        '
        'btnClaseSCT
        '
        Me.btnClaseSCT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClaseSCT.Location = New System.Drawing.Point(725, 651)
        Me.btnClaseSCT.Name = "btnClaseSCT"
        Me.btnClaseSCT.Size = New System.Drawing.Size(111, 56)
        Me.btnClaseSCT.TabIndex = 64
        Me.btnClaseSCT.Text = "Clase-SCT"
        Me.btnClaseSCT.UseVisualStyleBackColor = True
        '
        'btnCRBreviado
        '
        Me.btnCRBreviado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCRBreviado.Location = New System.Drawing.Point(842, 651)
        Me.btnCRBreviado.Name = "btnCRBreviado"
        Me.btnCRBreviado.Size = New System.Drawing.Size(116, 56)
        Me.btnCRBreviado.TabIndex = 65
        Me.btnCRBreviado.Text = "CR-Abreviado"
        Me.btnCRBreviado.UseVisualStyleBackColor = True
        '
        'txtTitulacionAlterna
        '
        Me.txtTitulacionAlterna.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTitulacionAlterna.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulacionAlterna.Location = New System.Drawing.Point(964, 658)
        Me.txtTitulacionAlterna.Name = "txtTitulacionAlterna"
        Me.txtTitulacionAlterna.Size = New System.Drawing.Size(347, 218)
        Me.txtTitulacionAlterna.TabIndex = 15
        Me.txtTitulacionAlterna.Text = ""
        '
        'lblCasetaID
        '
        Me.lblCasetaID.AutoSize = True
        Me.lblCasetaID.BackColor = System.Drawing.Color.White
        Me.lblCasetaID.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCasetaID.ForeColor = System.Drawing.Color.Navy
        Me.lblCasetaID.Location = New System.Drawing.Point(1190, -1)
        Me.lblCasetaID.Name = "lblCasetaID"
        Me.lblCasetaID.Size = New System.Drawing.Size(119, 29)
        Me.lblCasetaID.TabIndex = 66
        Me.lblCasetaID.Text = "CasetaID"
        '
        'chkSolicitarDatos
        '
        Me.chkSolicitarDatos.AutoSize = True
        Me.chkSolicitarDatos.Location = New System.Drawing.Point(127, 201)
        Me.chkSolicitarDatos.Name = "chkSolicitarDatos"
        Me.chkSolicitarDatos.Size = New System.Drawing.Size(184, 33)
        Me.chkSolicitarDatos.TabIndex = 15
        Me.chkSolicitarDatos.Text = "SolicitarDatos"
        Me.chkSolicitarDatos.UseVisualStyleBackColor = True
        '
        'frmModelo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1326, 888)
        Me.Controls.Add(Me.lblCasetaID)
        Me.Controls.Add(Me.txtTitulacionAlterna)
        Me.Controls.Add(Me.btnCRBreviado)
        Me.Controls.Add(Me.btnClaseSCT)
        Me.Controls.Add(Me.btnCRIniciales)
        Me.Controls.Add(Me.btnTramoOrigen)
        Me.Controls.Add(Me.btnTramoIDOrigen)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnJefeTurno)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.btnSaltoLinea)
        Me.Controls.Add(Me.btnObservaciones)
        Me.Controls.Add(Me.btnSaldoNuevo)
        Me.Controls.Add(Me.btnSaldoAnterior)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnCodigoSeguridad)
        Me.Controls.Add(Me.btnTipoTarjeta)
        Me.Controls.Add(Me.btnNumeroAutorizacion)
        Me.Controls.Add(Me.btnPlacas)
        Me.Controls.Add(Me.btnPagoID)
        Me.Controls.Add(Me.btnSubTotal)
        Me.Controls.Add(Me.btnHora)
        Me.Controls.Add(Me.btnFecha)
        Me.Controls.Add(Me.btnVehiculoECT)
        Me.Controls.Add(Me.btnVistaPrevia)
        Me.Controls.Add(Me.btnTarjeta)
        Me.Controls.Add(Me.txtEstatus)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.btnCodigo39)
        Me.Controls.Add(Me.btnQR)
        Me.Controls.Add(Me.btnFirma)
        Me.Controls.Add(Me.btnTotal)
        Me.Controls.Add(Me.btnIVA)
        Me.Controls.Add(Me.btnImporte)
        Me.Controls.Add(Me.btnVehiculoID)
        Me.Controls.Add(Me.btnSecuencial)
        Me.Controls.Add(Me.btnFolio)
        Me.Controls.Add(Me.btnCuerpo)
        Me.Controls.Add(Me.btnCarrilNacional)
        Me.Controls.Add(Me.btnCarrilID)
        Me.Controls.Add(Me.btnCajero)
        Me.Controls.Add(Me.btnCajeroID)
        Me.Controls.Add(Me.btnCaseta)
        Me.Controls.Add(Me.btnCasetaID)
        Me.Controls.Add(Me.dgvLista)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.Name = "frmModelo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dvLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboTipoPago As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtConsecutivo As System.Windows.Forms.TextBox
    Friend WithEvents chkBarrera As System.Windows.Forms.CheckBox
    Friend WithEvents chkFolio As System.Windows.Forms.CheckBox
    Friend WithEvents chkImprime As System.Windows.Forms.CheckBox
    Friend WithEvents dgvLista As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTitulacion As System.Windows.Forms.RichTextBox
    Friend WithEvents txtTicket As System.Windows.Forms.RichTextBox
    Friend WithEvents btnCasetaID As System.Windows.Forms.Button
    Friend WithEvents btnCaseta As System.Windows.Forms.Button
    Friend WithEvents btnCajeroID As System.Windows.Forms.Button
    Friend WithEvents btnCajero As System.Windows.Forms.Button
    Friend WithEvents btnCarrilID As System.Windows.Forms.Button
    Friend WithEvents btnCarrilNacional As System.Windows.Forms.Button
    Friend WithEvents btnCuerpo As System.Windows.Forms.Button
    Friend WithEvents btnFolio As System.Windows.Forms.Button
    Friend WithEvents btnSecuencial As System.Windows.Forms.Button
    Friend WithEvents btnVehiculoID As System.Windows.Forms.Button
    Friend WithEvents btnImporte As System.Windows.Forms.Button
    Friend WithEvents btnIVA As System.Windows.Forms.Button
    Friend WithEvents btnTotal As System.Windows.Forms.Button
    Friend WithEvents btnFirma As System.Windows.Forms.Button
    Friend WithEvents btnQR As System.Windows.Forms.Button
    Friend WithEvents btnCodigo39 As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents txtEstatus As System.Windows.Forms.TextBox
    Friend WithEvents dvLista As System.Data.DataView
    Friend WithEvents btnTarjeta As System.Windows.Forms.Button
    Friend WithEvents btnVistaPrevia As System.Windows.Forms.Button
    Friend WithEvents btnVehiculoECT As System.Windows.Forms.Button
    Friend WithEvents btnFecha As System.Windows.Forms.Button
    Friend WithEvents btnHora As System.Windows.Forms.Button
    Friend WithEvents btnSubTotal As System.Windows.Forms.Button
    Friend WithEvents btnPagoID As System.Windows.Forms.Button
    Friend WithEvents btnPlacas As System.Windows.Forms.Button
    Friend WithEvents btnNumeroAutorizacion As System.Windows.Forms.Button
    Friend WithEvents btnTipoTarjeta As System.Windows.Forms.Button
    Friend WithEvents btnCodigoSeguridad As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnSaldoAnterior As System.Windows.Forms.Button
    Friend WithEvents btnSaldoNuevo As System.Windows.Forms.Button
    Friend WithEvents btnObservaciones As System.Windows.Forms.Button
    Friend WithEvents btnSaltoLinea As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnJefeTurno As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btnTramoIDOrigen As System.Windows.Forms.Button
    Friend WithEvents btnTramoOrigen As System.Windows.Forms.Button
    Friend WithEvents btnCRIniciales As System.Windows.Forms.Button
    Friend WithEvents btnClaseSCT As System.Windows.Forms.Button
    Friend WithEvents btnCRBreviado As System.Windows.Forms.Button
    Friend WithEvents txtTitulacionAlterna As System.Windows.Forms.RichTextBox
    Friend WithEvents lblCasetaID As System.Windows.Forms.Label
    Friend WithEvents chkSolicitarDatos As System.Windows.Forms.CheckBox
End Class
End Namespace
