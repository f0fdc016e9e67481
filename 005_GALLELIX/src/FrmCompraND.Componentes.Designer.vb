Partial Class FrmCompraND
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCompraND))
        Me.check1 = New System.Windows.Forms.CheckBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.lblfechafactura = New System.Windows.Forms.TextBox
        Me.lbltotal = New System.Windows.Forms.TextBox
        Me.txtnumfactura = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.lbleliminado = New System.Windows.Forms.Label
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtvalorretiva = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtvalorretrenta = New System.Windows.Forms.TextBox
        Me.txtnumret = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.optionservicio = New System.Windows.Forms.RadioButton
        Me.optionbien = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtporciva = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtporcrenta = New System.Windows.Forms.TextBox
        Me.txtcodsust = New System.Windows.Forms.TextBox
        Me.txtcodret = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.dtfechacaduca = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtautoriza = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txttelf = New System.Windows.Forms.TextBox
        Me.txtdir = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtnombre = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtruc = New System.Windows.Forms.TextBox
        Me.txtnum3 = New System.Windows.Forms.TextBox
        Me.txtnum2 = New System.Windows.Forms.TextBox
        Me.txtnum1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtconcepto = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtfecha = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtnumero = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.lblcant = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtivaporc = New System.Windows.Forms.TextBox
        Me.txtdescuentoporc = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtvaloriva = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtiva = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtiva0 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtdescuento = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtsubtotal = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtbanco = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtnumcheque = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtcheque = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtcredito = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtcontado = New System.Windows.Forms.TextBox
        Me.cmbtipopago = New System.Windows.Forms.ComboBox
        Me.cmbplazo = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.txttransporte = New System.Windows.Forms.TextBox
        Me.txttotal = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.g1 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.dthasta = New System.Windows.Forms.DateTimePicker
        Me.Label38 = New System.Windows.Forms.Label
        Me.dtdesde = New System.Windows.Forms.DateTimePicker
        Me.Label37 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.g2 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtnombreproveedor = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtproveedor = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.g3 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label43 = New System.Windows.Forms.Label
        Me.txthasta = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtdesde = New System.Windows.Forms.TextBox
        Me.Button12 = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.g4 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtdescripcionprod = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtcodigo = New System.Windows.Forms.TextBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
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
        'check1
        '
        Me.check1.AutoSize = True
        Me.check1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check1.ForeColor = System.Drawing.Color.Black
        Me.check1.Location = New System.Drawing.Point(461, 57)
        Me.check1.Name = "check1"
        Me.check1.Size = New System.Drawing.Size(82, 17)
        Me.check1.TabIndex = 314
        Me.check1.Text = "Con valores"
        Me.check1.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(549, 105)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(19, 13)
        Me.Label47.TabIndex = 313
        Me.Label47.Text = "F1"
        '
        'lblfechafactura
        '
        Me.lblfechafactura.Enabled = False
        Me.lblfechafactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfechafactura.Location = New System.Drawing.Point(687, 102)
        Me.lblfechafactura.Name = "lblfechafactura"
        Me.lblfechafactura.Size = New System.Drawing.Size(103, 20)
        Me.lblfechafactura.TabIndex = 312
        '
        'lbltotal
        '
        Me.lbltotal.Enabled = False
        Me.lbltotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.Location = New System.Drawing.Point(577, 102)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(103, 20)
        Me.lbltotal.TabIndex = 311
        '
        'txtnumfactura
        '
        Me.txtnumfactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnumfactura.Location = New System.Drawing.Point(380, 102)
        Me.txtnumfactura.Name = "txtnumfactura"
        Me.txtnumfactura.Size = New System.Drawing.Size(169, 20)
        Me.txtnumfactura.TabIndex = 267
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(251, 105)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(103, 13)
        Me.Label49.TabIndex = 310
        Me.Label49.Text = "N. Factura a Afectar"
        '
        'lbleliminado
        '
        Me.lbleliminado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.lbleliminado.AutoSize = True
        Me.lbleliminado.BackColor = System.Drawing.Color.Transparent
        Me.lbleliminado.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbleliminado.ForeColor = System.Drawing.Color.Red
        Me.lbleliminado.Location = New System.Drawing.Point(835, 85)
        Me.lbleliminado.Name = "lbleliminado"
        Me.lbleliminado.Size = New System.Drawing.Size(192, 37)
        Me.lbleliminado.TabIndex = 303
        Me.lbleliminado.Text = "ELIMINADO"
        Me.lbleliminado.Visible = False
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Items.AddRange(New Object() {"FACTURA"})
        Me.cmbtipodoc.Location = New System.Drawing.Point(832, 9)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(144, 21)
        Me.cmbtipodoc.TabIndex = 309
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(765, 18)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(51, 13)
        Me.Label36.TabIndex = 308
        Me.Label36.Text = "Tipo Doc"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(686, 83)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(31, 13)
        Me.Label34.TabIndex = 307
        Me.Label34.Text = "Valor"
        Me.Label34.Visible = False
        '
        'txtvalorretiva
        '
        Me.txtvalorretiva.Enabled = False
        Me.txtvalorretiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvalorretiva.Location = New System.Drawing.Point(724, 78)
        Me.txtvalorretiva.Name = "txtvalorretiva"
        Me.txtvalorretiva.Size = New System.Drawing.Size(38, 20)
        Me.txtvalorretiva.TabIndex = 306
        Me.txtvalorretiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtvalorretiva.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(686, 62)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(31, 13)
        Me.Label33.TabIndex = 305
        Me.Label33.Text = "Valor"
        Me.Label33.Visible = False
        '
        'txtvalorretrenta
        '
        Me.txtvalorretrenta.Enabled = False
        Me.txtvalorretrenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvalorretrenta.Location = New System.Drawing.Point(724, 56)
        Me.txtvalorretrenta.Name = "txtvalorretrenta"
        Me.txtvalorretrenta.Size = New System.Drawing.Size(38, 20)
        Me.txtvalorretrenta.TabIndex = 304
        Me.txtvalorretrenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtvalorretrenta.Visible = False
        '
        'txtnumret
        '
        Me.txtnumret.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnumret.Location = New System.Drawing.Point(910, 37)
        Me.txtnumret.MaxLength = 8
        Me.txtnumret.Name = "txtnumret"
        Me.txtnumret.Size = New System.Drawing.Size(66, 20)
        Me.txtnumret.TabIndex = 301
        Me.txtnumret.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(846, 40)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(49, 13)
        Me.Label32.TabIndex = 302
        Me.Label32.Text = "Num.Ret"
        Me.Label32.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(819, 40)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(19, 13)
        Me.Label29.TabIndex = 300
        Me.Label29.Text = "F1"
        '
        'optionservicio
        '
        Me.optionservicio.AutoSize = True
        Me.optionservicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionservicio.ForeColor = System.Drawing.Color.Black
        Me.optionservicio.Location = New System.Drawing.Point(771, 82)
        Me.optionservicio.Name = "optionservicio"
        Me.optionservicio.Size = New System.Drawing.Size(63, 17)
        Me.optionservicio.TabIndex = 291
        Me.optionservicio.Text = "Servicio"
        Me.optionservicio.UseVisualStyleBackColor = True
        '
        'optionbien
        '
        Me.optionbien.AutoSize = True
        Me.optionbien.Checked = True
        Me.optionbien.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionbien.ForeColor = System.Drawing.Color.Black
        Me.optionbien.Location = New System.Drawing.Point(771, 61)
        Me.optionbien.Name = "optionbien"
        Me.optionbien.Size = New System.Drawing.Size(46, 17)
        Me.optionbien.TabIndex = 290
        Me.optionbien.TabStop = True
        Me.optionbien.Text = "Bien"
        Me.optionbien.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(592, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 299
        Me.Label14.Text = "% IVA"
        Me.Label14.Visible = False
        '
        'txtporciva
        '
        Me.txtporciva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtporciva.Location = New System.Drawing.Point(640, 79)
        Me.txtporciva.Name = "txtporciva"
        Me.txtporciva.Size = New System.Drawing.Size(40, 20)
        Me.txtporciva.TabIndex = 287
        Me.txtporciva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtporciva.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(592, 62)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 298
        Me.Label13.Text = "% Rta"
        Me.Label13.Visible = False
        '
        'txtporcrenta
        '
        Me.txtporcrenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtporcrenta.Location = New System.Drawing.Point(640, 57)
        Me.txtporcrenta.Name = "txtporcrenta"
        Me.txtporcrenta.Size = New System.Drawing.Size(40, 20)
        Me.txtporcrenta.TabIndex = 286
        Me.txtporcrenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtporcrenta.Visible = False
        '
        'txtcodsust
        '
        Me.txtcodsust.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcodsust.Location = New System.Drawing.Point(771, 37)
        Me.txtcodsust.MaxLength = 2
        Me.txtcodsust.Name = "txtcodsust"
        Me.txtcodsust.Size = New System.Drawing.Size(40, 20)
        Me.txtcodsust.TabIndex = 285
        '
        'txtcodret
        '
        Me.txtcodret.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcodret.Location = New System.Drawing.Point(640, 35)
        Me.txtcodret.MaxLength = 3
        Me.txtcodret.Name = "txtcodret"
        Me.txtcodret.Size = New System.Drawing.Size(40, 20)
        Me.txtcodret.TabIndex = 284
        Me.txtcodret.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(686, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 13)
        Me.Label12.TabIndex = 297
        Me.Label12.Text = "Código Sust."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(563, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 296
        Me.Label11.Text = "Código Ret"
        Me.Label11.Visible = False
        '
        'dtfechacaduca
        '
        Me.dtfechacaduca.CustomFormat = "MM/yyyy"
        Me.dtfechacaduca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtfechacaduca.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtfechacaduca.Location = New System.Drawing.Point(660, 9)
        Me.dtfechacaduca.Name = "dtfechacaduca"
        Me.dtfechacaduca.Size = New System.Drawing.Size(97, 20)
        Me.dtfechacaduca.TabIndex = 283
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(563, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 295
        Me.Label10.Text = "Fecha Caduca"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(10, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 13)
        Me.Label9.TabIndex = 294
        Me.Label9.Text = "Autorizac."
        '
        'txtautoriza
        '
        Me.txtautoriza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtautoriza.Location = New System.Drawing.Point(91, 101)
        Me.txtautoriza.MaxLength = 100
        Me.txtautoriza.Name = "txtautoriza"
        Me.txtautoriza.Size = New System.Drawing.Size(137, 20)
        Me.txtautoriza.TabIndex = 281
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(408, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 293
        Me.Label8.Text = "Telf."
        '
        'txttelf
        '
        Me.txttelf.Enabled = False
        Me.txttelf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttelf.Location = New System.Drawing.Point(456, 78)
        Me.txttelf.Name = "txttelf"
        Me.txttelf.Size = New System.Drawing.Size(93, 20)
        Me.txttelf.TabIndex = 280
        '
        'txtdir
        '
        Me.txtdir.Enabled = False
        Me.txtdir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdir.Location = New System.Drawing.Point(91, 78)
        Me.txtdir.Name = "txtdir"
        Me.txtdir.Size = New System.Drawing.Size(313, 20)
        Me.txtdir.TabIndex = 279
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(10, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 13)
        Me.Label7.TabIndex = 292
        Me.Label7.Text = "Dirección"
        '
        'txtnombre
        '
        Me.txtnombre.Enabled = False
        Me.txtnombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnombre.Location = New System.Drawing.Point(255, 55)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(200, 20)
        Me.txtnombre.TabIndex = 277
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(198, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 289
        Me.Label6.Text = "Nombre"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(10, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 288
        Me.Label5.Text = "Ruc"
        '
        'txtruc
        '
        Me.txtruc.Enabled = False
        Me.txtruc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtruc.Location = New System.Drawing.Point(91, 55)
        Me.txtruc.MaxLength = 15
        Me.txtruc.Name = "txtruc"
        Me.txtruc.Size = New System.Drawing.Size(100, 20)
        Me.txtruc.TabIndex = 275
        '
        'txtnum3
        '
        Me.txtnum3.Enabled = False
        Me.txtnum3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnum3.Location = New System.Drawing.Point(443, 9)
        Me.txtnum3.MaxLength = 10
        Me.txtnum3.Name = "txtnum3"
        Me.txtnum3.Size = New System.Drawing.Size(103, 20)
        Me.txtnum3.TabIndex = 273
        '
        'txtnum2
        '
        Me.txtnum2.Enabled = False
        Me.txtnum2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnum2.Location = New System.Drawing.Point(407, 9)
        Me.txtnum2.MaxLength = 3
        Me.txtnum2.Name = "txtnum2"
        Me.txtnum2.Size = New System.Drawing.Size(32, 20)
        Me.txtnum2.TabIndex = 272
        '
        'txtnum1
        '
        Me.txtnum1.Enabled = False
        Me.txtnum1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnum1.Location = New System.Drawing.Point(370, 9)
        Me.txtnum1.MaxLength = 3
        Me.txtnum1.Name = "txtnum1"
        Me.txtnum1.Size = New System.Drawing.Size(31, 20)
        Me.txtnum1.TabIndex = 271
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Enabled = False
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(317, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 282
        Me.Label4.Text = "#Fact"
        '
        'txtconcepto
        '
        Me.txtconcepto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtconcepto.Location = New System.Drawing.Point(91, 33)
        Me.txtconcepto.MaxLength = 50
        Me.txtconcepto.Name = "txtconcepto"
        Me.txtconcepto.Size = New System.Drawing.Size(220, 20)
        Me.txtconcepto.TabIndex = 274
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(10, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 278
        Me.Label3.Text = "N.Doc"
        '
        'dtfecha
        '
        Me.dtfecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtfecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfecha.Location = New System.Drawing.Point(213, 9)
        Me.dtfecha.Name = "dtfecha"
        Me.dtfecha.Size = New System.Drawing.Size(98, 20)
        Me.dtfecha.TabIndex = 270
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(163, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 276
        Me.Label2.Text = "Fecha"
        '
        'txtnumero
        '
        Me.txtnumero.BackColor = System.Drawing.SystemColors.Info
        Me.txtnumero.Enabled = False
        Me.txtnumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnumero.Location = New System.Drawing.Point(91, 9)
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.Size = New System.Drawing.Size(65, 20)
        Me.txtnumero.TabIndex = 268
        Me.txtnumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(10, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 269
        Me.Label1.Text = "Número"
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(777, 358)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(156, 21)
        Me.Button5.TabIndex = 350
        Me.Button5.Text = "Mantenimiento"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'lblcant
        '
        Me.lblcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblcant.AutoSize = True
        Me.lblcant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcant.ForeColor = System.Drawing.Color.Black
        Me.lblcant.Location = New System.Drawing.Point(314, 406)
        Me.lblcant.Name = "lblcant"
        Me.lblcant.Size = New System.Drawing.Size(13, 13)
        Me.lblcant.TabIndex = 349
        Me.lblcant.Text = "0"
        '
        'Label31
        '
        Me.Label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(245, 406)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(55, 13)
        Me.Label31.TabIndex = 348
        Me.Label31.Text = "total Cant."
        '
        'txtivaporc
        '
        Me.txtivaporc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtivaporc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtivaporc.Location = New System.Drawing.Point(99, 463)
        Me.txtivaporc.Name = "txtivaporc"
        Me.txtivaporc.ReadOnly = True
        Me.txtivaporc.Size = New System.Drawing.Size(40, 20)
        Me.txtivaporc.TabIndex = 347
        Me.txtivaporc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtdescuentoporc
        '
        Me.txtdescuentoporc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtdescuentoporc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescuentoporc.Location = New System.Drawing.Point(99, 398)
        Me.txtdescuentoporc.Name = "txtdescuentoporc"
        Me.txtdescuentoporc.ReadOnly = True
        Me.txtdescuentoporc.Size = New System.Drawing.Size(40, 20)
        Me.txtdescuentoporc.TabIndex = 346
        Me.txtdescuentoporc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(575, 409)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(19, 13)
        Me.Label30.TabIndex = 345
        Me.Label30.Text = "F1"
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(776, 334)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(78, 21)
        Me.Button4.TabIndex = 344
        Me.Button4.Text = "Nuevo"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(10, 511)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 13)
        Me.Label27.TabIndex = 343
        Me.Label27.Text = "Total"
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(10, 466)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(51, 13)
        Me.Label26.TabIndex = 341
        Me.Label26.Text = "Valor IVA"
        '
        'txtvaloriva
        '
        Me.txtvaloriva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtvaloriva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvaloriva.Location = New System.Drawing.Point(147, 464)
        Me.txtvaloriva.Name = "txtvaloriva"
        Me.txtvaloriva.ReadOnly = True
        Me.txtvaloriva.Size = New System.Drawing.Size(90, 20)
        Me.txtvaloriva.TabIndex = 340
        Me.txtvaloriva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(10, 444)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(33, 13)
        Me.Label25.TabIndex = 339
        Me.Label25.Text = "Iva %"
        '
        'txtiva
        '
        Me.txtiva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva.Location = New System.Drawing.Point(147, 442)
        Me.txtiva.Name = "txtiva"
        Me.txtiva.ReadOnly = True
        Me.txtiva.Size = New System.Drawing.Size(90, 20)
        Me.txtiva.TabIndex = 338
        Me.txtiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(10, 423)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(39, 13)
        Me.Label24.TabIndex = 337
        Me.Label24.Text = "Iva 0%"
        '
        'txtiva0
        '
        Me.txtiva0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtiva0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva0.Location = New System.Drawing.Point(147, 420)
        Me.txtiva0.Name = "txtiva0"
        Me.txtiva0.ReadOnly = True
        Me.txtiva0.Size = New System.Drawing.Size(90, 20)
        Me.txtiva0.TabIndex = 336
        Me.txtiva0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(10, 400)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 335
        Me.Label23.Text = "Descuento"
        '
        'txtdescuento
        '
        Me.txtdescuento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtdescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescuento.Location = New System.Drawing.Point(147, 398)
        Me.txtdescuento.Name = "txtdescuento"
        Me.txtdescuento.ReadOnly = True
        Me.txtdescuento.Size = New System.Drawing.Size(90, 20)
        Me.txtdescuento.TabIndex = 334
        Me.txtdescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(10, 379)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 13)
        Me.Label22.TabIndex = 333
        Me.Label22.Text = "Subtotal"
        '
        'txtsubtotal
        '
        Me.txtsubtotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtsubtotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsubtotal.Location = New System.Drawing.Point(147, 376)
        Me.txtsubtotal.Name = "txtsubtotal"
        Me.txtsubtotal.ReadOnly = True
        Me.txtsubtotal.Size = New System.Drawing.Size(90, 20)
        Me.txtsubtotal.TabIndex = 332
        Me.txtsubtotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(448, 409)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 13)
        Me.Label21.TabIndex = 331
        Me.Label21.Text = "Banco"
        '
        'txtbanco
        '
        Me.txtbanco.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtbanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbanco.Location = New System.Drawing.Point(500, 406)
        Me.txtbanco.Name = "txtbanco"
        Me.txtbanco.ReadOnly = True
        Me.txtbanco.Size = New System.Drawing.Size(68, 20)
        Me.txtbanco.TabIndex = 323
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(417, 386)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 13)
        Me.Label20.TabIndex = 330
        Me.Label20.Text = "Num Cheque"
        '
        'txtnumcheque
        '
        Me.txtnumcheque.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtnumcheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnumcheque.Location = New System.Drawing.Point(500, 383)
        Me.txtnumcheque.Name = "txtnumcheque"
        Me.txtnumcheque.ReadOnly = True
        Me.txtnumcheque.Size = New System.Drawing.Size(68, 20)
        Me.txtnumcheque.TabIndex = 322
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(442, 363)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 13)
        Me.Label19.TabIndex = 329
        Me.Label19.Text = "Cheque"
        '
        'txtcheque
        '
        Me.txtcheque.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtcheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcheque.Location = New System.Drawing.Point(500, 361)
        Me.txtcheque.Name = "txtcheque"
        Me.txtcheque.ReadOnly = True
        Me.txtcheque.Size = New System.Drawing.Size(68, 20)
        Me.txtcheque.TabIndex = 320
        Me.txtcheque.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(446, 340)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 13)
        Me.Label18.TabIndex = 328
        Me.Label18.Text = "Crédito"
        '
        'txtcredito
        '
        Me.txtcredito.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtcredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcredito.Location = New System.Drawing.Point(500, 335)
        Me.txtcredito.Name = "txtcredito"
        Me.txtcredito.ReadOnly = True
        Me.txtcredito.Size = New System.Drawing.Size(68, 20)
        Me.txtcredito.TabIndex = 319
        Me.txtcredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(306, 338)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 13)
        Me.Label17.TabIndex = 327
        Me.Label17.Text = "Contado"
        '
        'txtcontado
        '
        Me.txtcontado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtcontado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcontado.Location = New System.Drawing.Point(372, 336)
        Me.txtcontado.Name = "txtcontado"
        Me.txtcontado.ReadOnly = True
        Me.txtcontado.Size = New System.Drawing.Size(51, 20)
        Me.txtcontado.TabIndex = 318
        Me.txtcontado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbtipopago
        '
        Me.cmbtipopago.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbtipopago.Enabled = False
        Me.cmbtipopago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipopago.FormattingEnabled = True
        Me.cmbtipopago.Items.AddRange(New Object() {"CONTADO", "CREDITO", "COMBINADO"})
        Me.cmbtipopago.Location = New System.Drawing.Point(201, 335)
        Me.cmbtipopago.Name = "cmbtipopago"
        Me.cmbtipopago.Size = New System.Drawing.Size(96, 21)
        Me.cmbtipopago.TabIndex = 317
        '
        'cmbplazo
        '
        Me.cmbplazo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbplazo.Enabled = False
        Me.cmbplazo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbplazo.FormattingEnabled = True
        Me.cmbplazo.Items.AddRange(New Object() {"15", "30", "45", "60"})
        Me.cmbplazo.Location = New System.Drawing.Point(60, 335)
        Me.cmbplazo.Name = "cmbplazo"
        Me.cmbplazo.Size = New System.Drawing.Size(55, 21)
        Me.cmbplazo.TabIndex = 316
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(131, 339)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 13)
        Me.Label16.TabIndex = 326
        Me.Label16.Text = "Tipo Pago"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(10, 338)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 13)
        Me.Label15.TabIndex = 325
        Me.Label15.Text = "Plazo"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Enabled = False
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(937, 334)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(78, 21)
        Me.Button3.TabIndex = 321
        Me.Button3.Text = "Eliminar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.SystemColors.Info
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(937, 358)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(78, 21)
        Me.Button2.TabIndex = 315
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(855, 334)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 21)
        Me.Button1.TabIndex = 324
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txttransporte
        '
        Me.txttransporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txttransporte.Enabled = False
        Me.txttransporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttransporte.Location = New System.Drawing.Point(147, 486)
        Me.txttransporte.Name = "txttransporte"
        Me.txttransporte.ReadOnly = True
        Me.txttransporte.Size = New System.Drawing.Size(90, 20)
        Me.txttransporte.TabIndex = 352
        Me.txttransporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttotal
        '
        Me.txttotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txttotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotal.Location = New System.Drawing.Point(147, 508)
        Me.txttotal.Name = "txttotal"
        Me.txttotal.ReadOnly = True
        Me.txttotal.Size = New System.Drawing.Size(90, 20)
        Me.txttotal.TabIndex = 342
        Me.txttotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(10, 490)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(58, 13)
        Me.Label35.TabIndex = 353
        Me.Label35.Text = "Transporte"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(624, 386)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(391, 41)
        Me.TextBox1.TabIndex = 351
        Me.TextBox1.Text = "Registro y eliminación de notas de debito en compras" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Para registrar una nota de debito" & _
            " seleccione la factura con F1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Location = New System.Drawing.Point(12, 131)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(588, 340)
        Me.TabControl.TabIndex = 355
        Me.TabControl.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.g1)
        Me.TabPage1.Controls.Add(Me.Button22)
        Me.TabPage1.Controls.Add(Me.Button14)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.dthasta)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.dtdesde)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(580, 314)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Fecha"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'g1
        '
        Me.g1.Location = New System.Drawing.Point(19, 35)
        Me.g1.Name = "g1"
        Me.g1.OcxState = CType(resources.GetObject("g1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g1.Size = New System.Drawing.Size(559, 238)
        Me.g1.TabIndex = 93
        '
        'Button22
        '
        Me.Button22.ForeColor = System.Drawing.Color.Black
        Me.Button22.Location = New System.Drawing.Point(267, 284)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(108, 23)
        Me.Button22.TabIndex = 92
        Me.Button22.Text = "Visualizar Diario"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Transparent
        Me.Button14.ForeColor = System.Drawing.Color.Black
        Me.Button14.Location = New System.Drawing.Point(381, 284)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(96, 23)
        Me.Button14.TabIndex = 91
        Me.Button14.Text = "Reimpresión"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(482, 284)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(96, 23)
        Me.Button6.TabIndex = 90
        Me.Button6.Text = "Ocultar"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(338, 8)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(78, 21)
        Me.Button10.TabIndex = 82
        Me.Button10.Text = "Presentar"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'dthasta
        '
        Me.dthasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dthasta.Location = New System.Drawing.Point(224, 9)
        Me.dthasta.Name = "dthasta"
        Me.dthasta.Size = New System.Drawing.Size(97, 20)
        Me.dthasta.TabIndex = 81
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(173, 12)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(35, 13)
        Me.Label38.TabIndex = 80
        Me.Label38.Text = "Hasta"
        '
        'dtdesde
        '
        Me.dtdesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtdesde.Location = New System.Drawing.Point(67, 8)
        Me.dtdesde.Name = "dtdesde"
        Me.dtdesde.Size = New System.Drawing.Size(97, 20)
        Me.dtdesde.TabIndex = 79
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(16, 12)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(38, 13)
        Me.Label37.TabIndex = 78
        Me.Label37.Text = "Desde"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.g2)
        Me.TabPage2.Controls.Add(Me.Button15)
        Me.TabPage2.Controls.Add(Me.Button17)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Button11)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.txtnombreproveedor)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.txtproveedor)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(580, 314)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Proveedor"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'g2
        '
        Me.g2.Location = New System.Drawing.Point(12, 35)
        Me.g2.Name = "g2"
        Me.g2.OcxState = CType(resources.GetObject("g2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g2.Size = New System.Drawing.Size(567, 238)
        Me.g2.TabIndex = 94
        '
        'Button15
        '
        Me.Button15.ForeColor = System.Drawing.Color.Black
        Me.Button15.Location = New System.Drawing.Point(263, 282)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(108, 23)
        Me.Button15.TabIndex = 93
        Me.Button15.Text = "Visualizar Diario"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.ForeColor = System.Drawing.Color.Black
        Me.Button17.Location = New System.Drawing.Point(377, 282)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(96, 23)
        Me.Button17.TabIndex = 92
        Me.Button17.Text = "Reimpresión"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(477, 282)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(96, 23)
        Me.Button7.TabIndex = 91
        Me.Button7.Text = "Ocultar"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Location = New System.Drawing.Point(491, 9)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(78, 21)
        Me.Button11.TabIndex = 86
        Me.Button11.Text = "Presentar"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(204, 12)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(19, 13)
        Me.Label39.TabIndex = 85
        Me.Label39.Text = "F1"
        '
        'txtnombreproveedor
        '
        Me.txtnombreproveedor.Location = New System.Drawing.Point(301, 9)
        Me.txtnombreproveedor.Name = "txtnombreproveedor"
        Me.txtnombreproveedor.Size = New System.Drawing.Size(184, 20)
        Me.txtnombreproveedor.TabIndex = 82
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(229, 13)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(44, 13)
        Me.Label40.TabIndex = 84
        Me.Label40.Text = "Nombre"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(20, 12)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(27, 13)
        Me.Label41.TabIndex = 83
        Me.Label41.Text = "Ruc"
        '
        'txtproveedor
        '
        Me.txtproveedor.Location = New System.Drawing.Point(57, 9)
        Me.txtproveedor.MaxLength = 15
        Me.txtproveedor.Name = "txtproveedor"
        Me.txtproveedor.Size = New System.Drawing.Size(143, 20)
        Me.txtproveedor.TabIndex = 81
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.g3)
        Me.TabPage3.Controls.Add(Me.Button16)
        Me.TabPage3.Controls.Add(Me.Button19)
        Me.TabPage3.Controls.Add(Me.Button8)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.txthasta)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.txtdesde)
        Me.TabPage3.Controls.Add(Me.Button12)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(580, 314)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Número"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'g3
        '
        Me.g3.Location = New System.Drawing.Point(9, 37)
        Me.g3.Name = "g3"
        Me.g3.OcxState = CType(resources.GetObject("g3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g3.Size = New System.Drawing.Size(569, 240)
        Me.g3.TabIndex = 94
        '
        'Button16
        '
        Me.Button16.ForeColor = System.Drawing.Color.Black
        Me.Button16.Location = New System.Drawing.Point(260, 283)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(108, 23)
        Me.Button16.TabIndex = 93
        Me.Button16.Text = "Visualizar Diario"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.ForeColor = System.Drawing.Color.Black
        Me.Button19.Location = New System.Drawing.Point(374, 283)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(96, 23)
        Me.Button19.TabIndex = 92
        Me.Button19.Text = "Reimpresion"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(476, 283)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(96, 23)
        Me.Button8.TabIndex = 91
        Me.Button8.Text = "Ocultar"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(148, 13)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(35, 13)
        Me.Label43.TabIndex = 86
        Me.Label43.Text = "Hasta"
        '
        'txthasta
        '
        Me.txthasta.Location = New System.Drawing.Point(194, 10)
        Me.txthasta.MaxLength = 15
        Me.txthasta.Name = "txthasta"
        Me.txthasta.Size = New System.Drawing.Size(69, 20)
        Me.txthasta.TabIndex = 85
        Me.txthasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(16, 12)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(38, 13)
        Me.Label42.TabIndex = 84
        Me.Label42.Text = "Desde"
        '
        'txtdesde
        '
        Me.txtdesde.Location = New System.Drawing.Point(65, 9)
        Me.txtdesde.MaxLength = 15
        Me.txtdesde.Name = "txtdesde"
        Me.txtdesde.Size = New System.Drawing.Size(61, 20)
        Me.txtdesde.TabIndex = 83
        Me.txtdesde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button12
        '
        Me.Button12.ForeColor = System.Drawing.Color.Black
        Me.Button12.Location = New System.Drawing.Point(269, 9)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(105, 21)
        Me.Button12.TabIndex = 82
        Me.Button12.Text = "Presentar"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.g4)
        Me.TabPage4.Controls.Add(Me.Button18)
        Me.TabPage4.Controls.Add(Me.Button21)
        Me.TabPage4.Controls.Add(Me.Button9)
        Me.TabPage4.Controls.Add(Me.Label44)
        Me.TabPage4.Controls.Add(Me.txtdescripcionprod)
        Me.TabPage4.Controls.Add(Me.Label45)
        Me.TabPage4.Controls.Add(Me.Label46)
        Me.TabPage4.Controls.Add(Me.txtcodigo)
        Me.TabPage4.Controls.Add(Me.Button13)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(580, 314)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Producto"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'g4
        '
        Me.g4.Location = New System.Drawing.Point(17, 47)
        Me.g4.Name = "g4"
        Me.g4.OcxState = CType(resources.GetObject("g4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g4.Size = New System.Drawing.Size(561, 226)
        Me.g4.TabIndex = 94
        '
        'Button18
        '
        Me.Button18.ForeColor = System.Drawing.Color.Black
        Me.Button18.Location = New System.Drawing.Point(263, 284)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(108, 23)
        Me.Button18.TabIndex = 93
        Me.Button18.Text = "Visualizar Diario"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.ForeColor = System.Drawing.Color.Black
        Me.Button21.Location = New System.Drawing.Point(377, 284)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(96, 23)
        Me.Button21.TabIndex = 92
        Me.Button21.Text = "Reimpresión"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(478, 284)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(96, 23)
        Me.Button9.TabIndex = 91
        Me.Button9.Text = "Ocultar"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(182, 21)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(19, 13)
        Me.Label44.TabIndex = 89
        Me.Label44.Text = "F1"
        '
        'txtdescripcionprod
        '
        Me.txtdescripcionprod.Location = New System.Drawing.Point(287, 18)
        Me.txtdescripcionprod.Name = "txtdescripcionprod"
        Me.txtdescripcionprod.Size = New System.Drawing.Size(201, 20)
        Me.txtdescripcionprod.TabIndex = 86
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(205, 21)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(63, 13)
        Me.Label45.TabIndex = 88
        Me.Label45.Text = "Descripción"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(14, 19)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(40, 13)
        Me.Label46.TabIndex = 87
        Me.Label46.Text = "Código"
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(71, 18)
        Me.txtcodigo.MaxLength = 15
        Me.txtcodigo.Name = "txtcodigo"
        Me.txtcodigo.Size = New System.Drawing.Size(100, 20)
        Me.txtcodigo.TabIndex = 85
        '
        'Button13
        '
        Me.Button13.ForeColor = System.Drawing.Color.Black
        Me.Button13.Location = New System.Drawing.Point(494, 17)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(78, 21)
        Me.Button13.TabIndex = 84
        Me.Button13.Text = "Presentar"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolTip.ForeColor = System.Drawing.Color.Gray
        Me.ToolTip.InitialDelay = 100
        Me.ToolTip.ReshowDelay = 100
        Me.ToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip.ToolTipTitle = "Informacion"
        '
        'g
        '
        Me.g.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.g.Location = New System.Drawing.Point(13, 128)
        Me.g.Name = "g"
        Me.g.OcxState = CType(resources.GetObject("g.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g.Size = New System.Drawing.Size(1002, 197)
        Me.g.TabIndex = 354
        '
        'FrmCompraND
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1027, 530)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.g)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.lblcant)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtivaporc)
        Me.Controls.Add(Me.txtdescuentoporc)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label27)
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
        Me.Controls.Add(Me.txttransporte)
        Me.Controls.Add(Me.txttotal)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.check1)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.lblfechafactura)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.txtnumfactura)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.lbleliminado)
        Me.Controls.Add(Me.cmbtipodoc)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.txtvalorretiva)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.txtvalorretrenta)
        Me.Controls.Add(Me.txtnumret)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.optionservicio)
        Me.Controls.Add(Me.optionbien)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtporciva)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtporcrenta)
        Me.Controls.Add(Me.txtcodsust)
        Me.Controls.Add(Me.txtcodret)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.dtfechacaduca)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtautoriza)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txttelf)
        Me.Controls.Add(Me.txtdir)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtruc)
        Me.Controls.Add(Me.txtnum3)
        Me.Controls.Add(Me.txtnum2)
        Me.Controls.Add(Me.txtnum1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtconcepto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtfecha)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtnumero)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmCompraND"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Nota de Debito de Compra..."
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
