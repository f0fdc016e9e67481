<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVentaRep
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVentaRep))
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.dthasta = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtdesde = New System.Windows.Forms.DateTimePicker
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtnombre = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtruc = New System.Windows.Forms.TextBox
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtvendedor = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Button21 = New System.Windows.Forms.Button
        Me.Label64 = New System.Windows.Forms.Label
        Me.txttipopagosri = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.cmbmes = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkcredito = New System.Windows.Forms.CheckBox
        Me.txtcodigoentidad = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button22 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbpuntoemision = New System.Windows.Forms.ComboBox
        Me.btn_rep_util_por_vendedor = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(241, 424)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(248, 23)
        Me.Button5.TabIndex = 24
        Me.Button5.Text = "Cerrar"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(13, 221)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(225, 23)
        Me.Button4.TabIndex = 23
        Me.Button4.Text = "Retenciones Renta Facturas"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(13, 197)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(225, 23)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "Retenciones IVA Facturas"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(13, 133)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(225, 23)
        Me.Button2.TabIndex = 21
        Me.Button2.Text = "Diario de Ventas por tipo Documento"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Hasta"
        '
        'dthasta
        '
        Me.dthasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dthasta.Location = New System.Drawing.Point(61, 44)
        Me.dthasta.Name = "dthasta"
        Me.dthasta.Size = New System.Drawing.Size(171, 20)
        Me.dthasta.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Desde"
        '
        'dtdesde
        '
        Me.dtdesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtdesde.Location = New System.Drawing.Point(61, 17)
        Me.dtdesde.Name = "dtdesde"
        Me.dtdesde.Size = New System.Drawing.Size(171, 20)
        Me.dtdesde.TabIndex = 17
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(13, 76)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(178, 23)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Libro Ventas por tipo Documento"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Items.AddRange(New Object() {"FACTURA", "NVENTA", "NENTREGA", "TODOS"})
        Me.cmbtipodoc.Location = New System.Drawing.Point(276, 41)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(213, 23)
        Me.cmbtipodoc.TabIndex = 167
        Me.cmbtipodoc.Text = "FACTURA"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(243, 44)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(32, 13)
        Me.Label36.TabIndex = 166
        Me.Label36.Text = "Tipo"
        '
        'Button8
        '
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(506, 69)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(86, 23)
        Me.Button8.TabIndex = 168
        Me.Button8.Text = "Estadísticas Ventas Anual todos Doc."
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button9
        '
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(506, 45)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(86, 23)
        Me.Button9.TabIndex = 169
        Me.Button9.Text = "Estadísticas Ventas Mensual todos Doc."
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(13, 452)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(478, 31)
        Me.TextBox1.TabIndex = 170
        Me.TextBox1.Text = "Reportes de detalles de ventas, retenciones y estadísticas."
        '
        'Button10
        '
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(12, 276)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(225, 23)
        Me.Button10.TabIndex = 171
        Me.Button10.Text = "Ventas por vendedor todos Doc"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Location = New System.Drawing.Point(12, 301)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(225, 23)
        Me.Button11.TabIndex = 172
        Me.Button11.Text = "Productos mas vendidos todos Doc"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.ForeColor = System.Drawing.Color.Black
        Me.Button12.Location = New System.Drawing.Point(500, 17)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(73, 22)
        Me.Button12.TabIndex = 173
        Me.Button12.Text = "Estadísticas Productos más vendidos todos Doc."
        Me.Button12.UseVisualStyleBackColor = True
        Me.Button12.Visible = False
        '
        'Button13
        '
        Me.Button13.ForeColor = System.Drawing.Color.Black
        Me.Button13.Location = New System.Drawing.Point(12, 326)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(157, 23)
        Me.Button13.TabIndex = 174
        Me.Button13.Text = "Utilidad en Ventas  todos Doc"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.ForeColor = System.Drawing.Color.Black
        Me.Button14.Location = New System.Drawing.Point(12, 360)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(225, 23)
        Me.Button14.TabIndex = 175
        Me.Button14.Text = "Ingresos del Día todos Doc."
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.ForeColor = System.Drawing.Color.Black
        Me.Button15.Location = New System.Drawing.Point(12, 399)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(225, 23)
        Me.Button15.TabIndex = 176
        Me.Button15.Text = "Ventas por Cliente todos Doc."
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(12, 424)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(225, 23)
        Me.Button6.TabIndex = 177
        Me.Button6.Text = "Ventas por Tarjeta todos Doc."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(252, 235)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(248, 23)
        Me.Button7.TabIndex = 178
        Me.Button7.Text = "Consumos de un Cliente todos Doc."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(402, 194)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(21, 13)
        Me.Label39.TabIndex = 183
        Me.Label39.Text = "F1"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(308, 214)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.ReadOnly = True
        Me.txtnombre.Size = New System.Drawing.Size(192, 20)
        Me.txtnombre.TabIndex = 180
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(255, 216)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 13)
        Me.Label40.TabIndex = 182
        Me.Label40.Text = "Nombre"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(255, 192)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(30, 13)
        Me.Label41.TabIndex = 181
        Me.Label41.Text = "Ruc"
        '
        'txtruc
        '
        Me.txtruc.Location = New System.Drawing.Point(308, 191)
        Me.txtruc.MaxLength = 15
        Me.txtruc.Name = "txtruc"
        Me.txtruc.Size = New System.Drawing.Size(86, 20)
        Me.txtruc.TabIndex = 179
        '
        'Button16
        '
        Me.Button16.ForeColor = System.Drawing.Color.Black
        Me.Button16.Location = New System.Drawing.Point(239, 399)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(248, 23)
        Me.Button16.TabIndex = 184
        Me.Button16.Text = "Tendencia de Cliente frecuente todos Doc. "
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.ForeColor = System.Drawing.Color.Black
        Me.Button17.Location = New System.Drawing.Point(241, 360)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(248, 23)
        Me.Button17.TabIndex = 186
        Me.Button17.Text = "Libro de Ventas Netas"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.ForeColor = System.Drawing.Color.Black
        Me.Button18.Location = New System.Drawing.Point(13, 162)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(225, 23)
        Me.Button18.TabIndex = 206
        Me.Button18.Text = "Reporte Notas de Crédito"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.ForeColor = System.Drawing.Color.Black
        Me.Button19.Location = New System.Drawing.Point(13, 100)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(225, 23)
        Me.Button19.TabIndex = 207
        Me.Button19.Text = "Reporte de Facturas Anuladas"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.ForeColor = System.Drawing.Color.Black
        Me.Button20.Location = New System.Drawing.Point(247, 162)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(225, 23)
        Me.Button20.TabIndex = 208
        Me.Button20.Text = "Reporte Notas de Debito"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(307, 264)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(21, 13)
        Me.Label47.TabIndex = 211
        Me.Label47.Text = "F1"
        '
        'txtvendedor
        '
        Me.txtvendedor.Location = New System.Drawing.Point(276, 260)
        Me.txtvendedor.Name = "txtvendedor"
        Me.txtvendedor.Size = New System.Drawing.Size(30, 20)
        Me.txtvendedor.TabIndex = 210
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(243, 264)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(32, 13)
        Me.Label32.TabIndex = 209
        Me.Label32.Text = "Vend"
        '
        'Button21
        '
        Me.Button21.ForeColor = System.Drawing.Color.Black
        Me.Button21.Location = New System.Drawing.Point(12, 247)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(225, 23)
        Me.Button21.TabIndex = 212
        Me.Button21.Text = "Retenciones Tarjetas"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Black
        Me.Label64.Location = New System.Drawing.Point(343, 82)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(19, 13)
        Me.Label64.TabIndex = 244
        Me.Label64.Text = "F1"
        '
        'txttipopagosri
        '
        Me.txttipopagosri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttipopagosri.Location = New System.Drawing.Point(298, 78)
        Me.txttipopagosri.MaxLength = 3
        Me.txttipopagosri.Name = "txttipopagosri"
        Me.txttipopagosri.Size = New System.Drawing.Size(40, 20)
        Me.txttipopagosri.TabIndex = 243
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(241, 79)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(56, 13)
        Me.Label49.TabIndex = 242
        Me.Label49.Text = "Tipo Pago"
        '
        'cmbmes
        '
        Me.cmbmes.FormattingEnabled = True
        Me.cmbmes.Location = New System.Drawing.Point(276, 16)
        Me.cmbmes.Name = "cmbmes"
        Me.cmbmes.Size = New System.Drawing.Size(122, 21)
        Me.cmbmes.TabIndex = 246
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(245, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 245
        Me.Label9.Text = "Mes"
        '
        'chkcredito
        '
        Me.chkcredito.AutoSize = True
        Me.chkcredito.Location = New System.Drawing.Point(194, 79)
        Me.chkcredito.Name = "chkcredito"
        Me.chkcredito.Size = New System.Drawing.Size(41, 17)
        Me.chkcredito.TabIndex = 247
        Me.chkcredito.Text = "CR"
        Me.chkcredito.UseVisualStyleBackColor = True
        '
        'txtcodigoentidad
        '
        Me.txtcodigoentidad.BackColor = System.Drawing.Color.White
        Me.txtcodigoentidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcodigoentidad.ForeColor = System.Drawing.Color.Black
        Me.txtcodigoentidad.Location = New System.Drawing.Point(366, 299)
        Me.txtcodigoentidad.Name = "txtcodigoentidad"
        Me.txtcodigoentidad.Size = New System.Drawing.Size(120, 21)
        Me.txtcodigoentidad.TabIndex = 250
        Me.txtcodigoentidad.Text = "SR99999" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(259, 302)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 249
        Me.Label7.Text = "Codigo Entidad"
        '
        'Button22
        '
        Me.Button22.ForeColor = System.Drawing.Color.Black
        Me.Button22.Location = New System.Drawing.Point(241, 327)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(248, 22)
        Me.Button22.TabIndex = 248
        Me.Button22.Text = "ventas a Dinardap"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(392, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 255
        Me.Label3.Text = "Punto emison"
        '
        'cmbpuntoemision
        '
        Me.cmbpuntoemision.FormattingEnabled = True
        Me.cmbpuntoemision.Location = New System.Drawing.Point(369, 102)
        Me.cmbpuntoemision.Name = "cmbpuntoemision"
        Me.cmbpuntoemision.Size = New System.Drawing.Size(118, 21)
        Me.cmbpuntoemision.TabIndex = 254
        '
        'btn_rep_util_por_vendedor
        '
        Me.btn_rep_util_por_vendedor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_rep_util_por_vendedor.Location = New System.Drawing.Point(184, 327)
        Me.btn_rep_util_por_vendedor.Name = "btn_rep_util_por_vendedor"
        Me.btn_rep_util_por_vendedor.Size = New System.Drawing.Size(54, 23)
        Me.btn_rep_util_por_vendedor.TabIndex = 257
        Me.btn_rep_util_por_vendedor.Text = "X Vend."
        Me.btn_rep_util_por_vendedor.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.ForeColor = System.Drawing.Color.Black
        Me.Button23.Location = New System.Drawing.Point(246, 129)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(226, 22)
        Me.Button23.TabIndex = 258
        Me.Button23.Text = "ventas Detalle Items"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.ForeColor = System.Drawing.Color.Black
        Me.Button24.Location = New System.Drawing.Point(334, 260)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(166, 22)
        Me.Button24.TabIndex = 259
        Me.Button24.Text = "Estadist Vtas Anual Prod"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'FrmVentaRep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 517)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.btn_rep_util_por_vendedor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbpuntoemision)
        Me.Controls.Add(Me.txtcodigoentidad)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.chkcredito)
        Me.Controls.Add(Me.cmbmes)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label64)
        Me.Controls.Add(Me.txttipopagosri)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.txtvendedor)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.txtruc)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.cmbtipodoc)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dthasta)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtdesde)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVentaRep"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "  Reporte de Ventas..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
