Partial Class FrmVentaNC
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVentaNC))
        Me.optprecio3 = New System.Windows.Forms.RadioButton
        Me.optpreciomay = New System.Windows.Forms.RadioButton
        Me.optpvp = New System.Windows.Forms.RadioButton
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtvalorretiva = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtvalorretrenta = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtporciva = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtporcrenta = New System.Windows.Forms.TextBox
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.lbleliminado = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txttelf = New System.Windows.Forms.TextBox
        Me.txtdir = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtnombre = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtruc = New System.Windows.Forms.TextBox
        Me.txtconcepto = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtfecha = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtnumero = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button15 = New System.Windows.Forms.Button
        Me.g1 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.dthasta = New System.Windows.Forms.DateTimePicker
        Me.Label38 = New System.Windows.Forms.Label
        Me.dtdesde = New System.Windows.Forms.DateTimePicker
        Me.Label37 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtnombreproveedor = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtproveedor = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.g2 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Label43 = New System.Windows.Forms.Label
        Me.txthasta = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtdesde = New System.Windows.Forms.TextBox
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.g3 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtdescripcionprod = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtcodigo = New System.Windows.Forms.TextBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.g4 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtnumfactura = New System.Windows.Forms.TextBox
        Me.lbltotal = New System.Windows.Forms.TextBox
        Me.lblfechafactura = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.check1 = New System.Windows.Forms.CheckBox
        Me.lbleliminado1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.txttotal = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txttransporte = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbplazo = New System.Windows.Forms.ComboBox
        Me.cmbtipopago = New System.Windows.Forms.ComboBox
        Me.txtcontado = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtcredito = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtcheque = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtnumcheque = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtbanco = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtsubtotal = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtdescuento = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtiva0 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtiva = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtvaloriva = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtdescuentoporc = New System.Windows.Forms.TextBox
        Me.txtivaporc = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblcant = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.g = New AxMSFlexGridLib.AxMSFlexGrid
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.g1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.g2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.g3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.g4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.g, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optprecio3
        '
        Me.optprecio3.AutoSize = True
        Me.optprecio3.ForeColor = System.Drawing.Color.Black
        Me.optprecio3.Location = New System.Drawing.Point(685, 50)
        Me.optprecio3.Name = "optprecio3"
        Me.optprecio3.Size = New System.Drawing.Size(64, 17)
        Me.optprecio3.TabIndex = 243
        Me.optprecio3.Text = "Precio 3"
        Me.optprecio3.UseVisualStyleBackColor = True
        '
        'optpreciomay
        '
        Me.optpreciomay.AutoSize = True
        Me.optpreciomay.ForeColor = System.Drawing.Color.Black
        Me.optpreciomay.Location = New System.Drawing.Point(685, 33)
        Me.optpreciomay.Name = "optpreciomay"
        Me.optpreciomay.Size = New System.Drawing.Size(103, 17)
        Me.optpreciomay.TabIndex = 242
        Me.optpreciomay.Text = "Precio Mayorista"
        Me.optpreciomay.UseVisualStyleBackColor = True
        '
        'optpvp
        '
        Me.optpvp.AutoSize = True
        Me.optpvp.Checked = True
        Me.optpvp.ForeColor = System.Drawing.Color.Black
        Me.optpvp.Location = New System.Drawing.Point(685, 16)
        Me.optpvp.Name = "optpvp"
        Me.optpvp.Size = New System.Drawing.Size(46, 17)
        Me.optpvp.TabIndex = 241
        Me.optpvp.TabStop = True
        Me.optpvp.Text = "PVP"
        Me.optpvp.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(606, 62)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(31, 13)
        Me.Label34.TabIndex = 240
        Me.Label34.Text = "Valor"
        '
        'txtvalorretiva
        '
        Me.txtvalorretiva.Enabled = False
        Me.txtvalorretiva.Location = New System.Drawing.Point(640, 58)
        Me.txtvalorretiva.Name = "txtvalorretiva"
        Me.txtvalorretiva.Size = New System.Drawing.Size(33, 20)
        Me.txtvalorretiva.TabIndex = 239
        Me.txtvalorretiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(606, 38)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(31, 13)
        Me.Label33.TabIndex = 238
        Me.Label33.Text = "Valor"
        '
        'txtvalorretrenta
        '
        Me.txtvalorretrenta.Enabled = False
        Me.txtvalorretrenta.Location = New System.Drawing.Point(640, 35)
        Me.txtvalorretrenta.Name = "txtvalorretrenta"
        Me.txtvalorretrenta.Size = New System.Drawing.Size(33, 20)
        Me.txtvalorretrenta.TabIndex = 237
        Me.txtvalorretrenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(527, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 236
        Me.Label14.Text = "% IVA"
        '
        'txtporciva
        '
        Me.txtporciva.Location = New System.Drawing.Point(568, 58)
        Me.txtporciva.Name = "txtporciva"
        Me.txtporciva.Size = New System.Drawing.Size(33, 20)
        Me.txtporciva.TabIndex = 234
        Me.txtporciva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(527, 38)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 235
        Me.Label13.Text = "% Rta"
        '
        'txtporcrenta
        '
        Me.txtporcrenta.Location = New System.Drawing.Point(568, 35)
        Me.txtporcrenta.Name = "txtporcrenta"
        Me.txtporcrenta.Size = New System.Drawing.Size(33, 20)
        Me.txtporcrenta.TabIndex = 233
        Me.txtporcrenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Items.AddRange(New Object() {"FACTURA"})
        Me.cmbtipodoc.Location = New System.Drawing.Point(568, 9)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(105, 23)
        Me.cmbtipodoc.TabIndex = 232
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(511, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(51, 13)
        Me.Label36.TabIndex = 231
        Me.Label36.Text = "Tipo Doc"
        '
        'lbleliminado
        '
        Me.lbleliminado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbleliminado.AutoSize = True
        Me.lbleliminado.BackColor = System.Drawing.Color.Transparent
        Me.lbleliminado.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbleliminado.ForeColor = System.Drawing.Color.Red
        Me.lbleliminado.Location = New System.Drawing.Point(370, -4)
        Me.lbleliminado.Name = "lbleliminado"
        Me.lbleliminado.Size = New System.Drawing.Size(192, 37)
        Me.lbleliminado.TabIndex = 193
        Me.lbleliminado.Text = "ELIMINADO"
        Me.lbleliminado.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(318, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 191
        Me.Label8.Text = "Telf."
        '
        'txttelf
        '
        Me.txttelf.Enabled = False
        Me.txttelf.Location = New System.Drawing.Point(346, 78)
        Me.txttelf.Name = "txttelf"
        Me.txttelf.Size = New System.Drawing.Size(90, 20)
        Me.txttelf.TabIndex = 187
        '
        'txtdir
        '
        Me.txtdir.Enabled = False
        Me.txtdir.Location = New System.Drawing.Point(61, 78)
        Me.txtdir.Name = "txtdir"
        Me.txtdir.Size = New System.Drawing.Size(253, 20)
        Me.txtdir.TabIndex = 186
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(6, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 13)
        Me.Label7.TabIndex = 190
        Me.Label7.Text = "Dirección"
        '
        'txtnombre
        '
        Me.txtnombre.Enabled = False
        Me.txtnombre.Location = New System.Drawing.Point(231, 56)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(205, 20)
        Me.txtnombre.TabIndex = 184
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(183, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 189
        Me.Label6.Text = "Nombre"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 188
        Me.Label5.Text = "Ruc"
        '
        'txtruc
        '
        Me.txtruc.Enabled = False
        Me.txtruc.Location = New System.Drawing.Point(61, 56)
        Me.txtruc.MaxLength = 15
        Me.txtruc.Name = "txtruc"
        Me.txtruc.Size = New System.Drawing.Size(86, 20)
        Me.txtruc.TabIndex = 183
        '
        'txtconcepto
        '
        Me.txtconcepto.Location = New System.Drawing.Point(61, 34)
        Me.txtconcepto.MaxLength = 50
        Me.txtconcepto.Name = "txtconcepto"
        Me.txtconcepto.Size = New System.Drawing.Size(375, 20)
        Me.txtconcepto.TabIndex = 181
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(6, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 185
        Me.Label3.Text = "Concepto"
        '
        'dtfecha
        '
        Me.dtfecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfecha.Location = New System.Drawing.Point(249, 12)
        Me.dtfecha.Name = "dtfecha"
        Me.dtfecha.Size = New System.Drawing.Size(85, 20)
        Me.dtfecha.TabIndex = 180
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(206, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 182
        Me.Label2.Text = "Fecha"
        '
        'txtnumero
        '
        Me.txtnumero.BackColor = System.Drawing.SystemColors.Info
        Me.txtnumero.Enabled = False
        Me.txtnumero.Location = New System.Drawing.Point(61, 12)
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.Size = New System.Drawing.Size(130, 20)
        Me.txtnumero.TabIndex = 178
        Me.txtnumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 179
        Me.Label1.Text = "Número"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Location = New System.Drawing.Point(7, 115)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(600, 344)
        Me.TabControl.TabIndex = 245
        Me.TabControl.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button15)
        Me.TabPage1.Controls.Add(Me.g1)
        Me.TabPage1.Controls.Add(Me.Button14)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.dthasta)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.dtdesde)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(592, 318)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Fecha"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.ForeColor = System.Drawing.Color.Black
        Me.Button15.Location = New System.Drawing.Point(302, 288)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(108, 23)
        Me.Button15.TabIndex = 91
        Me.Button15.Text = "Visualizar Diario"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'g1
        '
        Me.g1.Location = New System.Drawing.Point(10, 33)
        Me.g1.Name = "g1"
        Me.g1.OcxState = CType(resources.GetObject("g1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g1.Size = New System.Drawing.Size(579, 248)
        Me.g1.TabIndex = 86
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Transparent
        Me.Button14.ForeColor = System.Drawing.Color.Black
        Me.Button14.Location = New System.Drawing.Point(416, 288)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(82, 23)
        Me.Button14.TabIndex = 85
        Me.Button14.Text = "Reimpresión"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(283, 6)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(84, 23)
        Me.Button10.TabIndex = 84
        Me.Button10.Text = "Presentar"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'dthasta
        '
        Me.dthasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dthasta.Location = New System.Drawing.Point(186, 7)
        Me.dthasta.Name = "dthasta"
        Me.dthasta.Size = New System.Drawing.Size(84, 20)
        Me.dthasta.TabIndex = 83
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(142, 10)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(40, 13)
        Me.Label38.TabIndex = 82
        Me.Label38.Text = "Hasta"
        '
        'dtdesde
        '
        Me.dtdesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtdesde.Location = New System.Drawing.Point(51, 6)
        Me.dtdesde.Name = "dtdesde"
        Me.dtdesde.Size = New System.Drawing.Size(84, 20)
        Me.dtdesde.TabIndex = 81
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(7, 10)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(43, 13)
        Me.Label37.TabIndex = 80
        Me.Label37.Text = "Desde"
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(504, 288)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(82, 23)
        Me.Button6.TabIndex = 79
        Me.Button6.Text = "Ocultar"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button16)
        Me.TabPage2.Controls.Add(Me.Button17)
        Me.TabPage2.Controls.Add(Me.Button11)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.txtnombreproveedor)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.txtproveedor)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.g2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(592, 318)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cliente"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.ForeColor = System.Drawing.Color.Black
        Me.Button16.Location = New System.Drawing.Point(302, 286)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(108, 23)
        Me.Button16.TabIndex = 92
        Me.Button16.Text = "Visualizar Diario"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.ForeColor = System.Drawing.Color.Black
        Me.Button17.Location = New System.Drawing.Point(416, 286)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(82, 23)
        Me.Button17.TabIndex = 89
        Me.Button17.Text = "Reimpresión"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Location = New System.Drawing.Point(434, 8)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(79, 23)
        Me.Button11.TabIndex = 88
        Me.Button11.Text = "Presentar"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(128, 14)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(21, 13)
        Me.Label39.TabIndex = 87
        Me.Label39.Text = "F1"
        '
        'txtnombreproveedor
        '
        Me.txtnombreproveedor.Location = New System.Drawing.Point(205, 10)
        Me.txtnombreproveedor.Name = "txtnombreproveedor"
        Me.txtnombreproveedor.Size = New System.Drawing.Size(220, 20)
        Me.txtnombreproveedor.TabIndex = 84
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(155, 14)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 13)
        Me.Label40.TabIndex = 86
        Me.Label40.Text = "Nombre"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(7, 13)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(30, 13)
        Me.Label41.TabIndex = 85
        Me.Label41.Text = "Ruc"
        '
        'txtproveedor
        '
        Me.txtproveedor.Location = New System.Drawing.Point(40, 10)
        Me.txtproveedor.MaxLength = 15
        Me.txtproveedor.Name = "txtproveedor"
        Me.txtproveedor.Size = New System.Drawing.Size(86, 20)
        Me.txtproveedor.TabIndex = 83
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(504, 286)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(82, 23)
        Me.Button7.TabIndex = 82
        Me.Button7.Text = "Ocultar"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'g2
        '
        Me.g2.Location = New System.Drawing.Point(10, 36)
        Me.g2.Name = "g2"
        Me.g2.OcxState = CType(resources.GetObject("g2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g2.Size = New System.Drawing.Size(579, 244)
        Me.g2.TabIndex = 90
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button18)
        Me.TabPage3.Controls.Add(Me.Button19)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.txthasta)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.txtdesde)
        Me.TabPage3.Controls.Add(Me.Button12)
        Me.TabPage3.Controls.Add(Me.Button8)
        Me.TabPage3.Controls.Add(Me.g3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(592, 318)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Número"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.ForeColor = System.Drawing.Color.Black
        Me.Button18.Location = New System.Drawing.Point(301, 289)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(108, 23)
        Me.Button18.TabIndex = 92
        Me.Button18.Text = "Visualizar Diario"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.ForeColor = System.Drawing.Color.Black
        Me.Button19.Location = New System.Drawing.Point(415, 289)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(82, 23)
        Me.Button19.TabIndex = 89
        Me.Button19.Text = "Reimpresión"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(195, 11)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(40, 13)
        Me.Label43.TabIndex = 88
        Me.Label43.Text = "Hasta"
        '
        'txthasta
        '
        Me.txthasta.Location = New System.Drawing.Point(241, 8)
        Me.txthasta.MaxLength = 15
        Me.txthasta.Name = "txthasta"
        Me.txthasta.Size = New System.Drawing.Size(120, 20)
        Me.txthasta.TabIndex = 87
        Me.txthasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(5, 11)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(43, 13)
        Me.Label42.TabIndex = 86
        Me.Label42.Text = "Desde"
        '
        'txtdesde
        '
        Me.txtdesde.Location = New System.Drawing.Point(56, 8)
        Me.txtdesde.MaxLength = 15
        Me.txtdesde.Name = "txtdesde"
        Me.txtdesde.Size = New System.Drawing.Size(120, 20)
        Me.txtdesde.TabIndex = 85
        Me.txtdesde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button12
        '
        Me.Button12.ForeColor = System.Drawing.Color.Black
        Me.Button12.Location = New System.Drawing.Point(369, 7)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(94, 23)
        Me.Button12.TabIndex = 84
        Me.Button12.Text = "Presentar"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(503, 289)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(82, 23)
        Me.Button8.TabIndex = 83
        Me.Button8.Text = "Ocultar"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'g3
        '
        Me.g3.Location = New System.Drawing.Point(7, 34)
        Me.g3.Name = "g3"
        Me.g3.OcxState = CType(resources.GetObject("g3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g3.Size = New System.Drawing.Size(578, 247)
        Me.g3.TabIndex = 90
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button20)
        Me.TabPage4.Controls.Add(Me.Button21)
        Me.TabPage4.Controls.Add(Me.Label44)
        Me.TabPage4.Controls.Add(Me.txtdescripcionprod)
        Me.TabPage4.Controls.Add(Me.Label45)
        Me.TabPage4.Controls.Add(Me.Label46)
        Me.TabPage4.Controls.Add(Me.txtcodigo)
        Me.TabPage4.Controls.Add(Me.Button13)
        Me.TabPage4.Controls.Add(Me.Button9)
        Me.TabPage4.Controls.Add(Me.g4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(592, 318)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Producto"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.ForeColor = System.Drawing.Color.Black
        Me.Button20.Location = New System.Drawing.Point(302, 287)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(108, 23)
        Me.Button20.TabIndex = 94
        Me.Button20.Text = "Visualizar Diario"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.ForeColor = System.Drawing.Color.Black
        Me.Button21.Location = New System.Drawing.Point(416, 287)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(82, 23)
        Me.Button21.TabIndex = 92
        Me.Button21.Text = "Reimpresión"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(148, 13)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(21, 13)
        Me.Label44.TabIndex = 91
        Me.Label44.Text = "F1"
        '
        'txtdescripcionprod
        '
        Me.txtdescripcionprod.Location = New System.Drawing.Point(258, 9)
        Me.txtdescripcionprod.Name = "txtdescripcionprod"
        Me.txtdescripcionprod.Size = New System.Drawing.Size(220, 20)
        Me.txtdescripcionprod.TabIndex = 88
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(181, 12)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(74, 13)
        Me.Label45.TabIndex = 90
        Me.Label45.Text = "Descripción"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(3, 12)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(46, 13)
        Me.Label46.TabIndex = 89
        Me.Label46.Text = "Código"
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(60, 9)
        Me.txtcodigo.MaxLength = 15
        Me.txtcodigo.Name = "txtcodigo"
        Me.txtcodigo.Size = New System.Drawing.Size(86, 20)
        Me.txtcodigo.TabIndex = 87
        '
        'Button13
        '
        Me.Button13.ForeColor = System.Drawing.Color.Black
        Me.Button13.Location = New System.Drawing.Point(484, 7)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(85, 23)
        Me.Button13.TabIndex = 86
        Me.Button13.Text = "Presentar"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(504, 287)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(82, 23)
        Me.Button9.TabIndex = 85
        Me.Button9.Text = "Ocultar"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'g4
        '
        Me.g4.Location = New System.Drawing.Point(3, 35)
        Me.g4.Name = "g4"
        Me.g4.OcxState = CType(resources.GetObject("g4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g4.Size = New System.Drawing.Size(583, 241)
        Me.g4.TabIndex = 93
        '
        'ToolTip
        '
        Me.ToolTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolTip.ForeColor = System.Drawing.Color.Gray
        Me.ToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip.ToolTipTitle = "Informacion"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(442, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 13)
        Me.Label10.TabIndex = 250
        Me.Label10.Text = "N. Factura a Afectar"
        '
        'txtnumfactura
        '
        Me.txtnumfactura.Location = New System.Drawing.Point(546, 80)
        Me.txtnumfactura.Name = "txtnumfactura"
        Me.txtnumfactura.Size = New System.Drawing.Size(89, 20)
        Me.txtnumfactura.TabIndex = 0
        '
        'lbltotal
        '
        Me.lbltotal.Enabled = False
        Me.lbltotal.Location = New System.Drawing.Point(662, 80)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(58, 20)
        Me.lbltotal.TabIndex = 253
        '
        'lblfechafactura
        '
        Me.lblfechafactura.Enabled = False
        Me.lblfechafactura.Location = New System.Drawing.Point(725, 80)
        Me.lblfechafactura.Name = "lblfechafactura"
        Me.lblfechafactura.Size = New System.Drawing.Size(70, 20)
        Me.lblfechafactura.TabIndex = 254
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(641, 83)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(19, 13)
        Me.Label47.TabIndex = 259
        Me.Label47.Text = "F1"
        '
        'check1
        '
        Me.check1.AutoSize = True
        Me.check1.ForeColor = System.Drawing.Color.Black
        Me.check1.Location = New System.Drawing.Point(442, 60)
        Me.check1.Name = "check1"
        Me.check1.Size = New System.Drawing.Size(82, 17)
        Me.check1.TabIndex = 265
        Me.check1.Text = "Con valores"
        Me.check1.UseVisualStyleBackColor = True
        '
        'lbleliminado1
        '
        Me.lbleliminado1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbleliminado1.AutoSize = True
        Me.lbleliminado1.BackColor = System.Drawing.Color.Transparent
        Me.lbleliminado1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbleliminado1.ForeColor = System.Drawing.Color.Red
        Me.lbleliminado1.Location = New System.Drawing.Point(789, 9)
        Me.lbleliminado1.Name = "lbleliminado1"
        Me.lbleliminado1.Size = New System.Drawing.Size(114, 31)
        Me.lbleliminado1.TabIndex = 266
        Me.lbleliminado1.Text = "F.electr."
        Me.lbleliminado1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(520, 428)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(434, 52)
        Me.TextBox1.TabIndex = 260
        Me.TextBox1.Text = "Registro y eliminación de notas de crédito en ventas." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Para registrar una nota de crédito" & _
            " seleccione la factura con F1." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txttotal
        '
        Me.txttotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txttotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotal.Location = New System.Drawing.Point(116, 459)
        Me.txttotal.Name = "txttotal"
        Me.txttotal.ReadOnly = True
        Me.txttotal.Size = New System.Drawing.Size(78, 21)
        Me.txttotal.TabIndex = 222
        Me.txttotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(7, 462)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 13)
        Me.Label27.TabIndex = 223
        Me.Label27.Text = "Total"
        '
        'txttransporte
        '
        Me.txttransporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txttransporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttransporte.Location = New System.Drawing.Point(116, 437)
        Me.txttransporte.Name = "txttransporte"
        Me.txttransporte.Size = New System.Drawing.Size(78, 21)
        Me.txttransporte.TabIndex = 261
        Me.txttransporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(7, 440)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(58, 13)
        Me.Label35.TabIndex = 262
        Me.Label35.Text = "Transporte"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(817, 291)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 21)
        Me.Button1.TabIndex = 204
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.SystemColors.Info
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(887, 315)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(67, 21)
        Me.Button2.TabIndex = 195
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Enabled = False
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(887, 291)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(67, 21)
        Me.Button3.TabIndex = 201
        Me.Button3.Text = "Eliminar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(7, 288)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 13)
        Me.Label15.TabIndex = 205
        Me.Label15.Text = "Plazo"
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(108, 289)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 13)
        Me.Label16.TabIndex = 206
        Me.Label16.Text = "Tipo Pago"
        '
        'cmbplazo
        '
        Me.cmbplazo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbplazo.Enabled = False
        Me.cmbplazo.FormattingEnabled = True
        Me.cmbplazo.Items.AddRange(New Object() {"15", "30", "45", "60"})
        Me.cmbplazo.Location = New System.Drawing.Point(47, 285)
        Me.cmbplazo.Name = "cmbplazo"
        Me.cmbplazo.Size = New System.Drawing.Size(48, 21)
        Me.cmbplazo.TabIndex = 196
        '
        'cmbtipopago
        '
        Me.cmbtipopago.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbtipopago.Enabled = False
        Me.cmbtipopago.FormattingEnabled = True
        Me.cmbtipopago.Items.AddRange(New Object() {"CONTADO", "CREDITO", "COMBINADO"})
        Me.cmbtipopago.Location = New System.Drawing.Point(168, 285)
        Me.cmbtipopago.Name = "cmbtipopago"
        Me.cmbtipopago.Size = New System.Drawing.Size(83, 21)
        Me.cmbtipopago.TabIndex = 197
        '
        'txtcontado
        '
        Me.txtcontado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtcontado.Location = New System.Drawing.Point(312, 285)
        Me.txtcontado.Name = "txtcontado"
        Me.txtcontado.ReadOnly = True
        Me.txtcontado.Size = New System.Drawing.Size(44, 20)
        Me.txtcontado.TabIndex = 198
        Me.txtcontado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(258, 288)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 13)
        Me.Label17.TabIndex = 207
        Me.Label17.Text = "Contado"
        '
        'txtcredito
        '
        Me.txtcredito.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtcredito.Location = New System.Drawing.Point(414, 285)
        Me.txtcredito.Name = "txtcredito"
        Me.txtcredito.ReadOnly = True
        Me.txtcredito.Size = New System.Drawing.Size(59, 20)
        Me.txtcredito.TabIndex = 199
        Me.txtcredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(368, 289)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 13)
        Me.Label18.TabIndex = 208
        Me.Label18.Text = "Credito"
        '
        'txtcheque
        '
        Me.txtcheque.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtcheque.Location = New System.Drawing.Point(414, 308)
        Me.txtcheque.Name = "txtcheque"
        Me.txtcheque.ReadOnly = True
        Me.txtcheque.Size = New System.Drawing.Size(59, 20)
        Me.txtcheque.TabIndex = 200
        Me.txtcheque.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(364, 314)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 13)
        Me.Label19.TabIndex = 209
        Me.Label19.Text = "Cheque"
        '
        'txtnumcheque
        '
        Me.txtnumcheque.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtnumcheque.Location = New System.Drawing.Point(414, 330)
        Me.txtnumcheque.Name = "txtnumcheque"
        Me.txtnumcheque.ReadOnly = True
        Me.txtnumcheque.Size = New System.Drawing.Size(59, 20)
        Me.txtnumcheque.TabIndex = 202
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(340, 333)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 13)
        Me.Label20.TabIndex = 210
        Me.Label20.Text = "Num Cheque"
        '
        'txtbanco
        '
        Me.txtbanco.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtbanco.Location = New System.Drawing.Point(414, 353)
        Me.txtbanco.Name = "txtbanco"
        Me.txtbanco.ReadOnly = True
        Me.txtbanco.Size = New System.Drawing.Size(59, 20)
        Me.txtbanco.TabIndex = 203
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(368, 355)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 13)
        Me.Label21.TabIndex = 211
        Me.Label21.Text = "Banco"
        '
        'txtsubtotal
        '
        Me.txtsubtotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtsubtotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsubtotal.Location = New System.Drawing.Point(116, 327)
        Me.txtsubtotal.Name = "txtsubtotal"
        Me.txtsubtotal.ReadOnly = True
        Me.txtsubtotal.Size = New System.Drawing.Size(78, 21)
        Me.txtsubtotal.TabIndex = 212
        Me.txtsubtotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(7, 330)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 13)
        Me.Label22.TabIndex = 213
        Me.Label22.Text = "Subtotal"
        '
        'txtdescuento
        '
        Me.txtdescuento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtdescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescuento.Location = New System.Drawing.Point(116, 349)
        Me.txtdescuento.Name = "txtdescuento"
        Me.txtdescuento.ReadOnly = True
        Me.txtdescuento.Size = New System.Drawing.Size(78, 21)
        Me.txtdescuento.TabIndex = 214
        Me.txtdescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(7, 352)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 215
        Me.Label23.Text = "Descuento"
        '
        'txtiva0
        '
        Me.txtiva0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtiva0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva0.Location = New System.Drawing.Point(116, 371)
        Me.txtiva0.Name = "txtiva0"
        Me.txtiva0.ReadOnly = True
        Me.txtiva0.Size = New System.Drawing.Size(78, 21)
        Me.txtiva0.TabIndex = 216
        Me.txtiva0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(7, 374)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(39, 13)
        Me.Label24.TabIndex = 217
        Me.Label24.Text = "Iva 0%"
        '
        'txtiva
        '
        Me.txtiva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva.Location = New System.Drawing.Point(116, 393)
        Me.txtiva.Name = "txtiva"
        Me.txtiva.ReadOnly = True
        Me.txtiva.Size = New System.Drawing.Size(78, 21)
        Me.txtiva.TabIndex = 218
        Me.txtiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(7, 396)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(33, 13)
        Me.Label25.TabIndex = 219
        Me.Label25.Text = "Iva %"
        '
        'txtvaloriva
        '
        Me.txtvaloriva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtvaloriva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvaloriva.Location = New System.Drawing.Point(116, 415)
        Me.txtvaloriva.Name = "txtvaloriva"
        Me.txtvaloriva.ReadOnly = True
        Me.txtvaloriva.Size = New System.Drawing.Size(78, 21)
        Me.txtvaloriva.TabIndex = 220
        Me.txtvaloriva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(7, 418)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(51, 13)
        Me.Label26.TabIndex = 221
        Me.Label26.Text = "Valor IVA"
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(749, 291)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(67, 21)
        Me.Button4.TabIndex = 224
        Me.Button4.Text = "Nuevo"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(482, 359)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(19, 13)
        Me.Label30.TabIndex = 225
        Me.Label30.Text = "F1"
        '
        'txtdescuentoporc
        '
        Me.txtdescuentoporc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtdescuentoporc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescuentoporc.Location = New System.Drawing.Point(75, 349)
        Me.txtdescuentoporc.Name = "txtdescuentoporc"
        Me.txtdescuentoporc.ReadOnly = True
        Me.txtdescuentoporc.Size = New System.Drawing.Size(35, 21)
        Me.txtdescuentoporc.TabIndex = 226
        Me.txtdescuentoporc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtivaporc
        '
        Me.txtivaporc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtivaporc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtivaporc.Location = New System.Drawing.Point(75, 414)
        Me.txtivaporc.Name = "txtivaporc"
        Me.txtivaporc.ReadOnly = True
        Me.txtivaporc.Size = New System.Drawing.Size(35, 21)
        Me.txtivaporc.TabIndex = 227
        Me.txtivaporc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(198, 327)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(55, 13)
        Me.Label31.TabIndex = 228
        Me.Label31.Text = "total Cant."
        '
        'lblcant
        '
        Me.lblcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblcant.AutoSize = True
        Me.lblcant.ForeColor = System.Drawing.Color.Black
        Me.lblcant.Location = New System.Drawing.Point(258, 327)
        Me.lblcant.Name = "lblcant"
        Me.lblcant.Size = New System.Drawing.Size(13, 13)
        Me.lblcant.TabIndex = 229
        Me.lblcant.Text = "0"
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(749, 315)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(135, 21)
        Me.Button5.TabIndex = 230
        Me.Button5.Text = "Mantenimiento"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'g
        '
        Me.g.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.g.Location = New System.Drawing.Point(6, 115)
        Me.g.Name = "g"
        Me.g.OcxState = CType(resources.GetObject("g.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g.Size = New System.Drawing.Size(949, 166)
        Me.g.TabIndex = 244
        '
        'FrmVentaNC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(959, 514)
        Me.Controls.Add(Me.lbleliminado1)
        Me.Controls.Add(Me.lbleliminado)
        Me.Controls.Add(Me.check1)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.lblfechafactura)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.txtnumfactura)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.g)
        Me.Controls.Add(Me.optprecio3)
        Me.Controls.Add(Me.optpreciomay)
        Me.Controls.Add(Me.optpvp)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.txtvalorretiva)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.txtvalorretrenta)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtporciva)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtporcrenta)
        Me.Controls.Add(Me.cmbtipodoc)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.lblcant)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtivaporc)
        Me.Controls.Add(Me.txtdescuentoporc)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txtvaloriva)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.txtiva)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtiva0)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtdescuento)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtsubtotal)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtbanco)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtnumcheque)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtcheque)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtcredito)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtcontado)
        Me.Controls.Add(Me.cmbtipopago)
        Me.Controls.Add(Me.cmbplazo)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txttelf)
        Me.Controls.Add(Me.txtdir)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtruc)
        Me.Controls.Add(Me.txtconcepto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtfecha)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtnumero)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.txttransporte)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txttotal)
        Me.Controls.Add(Me.TextBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmVentaNC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Nota de Crédito de Venta..."
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.g1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.g2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.g3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.g4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.g, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
