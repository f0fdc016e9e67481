Partial Class FrmHerrParam
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHerrParam))
        Me.Label21.Size = New System.Drawing.Size(65, 13)
        Me.Label21.TabIndex = 135
        Me.Label21.Text = "Aporte IESS"
        Me.txtctacomision.BackColor = System.Drawing.SystemColors.Info
        Me.txtctacomision.Location = New System.Drawing.Point(256, 302)
        Me.txtctacomision.Name = "txtctacomision"
        Me.txtctacomision.Size = New System.Drawing.Size(103, 20)
        Me.txtctacomision.TabIndex = 134
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(172, 305)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 133
        Me.Label14.Text = "Comisión"
        Me.txtctaxiv.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaxiv.Location = New System.Drawing.Point(256, 281)
        Me.txtctaxiv.Name = "txtctaxiv"
        Me.txtctaxiv.Size = New System.Drawing.Size(103, 20)
        Me.txtctaxiv.TabIndex = 132
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(172, 284)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 13)
        Me.Label12.TabIndex = 131
        Me.Label12.Text = "XIV"
        Me.txtctaxiii.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaxiii.Location = New System.Drawing.Point(256, 260)
        Me.txtctaxiii.Name = "txtctaxiii"
        Me.txtctaxiii.Size = New System.Drawing.Size(103, 20)
        Me.txtctaxiii.TabIndex = 130
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(172, 262)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 13)
        Me.Label10.TabIndex = 129
        Me.Label10.Text = "XIII"
        Me.txtctahorasextras.BackColor = System.Drawing.SystemColors.Info
        Me.txtctahorasextras.Location = New System.Drawing.Point(256, 239)
        Me.txtctahorasextras.Name = "txtctahorasextras"
        Me.txtctahorasextras.Size = New System.Drawing.Size(103, 20)
        Me.txtctahorasextras.TabIndex = 128
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(172, 242)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 127
        Me.Label8.Text = "Horas Extras"
        Me.txtctasueldo.BackColor = System.Drawing.SystemColors.Info
        Me.txtctasueldo.Location = New System.Drawing.Point(256, 197)
        Me.txtctasueldo.Name = "txtctasueldo"
        Me.txtctasueldo.Size = New System.Drawing.Size(103, 20)
        Me.txtctasueldo.TabIndex = 126
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(172, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 125
        Me.Label7.Text = "Sueldo"
        Me.Button14.ForeColor = System.Drawing.Color.Black
        Me.Button14.Location = New System.Drawing.Point(531, 363)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(98, 23)
        Me.Button14.TabIndex = 124
        Me.Button14.Text = "Actualizar"
        Me.Button14.UseVisualStyleBackColor = True
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.Black
        Me.Label99.Location = New System.Drawing.Point(13, 15)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(202, 13)
        Me.Label99.TabIndex = 1
        Me.Label99.Text = "Variables para el Calculo de Roles"
        Me.g.Location = New System.Drawing.Point(16, 38)
        Me.g.Name = "g"
        Me.g.OcxState = CType(resources.GetObject("g.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g.Size = New System.Drawing.Size(579, 156)
        Me.g.TabIndex = 123
        Me.TabPage7.Controls.Add(Me.Label38)
        Me.TabPage7.Controls.Add(Me.TextBox1)
        Me.TabPage7.Controls.Add(Me.btelimina)
        Me.TabPage7.Controls.Add(Me.Button23)
        Me.TabPage7.Controls.Add(Me.txtconceptoplantilla)
        Me.TabPage7.Controls.Add(Me.Label110)
        Me.TabPage7.Controls.Add(Me.Label109)
        Me.TabPage7.Controls.Add(Me.txtnombreplantilla)
        Me.TabPage7.Controls.Add(Me.Label107)
        Me.TabPage7.Controls.Add(Me.Label95)
        Me.TabPage7.Controls.Add(Me.btregistra)
        Me.TabPage7.Controls.Add(Me.gplantilla)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(641, 399)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Definicion de Plantillas Contables"
        Me.TabPage7.UseVisualStyleBackColor = True
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(335, 308)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(92, 13)
        Me.Label38.TabIndex = 133
        Me.Label38.Text = "F4 Buscar Cuenta"
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(23, 306)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(294, 68)
        Me.TextBox1.TabIndex = 131
        Me.TextBox1.Text = "Estas plantillas usted puede recuperar al momento de registrar un comprobante cont" & _
            "able, se ubica en la grilla de cuentas, y con F5 elije la plantilla que va a uti" & _
            "lizar"
        Me.btelimina.ForeColor = System.Drawing.Color.Black
        Me.btelimina.Location = New System.Drawing.Point(537, 351)
        Me.btelimina.Name = "btelimina"
        Me.btelimina.Size = New System.Drawing.Size(98, 23)
        Me.btelimina.TabIndex = 130
        Me.btelimina.Text = "Eliminar"
        Me.btelimina.UseVisualStyleBackColor = True
        Me.Button23.ForeColor = System.Drawing.Color.Black
        Me.Button23.Location = New System.Drawing.Point(329, 351)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(98, 23)
        Me.Button23.TabIndex = 129
        Me.Button23.Text = "Nuevo"
        Me.Button23.UseVisualStyleBackColor = True
        Me.txtconceptoplantilla.Location = New System.Drawing.Point(139, 66)
        Me.txtconceptoplantilla.Name = "txtconceptoplantilla"
        Me.txtconceptoplantilla.Size = New System.Drawing.Size(297, 20)
        Me.txtconceptoplantilla.TabIndex = 127
        Me.Label110.AutoSize = True
        Me.Label110.ForeColor = System.Drawing.Color.Black
        Me.Label110.Location = New System.Drawing.Point(20, 69)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(106, 13)
        Me.Label110.TabIndex = 126
        Me.Label110.Text = "Concepto de Asiento"
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.Black
        Me.Label109.Location = New System.Drawing.Point(294, 45)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(21, 13)
        Me.Label109.TabIndex = 125
        Me.Label109.Text = "F4"
        Me.txtnombreplantilla.Location = New System.Drawing.Point(139, 41)
        Me.txtnombreplantilla.Name = "txtnombreplantilla"
        Me.txtnombreplantilla.Size = New System.Drawing.Size(152, 20)
        Me.txtnombreplantilla.TabIndex = 124
        Me.Label107.AutoSize = True
        Me.Label107.ForeColor = System.Drawing.Color.Black
        Me.Label107.Location = New System.Drawing.Point(20, 43)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(98, 13)
        Me.Label107.TabIndex = 123
        Me.Label107.Text = "Nombre de Plantilla"
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.Black
        Me.Label95.Location = New System.Drawing.Point(20, 15)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(391, 13)
        Me.Label95.TabIndex = 60
        Me.Label95.Text = "Definicion de Plantillas para el uso con los comprobantes contables"
        Me.btregistra.ForeColor = System.Drawing.Color.Black
        Me.btregistra.Location = New System.Drawing.Point(433, 351)
        Me.btregistra.Name = "btregistra"
        Me.btregistra.Size = New System.Drawing.Size(98, 23)
        Me.btregistra.TabIndex = 31
        Me.btregistra.Text = "Registrar"
        Me.btregistra.UseVisualStyleBackColor = True
        Me.gplantilla.Location = New System.Drawing.Point(23, 102)
        Me.gplantilla.Name = "gplantilla"
        Me.gplantilla.OcxState = CType(resources.GetObject("gplantilla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gplantilla.Size = New System.Drawing.Size(595, 198)
        Me.gplantilla.TabIndex = 128
        Me.TabPage8.Controls.Add(Me.Button39)
        Me.TabPage8.Controls.Add(Me.Label142)
        Me.TabPage8.Controls.Add(Me.txtfechavencimientocertificado)
        Me.TabPage8.Controls.Add(Me.Label137)
        Me.TabPage8.Controls.Add(Me.txtclave)
        Me.TabPage8.Controls.Add(Me.txthost)
        Me.TabPage8.Controls.Add(Me.Label139)
        Me.TabPage8.Controls.Add(Me.txtpuerto)
        Me.TabPage8.Controls.Add(Me.Label140)
        Me.TabPage8.Controls.Add(Me.txtacrobatreader)
        Me.TabPage8.Controls.Add(Me.Button28)
        Me.TabPage8.Controls.Add(Me.Label135)
        Me.TabPage8.Controls.Add(Me.Label105)
        Me.TabPage8.Controls.Add(Me.CMBFACTELECTRONICA)
        Me.TabPage8.Controls.Add(Me.Label104)
        Me.TabPage8.Controls.Add(Me.CHKVERIFICACORREO)
        Me.TabPage8.Controls.Add(Me.Button13)
        Me.TabPage8.Controls.Add(Me.lbllogoempresa)
        Me.TabPage8.Controls.Add(Me.Label115)
        Me.TabPage8.Controls.Add(Me.Button43)
        Me.TabPage8.Controls.Add(Me.txtdirectorioautorizadas)
        Me.TabPage8.Controls.Add(Me.Label119)
        Me.TabPage8.Controls.Add(Me.Button42)
        Me.TabPage8.Controls.Add(Me.txtdirectoriofacturas)
        Me.TabPage8.Controls.Add(Me.Label118)
        Me.TabPage8.Controls.Add(Me.cmbobligado)
        Me.TabPage8.Controls.Add(Me.Label116)
        Me.TabPage8.Controls.Add(Me.Label114)
        Me.TabPage8.Controls.Add(Me.Label121)
        Me.TabPage8.Controls.Add(Me.chkemision)
        Me.TabPage8.Controls.Add(Me.Label120)
        Me.TabPage8.Controls.Add(Me.optproduccion)
        Me.TabPage8.Controls.Add(Me.optpruebas)
        Me.TabPage8.Controls.Add(Me.picfoto)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(641, 399)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Facturacion Electronica"
        Me.TabPage8.UseVisualStyleBackColor = True
        Me.Button39.Location = New System.Drawing.Point(25, 211)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(194, 23)
        Me.Button39.TabIndex = 187
        Me.Button39.Text = "Analizar compatibilidad caracteres"
        Me.Button39.UseVisualStyleBackColor = True
        Me.Button39.Visible = False
        Me.Label142.AutoSize = True
        Me.Label142.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.ForeColor = System.Drawing.Color.Black
        Me.Label142.Location = New System.Drawing.Point(23, 362)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(182, 13)
        Me.Label142.TabIndex = 186
        Me.Label142.Text = "Fecha vencimiento certificado "
        Me.txtfechavencimientocertificado.Location = New System.Drawing.Point(212, 360)
        Me.txtfechavencimientocertificado.Name = "txtfechavencimientocertificado"
        Me.txtfechavencimientocertificado.Size = New System.Drawing.Size(101, 20)
        Me.txtfechavencimientocertificado.TabIndex = 185
        Me.Label137.AutoSize = True
        Me.Label137.ForeColor = System.Drawing.Color.Black
        Me.Label137.Location = New System.Drawing.Point(32, 156)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(34, 13)
        Me.Label137.TabIndex = 184
        Me.Label137.Text = "Clave"
        Me.Label137.Visible = False
        Me.txtclave.Location = New System.Drawing.Point(72, 152)
        Me.txtclave.Name = "txtclave"
        Me.txtclave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtclave.Size = New System.Drawing.Size(81, 20)
        Me.txtclave.TabIndex = 182
        Me.txtclave.Visible = False
        Me.txthost.Location = New System.Drawing.Point(72, 126)
        Me.txthost.Name = "txthost"
        Me.txthost.Size = New System.Drawing.Size(252, 20)
        Me.txthost.TabIndex = 180
        Me.txthost.Visible = False
        Me.Label139.AutoSize = True
        Me.Label139.ForeColor = System.Drawing.Color.Black
        Me.Label139.Location = New System.Drawing.Point(10, 130)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(56, 13)
        Me.Label139.TabIndex = 179
        Me.Label139.Text = "Host email"
        Me.Label139.Visible = False
        Me.txtpuerto.Location = New System.Drawing.Point(72, 100)
        Me.txtpuerto.Name = "txtpuerto"
        Me.txtpuerto.Size = New System.Drawing.Size(100, 20)
        Me.txtpuerto.TabIndex = 178
        Me.txtpuerto.Text = "80"
        Me.txtpuerto.Visible = False
        Me.Label140.AutoSize = True
        Me.Label140.ForeColor = System.Drawing.Color.Black
        Me.Label140.Location = New System.Drawing.Point(28, 103)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(38, 13)
        Me.Label140.TabIndex = 177
        Me.Label140.Text = "Puerto"
        Me.Label140.Visible = False
        Me.txtacrobatreader.Location = New System.Drawing.Point(212, 330)
        Me.txtacrobatreader.Name = "txtacrobatreader"
        Me.txtacrobatreader.Size = New System.Drawing.Size(276, 20)
        Me.txtacrobatreader.TabIndex = 176
        Me.Button28.Location = New System.Drawing.Point(494, 328)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(22, 23)
        Me.Button28.TabIndex = 175
        Me.Button28.Text = "..."
        Me.Button28.UseVisualStyleBackColor = True
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.ForeColor = System.Drawing.Color.Black
        Me.Label135.Location = New System.Drawing.Point(22, 333)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(96, 13)
        Me.Label135.TabIndex = 174
        Me.Label135.Text = "Acrobat Reader"
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.Black
        Me.Label105.Location = New System.Drawing.Point(23, 22)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(118, 13)
        Me.Label105.TabIndex = 173
        Me.Label105.Text = "Factura Electronica"
        Me.CMBFACTELECTRONICA.FormattingEnabled = True
        Me.CMBFACTELECTRONICA.Items.AddRange(New Object() {"SI", "NO"})
        Me.CMBFACTELECTRONICA.Location = New System.Drawing.Point(147, 19)
        Me.CMBFACTELECTRONICA.Name = "CMBFACTELECTRONICA"
        Me.CMBFACTELECTRONICA.Size = New System.Drawing.Size(45, 21)
        Me.CMBFACTELECTRONICA.TabIndex = 172
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.Black
        Me.Label104.Location = New System.Drawing.Point(23, 195)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(258, 13)
        Me.Label104.TabIndex = 171
        Me.Label104.Text = "Carpeta de programa para firmar C:\MMfirma"
        Me.Label104.Visible = False
        Me.CHKVERIFICACORREO.AutoSize = True
        Me.CHKVERIFICACORREO.ForeColor = System.Drawing.Color.Black
        Me.CHKVERIFICACORREO.Location = New System.Drawing.Point(193, 165)
        Me.CHKVERIFICACORREO.Name = "CHKVERIFICACORREO"
        Me.CHKVERIFICACORREO.Size = New System.Drawing.Size(131, 17)
        Me.CHKVERIFICACORREO.TabIndex = 170
        Me.CHKVERIFICACORREO.Text = "Verificar correo cliente"
        Me.CHKVERIFICACORREO.UseVisualStyleBackColor = True
        Me.CHKVERIFICACORREO.Visible = False
        Me.Button13.ForeColor = System.Drawing.Color.Black
        Me.Button13.Location = New System.Drawing.Point(516, 357)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(98, 23)
        Me.Button13.TabIndex = 169
        Me.Button13.Text = "Actualizar"
        Me.Button13.UseVisualStyleBackColor = True
        Me.lbllogoempresa.AutoSize = True
        Me.lbllogoempresa.ForeColor = System.Drawing.Color.Black
        Me.lbllogoempresa.Location = New System.Drawing.Point(590, 265)
        Me.lbllogoempresa.Name = "lbllogoempresa"
        Me.lbllogoempresa.Size = New System.Drawing.Size(16, 13)
        Me.lbllogoempresa.TabIndex = 168
        Me.lbllogoempresa.Text = "..."
        Me.lbllogoempresa.Visible = False
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(375, 220)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(50, 13)
        Me.Label115.TabIndex = 167
        Me.Label115.Text = "9 x 4 cm."
        Me.Label115.Visible = False
        Me.Button43.ForeColor = System.Drawing.Color.Black
        Me.Button43.Location = New System.Drawing.Point(494, 302)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(22, 23)
        Me.Button43.TabIndex = 166
        Me.Button43.Text = ".."
        Me.Button43.UseVisualStyleBackColor = True
        Me.Button43.Visible = False
        Me.txtdirectorioautorizadas.Location = New System.Drawing.Point(212, 303)
        Me.txtdirectorioautorizadas.Name = "txtdirectorioautorizadas"
        Me.txtdirectorioautorizadas.Size = New System.Drawing.Size(276, 20)
        Me.txtdirectorioautorizadas.TabIndex = 165
        Me.txtdirectorioautorizadas.Visible = False
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.Black
        Me.Label119.Location = New System.Drawing.Point(22, 306)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(184, 13)
        Me.Label119.TabIndex = 164
        Me.Label119.Text = "Directorio Facturas autorizadas"
        Me.Label119.Visible = False
        Me.Button42.ForeColor = System.Drawing.Color.Black
        Me.Button42.Location = New System.Drawing.Point(494, 274)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(22, 23)
        Me.Button42.TabIndex = 163
        Me.Button42.Text = ".."
        Me.Button42.UseVisualStyleBackColor = True
        Me.Button42.Visible = False
        Me.txtdirectoriofacturas.Location = New System.Drawing.Point(212, 276)
        Me.txtdirectoriofacturas.Name = "txtdirectoriofacturas"
        Me.txtdirectoriofacturas.Size = New System.Drawing.Size(276, 20)
        Me.txtdirectoriofacturas.TabIndex = 162
        Me.txtdirectoriofacturas.Visible = False
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.Black
        Me.Label118.Location = New System.Drawing.Point(22, 280)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(166, 13)
        Me.Label118.TabIndex = 161
        Me.Label118.Text = "Directorio Facturas firmadas"
        Me.Label118.Visible = False
        Me.cmbobligado.FormattingEnabled = True
        Me.cmbobligado.Items.AddRange(New Object() {"SI", "NO"})
        Me.cmbobligado.Location = New System.Drawing.Point(212, 249)
        Me.cmbobligado.Name = "cmbobligado"
        Me.cmbobligado.Size = New System.Drawing.Size(64, 21)
        Me.cmbobligado.TabIndex = 160
        Me.cmbobligado.Visible = False
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.Black
        Me.Label116.Location = New System.Drawing.Point(22, 253)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(131, 13)
        Me.Label116.TabIndex = 159
        Me.Label116.Text = "Obligado Contabilidad"
        Me.Label116.Visible = False
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.Black
        Me.Label114.Location = New System.Drawing.Point(375, 27)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(118, 13)
        Me.Label114.TabIndex = 158
        Me.Label114.Text = "Logo de la empresa"
        Me.Label114.Visible = False
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.Black
        Me.Label121.Location = New System.Drawing.Point(276, 67)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(96, 13)
        Me.Label121.TabIndex = 156
        Me.Label121.Text = "Tipo de emision"
        Me.Label121.Visible = False
        Me.chkemision.AutoSize = True
        Me.chkemision.ForeColor = System.Drawing.Color.Black
        Me.chkemision.Location = New System.Drawing.Point(275, 83)
        Me.chkemision.Name = "chkemision"
        Me.chkemision.Size = New System.Drawing.Size(87, 17)
        Me.chkemision.TabIndex = 155
        Me.chkemision.Text = "Sin conexion"
        Me.chkemision.UseVisualStyleBackColor = True
        Me.chkemision.Visible = False
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.Black
        Me.Label120.Location = New System.Drawing.Point(23, 67)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(59, 13)
        Me.Label120.TabIndex = 154
        Me.Label120.Text = "Ambiente"
        Me.optproduccion.AutoSize = True
        Me.optproduccion.ForeColor = System.Drawing.Color.Black
        Me.optproduccion.Location = New System.Drawing.Point(170, 65)
        Me.optproduccion.Name = "optproduccion"
        Me.optproduccion.Size = New System.Drawing.Size(79, 17)
        Me.optproduccion.TabIndex = 153
        Me.optproduccion.Text = "Produccion"
        Me.optproduccion.UseVisualStyleBackColor = True
        Me.optpruebas.AutoSize = True
        Me.optpruebas.Checked = True
        Me.optpruebas.ForeColor = System.Drawing.Color.Black
        Me.optpruebas.Location = New System.Drawing.Point(90, 65)
        Me.optpruebas.Name = "optpruebas"
        Me.optpruebas.Size = New System.Drawing.Size(64, 17)
        Me.optpruebas.TabIndex = 152
        Me.optpruebas.TabStop = True
        Me.optpruebas.Text = "Pruebas"
        Me.optpruebas.UseVisualStyleBackColor = True
        Me.picfoto.BackColor = System.Drawing.Color.White
        Me.picfoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picfoto.Image = CType(resources.GetObject("picfoto.Image"), System.Drawing.Image)
        Me.picfoto.Location = New System.Drawing.Point(378, 43)
        Me.picfoto.Name = "picfoto"
        Me.picfoto.Size = New System.Drawing.Size(236, 174)
        Me.picfoto.TabIndex = 157
        Me.picfoto.TabStop = False
        Me.picfoto.Visible = False
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(567, 447)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 23)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = False
        Me.file.FileName = "OpenFileDialog1"
        Me.file.Filter = " (*.jpg)|*.jpg"
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(9, 448)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(539, 21)
        Me.TextBox2.TabIndex = 21
        Me.TextBox2.Text = "Configuraciones de las diversas variables del sistema."
        Me.Button27.ForeColor = System.Drawing.Color.Black
        Me.Button27.Location = New System.Drawing.Point(546, 476)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(112, 24)
        Me.Button27.TabIndex = 22
        Me.Button27.Text = "importar ficha fox"
        Me.Button27.UseVisualStyleBackColor = True
        Me.Button27.Visible = False
        Me.SFD_acrobat.CheckFileExists = False
        Me.SFD_acrobat.DefaultExt = "OpenFileDialog1"
        Me.SFD_acrobat.FileName = "OpenFileDialog1"
        Me.SFD_acrobat.Filter = " (*.exe)|*.exe"
        Me.lblctadesc.AutoSize = True
        Me.lblctadesc.ForeColor = System.Drawing.Color.Black
        Me.lblctadesc.Location = New System.Drawing.Point(28, 476)
        Me.lblctadesc.Name = "lblctadesc"
        Me.lblctadesc.Size = New System.Drawing.Size(154, 13)
        Me.lblctadesc.TabIndex = 23
        Me.lblctadesc.Text = "................................................."
        Me.txtpropina.BackColor = System.Drawing.SystemColors.Info
        Me.txtpropina.Location = New System.Drawing.Point(289, 162)
        Me.txtpropina.Name = "txtpropina"
        Me.txtpropina.Size = New System.Drawing.Size(103, 20)
        Me.txtpropina.TabIndex = 189
        Me.Label152.AutoSize = True
        Me.Label152.ForeColor = System.Drawing.Color.Black
        Me.Label152.Location = New System.Drawing.Point(320, 142)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(43, 13)
        Me.Label152.TabIndex = 188
        Me.Label152.Text = "Propina"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(673, 512)
        Me.Controls.Add(Me.lblctadesc)
        Me.Controls.Add(Me.Button27)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TabControl1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmHerrParam"
        Me.Text = "Configuraciones del Sistema..."
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.picCaptura, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.grpfomrulasrol.ResumeLayout(False)
        Me.grpfomrulasrol.PerformLayout()
        CType(Me.g, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.gplantilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
