<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnGenerarPFX = New System.Windows.Forms.Button()
        Me.lblTipoCertificado = New System.Windows.Forms.Label()
        Me.txtDirArchivoPfx = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtContraseñaLlavePrivada = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.txtDirLlave = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txtDirCertificado = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.btnSeleccionarLlave = New System.Windows.Forms.Button()
        Me.btnSeleccionarCertificado = New System.Windows.Forms.Button()
        Me.txtNumSerieCert = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtCertValidoHasta = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCertValidoDesde = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDatosCert = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtRFC = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtRazonSocial = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'btnGenerarPFX
        '
        Me.btnGenerarPFX.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.btnGenerarPFX.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnGenerarPFX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenerarPFX.Location = New System.Drawing.Point(539, 89)
        Me.btnGenerarPFX.Name = "btnGenerarPFX"
        Me.btnGenerarPFX.Size = New System.Drawing.Size(63, 23)
        Me.btnGenerarPFX.TabIndex = 347
        Me.btnGenerarPFX.Text = "Generar"
        Me.btnGenerarPFX.UseVisualStyleBackColor = False
        '
        'lblTipoCertificado
        '
        Me.lblTipoCertificado.AutoSize = True
        Me.lblTipoCertificado.Location = New System.Drawing.Point(274, 67)
        Me.lblTipoCertificado.Name = "lblTipoCertificado"
        Me.lblTipoCertificado.Size = New System.Drawing.Size(0, 13)
        Me.lblTipoCertificado.TabIndex = 346
        '
        'txtDirArchivoPfx
        '
        Me.txtDirArchivoPfx.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirArchivoPfx.Location = New System.Drawing.Point(152, 90)
        Me.txtDirArchivoPfx.Name = "txtDirArchivoPfx"
        Me.txtDirArchivoPfx.Size = New System.Drawing.Size(384, 20)
        Me.txtDirArchivoPfx.TabIndex = 344
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label86.Location = New System.Drawing.Point(9, 93)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(74, 14)
        Me.Label86.TabIndex = 343
        Me.Label86.Text = "Archivo *.pfx:"
        '
        'txtContraseñaLlavePrivada
        '
        Me.txtContraseñaLlavePrivada.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContraseñaLlavePrivada.Location = New System.Drawing.Point(152, 64)
        Me.txtContraseñaLlavePrivada.Name = "txtContraseñaLlavePrivada"
        Me.txtContraseñaLlavePrivada.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContraseñaLlavePrivada.Size = New System.Drawing.Size(116, 20)
        Me.txtContraseñaLlavePrivada.TabIndex = 342
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label83.Location = New System.Drawing.Point(9, 66)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(66, 14)
        Me.Label83.TabIndex = 341
        Me.Label83.Text = "Contraseña:"
        '
        'txtDirLlave
        '
        Me.txtDirLlave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirLlave.Location = New System.Drawing.Point(152, 38)
        Me.txtDirLlave.Name = "txtDirLlave"
        Me.txtDirLlave.Size = New System.Drawing.Size(384, 20)
        Me.txtDirLlave.TabIndex = 339
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label82.Location = New System.Drawing.Point(9, 40)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(102, 14)
        Me.Label82.TabIndex = 338
        Me.Label82.Text = "Llave privada *.key:"
        '
        'txtDirCertificado
        '
        Me.txtDirCertificado.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirCertificado.Location = New System.Drawing.Point(152, 12)
        Me.txtDirCertificado.Name = "txtDirCertificado"
        Me.txtDirCertificado.Size = New System.Drawing.Size(384, 20)
        Me.txtDirCertificado.TabIndex = 336
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label49.Location = New System.Drawing.Point(9, 14)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(90, 14)
        Me.Label49.TabIndex = 335
        Me.Label49.Text = "Certificado *.csd:"
        '
        'btnSeleccionarLlave
        '
        Me.btnSeleccionarLlave.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.btnSeleccionarLlave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSeleccionarLlave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarLlave.Location = New System.Drawing.Point(542, 36)
        Me.btnSeleccionarLlave.Name = "btnSeleccionarLlave"
        Me.btnSeleccionarLlave.Size = New System.Drawing.Size(63, 23)
        Me.btnSeleccionarLlave.TabIndex = 340
        Me.btnSeleccionarLlave.Text = "Examinar"
        Me.btnSeleccionarLlave.UseVisualStyleBackColor = False
        '
        'btnSeleccionarCertificado
        '
        Me.btnSeleccionarCertificado.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.btnSeleccionarCertificado.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSeleccionarCertificado.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCertificado.Location = New System.Drawing.Point(542, 10)
        Me.btnSeleccionarCertificado.Name = "btnSeleccionarCertificado"
        Me.btnSeleccionarCertificado.Size = New System.Drawing.Size(63, 23)
        Me.btnSeleccionarCertificado.TabIndex = 337
        Me.btnSeleccionarCertificado.Text = "Examinar"
        Me.btnSeleccionarCertificado.UseVisualStyleBackColor = False
        '
        'txtNumSerieCert
        '
        Me.txtNumSerieCert.BackColor = System.Drawing.Color.White
        Me.txtNumSerieCert.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumSerieCert.Location = New System.Drawing.Point(441, 196)
        Me.txtNumSerieCert.Name = "txtNumSerieCert"
        Me.txtNumSerieCert.ReadOnly = True
        Me.txtNumSerieCert.Size = New System.Drawing.Size(160, 20)
        Me.txtNumSerieCert.TabIndex = 357
        Me.txtNumSerieCert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label31.Location = New System.Drawing.Point(349, 198)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(90, 14)
        Me.Label31.TabIndex = 356
        Me.Label31.Text = "Numero de Serie:"
        '
        'txtCertValidoHasta
        '
        Me.txtCertValidoHasta.BackColor = System.Drawing.Color.White
        Me.txtCertValidoHasta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertValidoHasta.Location = New System.Drawing.Point(441, 244)
        Me.txtCertValidoHasta.Name = "txtCertValidoHasta"
        Me.txtCertValidoHasta.ReadOnly = True
        Me.txtCertValidoHasta.Size = New System.Drawing.Size(160, 20)
        Me.txtCertValidoHasta.TabIndex = 355
        Me.txtCertValidoHasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(349, 247)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 14)
        Me.Label11.TabIndex = 354
        Me.Label11.Text = "Valido Hasta:"
        '
        'txtCertValidoDesde
        '
        Me.txtCertValidoDesde.BackColor = System.Drawing.Color.White
        Me.txtCertValidoDesde.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertValidoDesde.Location = New System.Drawing.Point(441, 220)
        Me.txtCertValidoDesde.Name = "txtCertValidoDesde"
        Me.txtCertValidoDesde.ReadOnly = True
        Me.txtCertValidoDesde.Size = New System.Drawing.Size(160, 20)
        Me.txtCertValidoDesde.TabIndex = 353
        Me.txtCertValidoDesde.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label12.Location = New System.Drawing.Point(349, 222)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 14)
        Me.Label12.TabIndex = 352
        Me.Label12.Text = "Valido Desde:"
        '
        'txtDatosCert
        '
        Me.txtDatosCert.BackColor = System.Drawing.Color.White
        Me.txtDatosCert.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDatosCert.Location = New System.Drawing.Point(80, 196)
        Me.txtDatosCert.Multiline = True
        Me.txtDatosCert.Name = "txtDatosCert"
        Me.txtDatosCert.ReadOnly = True
        Me.txtDatosCert.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDatosCert.Size = New System.Drawing.Size(266, 134)
        Me.txtDatosCert.TabIndex = 351
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label36.Location = New System.Drawing.Point(2, 198)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(72, 14)
        Me.Label36.TabIndex = 350
        Me.Label36.Text = "Detalles CSD:"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.SteelBlue
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(6, 128)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(599, 18)
        Me.Label37.TabIndex = 349
        Me.Label37.Text = "Datos del Certificado de Sellos Digitales:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRFC
        '
        Me.txtRFC.BackColor = System.Drawing.SystemColors.Window
        Me.txtRFC.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRFC.Location = New System.Drawing.Point(80, 170)
        Me.txtRFC.Name = "txtRFC"
        Me.txtRFC.Size = New System.Drawing.Size(209, 20)
        Me.txtRFC.TabIndex = 360
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(2, 173)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 14)
        Me.Label5.TabIndex = 361
        Me.Label5.Text = "R.F.C.*:"
        '
        'txtRazonSocial
        '
        Me.txtRazonSocial.BackColor = System.Drawing.SystemColors.Window
        Me.txtRazonSocial.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRazonSocial.Location = New System.Drawing.Point(80, 149)
        Me.txtRazonSocial.Name = "txtRazonSocial"
        Me.txtRazonSocial.ReadOnly = True
        Me.txtRazonSocial.Size = New System.Drawing.Size(525, 20)
        Me.txtRazonSocial.TabIndex = 358
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 14)
        Me.Label3.TabIndex = 359
        Me.Label3.Text = "Razon social.*:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(467, 317)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(138, 13)
        Me.LinkLabel1.TabIndex = 363
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "email: soporte@correo.example"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(614, 341)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.txtRFC)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtRazonSocial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNumSerieCert)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtCertValidoHasta)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtCertValidoDesde)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtDatosCert)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.btnGenerarPFX)
        Me.Controls.Add(Me.lblTipoCertificado)
        Me.Controls.Add(Me.txtDirArchivoPfx)
        Me.Controls.Add(Me.Label86)
        Me.Controls.Add(Me.txtContraseñaLlavePrivada)
        Me.Controls.Add(Me.Label83)
        Me.Controls.Add(Me.txtDirLlave)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.txtDirCertificado)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.btnSeleccionarLlave)
        Me.Controls.Add(Me.btnSeleccionarCertificado)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generador PFX"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnGenerarPFX As System.Windows.Forms.Button
    Friend WithEvents lblTipoCertificado As System.Windows.Forms.Label
    Friend WithEvents txtDirArchivoPfx As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents txtContraseñaLlavePrivada As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents txtDirLlave As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents txtDirCertificado As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents btnSeleccionarLlave As System.Windows.Forms.Button
    Friend WithEvents btnSeleccionarCertificado As System.Windows.Forms.Button
    Friend WithEvents txtNumSerieCert As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtCertValidoHasta As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCertValidoDesde As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDatosCert As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtRFC As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtRazonSocial As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

End Class
