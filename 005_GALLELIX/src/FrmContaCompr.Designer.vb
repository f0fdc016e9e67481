Partial Class FrmContaCompr
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmContaCompr))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbtipocomp = New System.Windows.Forms.ComboBox
        Me.dtfecha = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtruc = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtnombre = New System.Windows.Forms.TextBox
        Me.txtdireccion = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtconcepto = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtfacturas = New System.Windows.Forms.TextBox
        Me.txttotaldebe = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txttotalhaber = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtcheque = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtnumcheque = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtbanco = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblnumero = New System.Windows.Forms.Label
        Me.txtvalorfactura = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtcontado = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtvalor = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.optcli = New System.Windows.Forms.RadioButton
        Me.optprov = New System.Windows.Forms.RadioButton
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cmbmes = New System.Windows.Forms.ComboBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Button22 = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Button14 = New System.Windows.Forms.Button
        Me.AxMSFlexGrid2 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Button10 = New System.Windows.Forms.Button
        Me.dthasta = New System.Windows.Forms.DateTimePicker
        Me.Label38 = New System.Windows.Forms.Label
        Me.dtdesde = New System.Windows.Forms.DateTimePicker
        Me.Label37 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.grilla2 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.GrillaCliProv = New AxMSFlexGridLib.AxMSFlexGrid
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label43 = New System.Windows.Forms.Label
        Me.txthasta = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtdesde = New System.Windows.Forms.TextBox
        Me.Button12 = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtdescripcionCUENTA = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtcodigo = New System.Windows.Forms.TextBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtnombreproveedor = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtproveedor = New System.Windows.Forms.TextBox
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.lbleliminado = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Button21 = New System.Windows.Forms.Button
        Me.optdebito = New System.Windows.Forms.RadioButton
        Me.optcredito = New System.Windows.Forms.RadioButton
        Me.txtvalor1 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtDocumentoNumero1 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmbconcepto1 = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtreferencia1 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txthora1 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txttipocuenta1 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtnumerocuenta1 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Button17 = New System.Windows.Forms.Button
        Me.txtbanco1 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button16 = New System.Windows.Forms.Button
        Me.lblregistrado = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.dtfechacheque = New System.Windows.Forms.DateTimePicker
        Me.txtnombrebanco = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtdoc = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtedit = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtdif = New System.Windows.Forms.TextBox
        Me.chkdebitocreditobanc = New System.Windows.Forms.CheckBox
        Me.file_comprobante = New System.Windows.Forms.OpenFileDialog
        Me.btn_ver_comprobante = New System.Windows.Forms.Button
        Me.btn_configurar_red = New System.Windows.Forms.Button
        Me.picfoto = New System.Windows.Forms.PictureBox
        Me.picCaptura = New System.Windows.Forms.PictureBox
        Me.g = New AxMSFlexGridLib.AxMSFlexGrid
        Me.lbl_archivo_relacionado = New System.Windows.Forms.Label
        Me.picfotoresp = New System.Windows.Forms.PictureBox
        Me.dir_comprobantes = New System.Windows.Forms.FolderBrowserDialog
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grilla2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrillaCliProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCaptura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.g, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picfotoresp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tipo"
        '
        'cmbtipocomp
        '
        Me.cmbtipocomp.BackColor = System.Drawing.Color.White
        Me.cmbtipocomp.FormattingEnabled = True
        Me.cmbtipocomp.Items.AddRange(New Object() {"COMPROBANTE DE INGRESO", "COMPROBANTE DE EGRESO", "COMPROBANTE DE EGRESO DE CAJA", "COMPROBANTE DE DIARIO"})
        Me.cmbtipocomp.Location = New System.Drawing.Point(73, 12)
        Me.cmbtipocomp.Name = "cmbtipocomp"
        Me.cmbtipocomp.Size = New System.Drawing.Size(198, 21)
        Me.cmbtipocomp.TabIndex = 0
        '
        'dtfecha
        '
        Me.dtfecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfecha.Location = New System.Drawing.Point(73, 34)
        Me.dtfecha.Name = "dtfecha"
        Me.dtfecha.Size = New System.Drawing.Size(113, 20)
        Me.dtfecha.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Fecha"
        '
        'txtruc
        '
        Me.txtruc.Location = New System.Drawing.Point(73, 55)
        Me.txtruc.Name = "txtruc"
        Me.txtruc.Size = New System.Drawing.Size(113, 20)
        Me.txtruc.TabIndex = 3
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(748, 590)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(135, 21)
        Me.Button5.TabIndex = 85
        Me.Button5.Text = "Mantenimiento"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(748, 566)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(67, 21)
        Me.Button4.TabIndex = 84
        Me.Button4.Text = "Nuevo"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Enabled = False
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(886, 566)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(67, 21)
        Me.Button3.TabIndex = 82
        Me.Button3.Text = "Eliminar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.SystemColors.Info
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(886, 590)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(67, 21)
        Me.Button2.TabIndex = 81
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(816, 566)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 21)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "CI/RUC"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(214, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 87
        Me.Label4.Text = "Nombre"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(282, 55)
        Me.txtnombre.MaxLength = 80
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(236, 20)
        Me.txtnombre.TabIndex = 4
        '
        'txtdireccion
        '
        Me.txtdireccion.Location = New System.Drawing.Point(73, 76)
        Me.txtdireccion.Name = "txtdireccion"
        Me.txtdireccion.Size = New System.Drawing.Size(445, 20)
        Me.txtdireccion.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 89
        Me.Label5.Text = "Dirección"
        '
        'txtconcepto
        '
        Me.txtconcepto.Location = New System.Drawing.Point(73, 97)
        Me.txtconcepto.MaxLength = 60
        Me.txtconcepto.Name = "txtconcepto"
        Me.txtconcepto.Size = New System.Drawing.Size(445, 20)
        Me.txtconcepto.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "Concepto"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 125)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 93
        Me.Label7.Text = "Facturas"
        '
        'txtfacturas
        '
        Me.txtfacturas.Location = New System.Drawing.Point(73, 118)
        Me.txtfacturas.Name = "txtfacturas"
        Me.txtfacturas.Size = New System.Drawing.Size(113, 20)
        Me.txtfacturas.TabIndex = 7
        '
        'txttotaldebe
        '
        Me.txttotaldebe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txttotaldebe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotaldebe.Location = New System.Drawing.Point(722, 509)
        Me.txttotaldebe.Name = "txttotaldebe"
        Me.txttotaldebe.ReadOnly = True
        Me.txttotaldebe.Size = New System.Drawing.Size(90, 22)
        Me.txttotaldebe.TabIndex = 96
        Me.txttotaldebe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(680, 512)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 95
        Me.Label8.Text = "Debe"
        '
        'txttotalhaber
        '
        Me.txttotalhaber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txttotalhaber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotalhaber.Location = New System.Drawing.Point(861, 509)
        Me.txttotalhaber.Name = "txttotalhaber"
        Me.txttotalhaber.ReadOnly = True
        Me.txttotalhaber.Size = New System.Drawing.Size(90, 22)
        Me.txttotalhaber.TabIndex = 98
        Me.txttotalhaber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(814, 512)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "Haber"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(513, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 99
        Me.Label10.Text = "Tipo Doc"
        Me.Label10.Visible = False
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.BackColor = System.Drawing.Color.White
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Items.AddRange(New Object() {"FACTURA", "NVENTA", "NENTREGA", "LCOMPRA"})
        Me.cmbtipodoc.Location = New System.Drawing.Point(571, 12)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(113, 21)
        Me.cmbtipodoc.TabIndex = 1
        Me.cmbtipodoc.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(188, 121)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 13)
        Me.Label11.TabIndex = 101
        Me.Label11.Text = "F1"
        '
        'txtcheque
        '
        Me.txtcheque.Location = New System.Drawing.Point(301, 139)
        Me.txtcheque.Name = "txtcheque"
        Me.txtcheque.Size = New System.Drawing.Size(52, 20)
        Me.txtcheque.TabIndex = 9
        Me.txtcheque.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(214, 145)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 13)
        Me.Label12.TabIndex = 102
        Me.Label12.Text = "Valor Cheque"
        '
        'txtnumcheque
        '
        Me.txtnumcheque.Location = New System.Drawing.Point(517, 118)
        Me.txtnumcheque.Name = "txtnumcheque"
        Me.txtnumcheque.Size = New System.Drawing.Size(105, 20)
        Me.txtnumcheque.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(419, 123)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(63, 13)
        Me.Label13.TabIndex = 104
        Me.Label13.Text = "N.Cheque"
        '
        'txtbanco
        '
        Me.txtbanco.BackColor = System.Drawing.Color.White
        Me.txtbanco.Location = New System.Drawing.Point(517, 139)
        Me.txtbanco.Name = "txtbanco"
        Me.txtbanco.ReadOnly = True
        Me.txtbanco.Size = New System.Drawing.Size(105, 20)
        Me.txtbanco.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(439, 142)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 106
        Me.Label14.Text = "Banco"
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Checked = True
        Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check1.Location = New System.Drawing.Point(660, 121)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(112, 17)
        Me.Check1.TabIndex = 109
        Me.Check1.Text = "Cancelar Facturas"
        Me.Check1.UseVisualStyleBackColor = True
        Me.Check1.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(279, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 13)
        Me.Label15.TabIndex = 110
        Me.Label15.Text = "Numero"
        '
        'lblnumero
        '
        Me.lblnumero.AutoSize = True
        Me.lblnumero.ForeColor = System.Drawing.Color.Black
        Me.lblnumero.Location = New System.Drawing.Point(329, 15)
        Me.lblnumero.Name = "lblnumero"
        Me.lblnumero.Size = New System.Drawing.Size(46, 13)
        Me.lblnumero.TabIndex = 111
        Me.lblnumero.Text = "............."
        '
        'txtvalorfactura
        '
        Me.txtvalorfactura.BackColor = System.Drawing.Color.White
        Me.txtvalorfactura.Location = New System.Drawing.Point(301, 118)
        Me.txtvalorfactura.Name = "txtvalorfactura"
        Me.txtvalorfactura.ReadOnly = True
        Me.txtvalorfactura.Size = New System.Drawing.Size(52, 20)
        Me.txtvalorfactura.TabIndex = 113
        Me.txtvalorfactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(214, 123)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(83, 13)
        Me.Label16.TabIndex = 112
        Me.Label16.Text = "Valor Factura"
        '
        'txtcontado
        '
        Me.txtcontado.Location = New System.Drawing.Point(110, 139)
        Me.txtcontado.Name = "txtcontado"
        Me.txtcontado.Size = New System.Drawing.Size(76, 20)
        Me.txtcontado.TabIndex = 8
        Me.txtcontado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(8, 144)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 13)
        Me.Label17.TabIndex = 114
        Me.Label17.Text = "Valor Efectivo"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(627, 144)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(21, 13)
        Me.Label18.TabIndex = 116
        Me.Label18.Text = "F1"
        '
        'txtvalor
        '
        Me.txtvalor.Location = New System.Drawing.Point(110, 160)
        Me.txtvalor.Name = "txtvalor"
        Me.txtvalor.Size = New System.Drawing.Size(76, 20)
        Me.txtvalor.TabIndex = 118
        Me.txtvalor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(8, 166)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 13)
        Me.Label19.TabIndex = 117
        Me.Label19.Text = "Valor"
        '
        'optcli
        '
        Me.optcli.AutoSize = True
        Me.optcli.Checked = True
        Me.optcli.ForeColor = System.Drawing.Color.Black
        Me.optcli.Location = New System.Drawing.Point(538, 67)
        Me.optcli.Name = "optcli"
        Me.optcli.Size = New System.Drawing.Size(62, 17)
        Me.optcli.TabIndex = 119
        Me.optcli.TabStop = True
        Me.optcli.Text = "Clientes"
        Me.optcli.UseVisualStyleBackColor = True
        Me.optcli.Visible = False
        '
        'optprov
        '
        Me.optprov.AutoSize = True
        Me.optprov.ForeColor = System.Drawing.Color.Black
        Me.optprov.Location = New System.Drawing.Point(538, 90)
        Me.optprov.Name = "optprov"
        Me.optprov.Size = New System.Drawing.Size(85, 17)
        Me.optprov.TabIndex = 120
        Me.optprov.Text = "Proveedores"
        Me.optprov.UseVisualStyleBackColor = True
        Me.optprov.Visible = False
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage5)
        Me.TabControl.Location = New System.Drawing.Point(7, 188)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(605, 253)
        Me.TabControl.TabIndex = 122
        Me.TabControl.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmbmes)
        Me.TabPage1.Controls.Add(Me.Label72)
        Me.TabPage1.Controls.Add(Me.Button22)
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Controls.Add(Me.Button14)
        Me.TabPage1.Controls.Add(Me.AxMSFlexGrid2)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.dthasta)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.dtdesde)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.grilla2)
        Me.TabPage1.Controls.Add(Me.GrillaCliProv)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(597, 227)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Entre Fechas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmbmes
        '
        Me.cmbmes.FormattingEnabled = True
        Me.cmbmes.Location = New System.Drawing.Point(331, 8)
        Me.cmbmes.Name = "cmbmes"
        Me.cmbmes.Size = New System.Drawing.Size(122, 21)
        Me.cmbmes.TabIndex = 250
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Black
        Me.Label72.Location = New System.Drawing.Point(300, 13)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(30, 13)
        Me.Label72.TabIndex = 249
        Me.Label72.Text = "Mes"
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.White
        Me.Button22.ForeColor = System.Drawing.Color.Black
        Me.Button22.Location = New System.Drawing.Point(6, 189)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(125, 23)
        Me.Button22.TabIndex = 129
        Me.Button22.Text = "Ver Detalle Abonos"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 35)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(585, 148)
        Me.DataGridView1.TabIndex = 126
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.White
        Me.Button14.ForeColor = System.Drawing.Color.Black
        Me.Button14.Location = New System.Drawing.Point(431, 189)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(82, 23)
        Me.Button14.TabIndex = 125
        Me.Button14.Text = "Reimpresión"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'AxMSFlexGrid2
        '
        Me.AxMSFlexGrid2.Location = New System.Drawing.Point(137, 49)
        Me.AxMSFlexGrid2.Name = "AxMSFlexGrid2"
        Me.AxMSFlexGrid2.OcxState = CType(resources.GetObject("AxMSFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid2.Size = New System.Drawing.Size(101, 49)
        Me.AxMSFlexGrid2.TabIndex = 124
        '
        'Button10
        '
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(524, 8)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(67, 21)
        Me.Button10.TabIndex = 73
        Me.Button10.Text = "Presentar"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'dthasta
        '
        Me.dthasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dthasta.Location = New System.Drawing.Point(198, 9)
        Me.dthasta.Name = "dthasta"
        Me.dthasta.Size = New System.Drawing.Size(84, 20)
        Me.dthasta.TabIndex = 72
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(152, 13)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(40, 13)
        Me.Label38.TabIndex = 71
        Me.Label38.Text = "Hasta"
        '
        'dtdesde
        '
        Me.dtdesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtdesde.Location = New System.Drawing.Point(52, 9)
        Me.dtdesde.Name = "dtdesde"
        Me.dtdesde.Size = New System.Drawing.Size(84, 20)
        Me.dtdesde.TabIndex = 70
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(3, 13)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(43, 13)
        Me.Label37.TabIndex = 69
        Me.Label37.Text = "Desde"
        '
        'Button6
        '
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(519, 189)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(74, 23)
        Me.Button6.TabIndex = 0
        Me.Button6.Text = "Ocultar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'grilla2
        '
        Me.grilla2.Location = New System.Drawing.Point(248, 49)
        Me.grilla2.Name = "grilla2"
        Me.grilla2.OcxState = CType(resources.GetObject("grilla2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grilla2.Size = New System.Drawing.Size(125, 49)
        Me.grilla2.TabIndex = 0
        '
        'GrillaCliProv
        '
        Me.GrillaCliProv.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GrillaCliProv.Location = New System.Drawing.Point(17, 49)
        Me.GrillaCliProv.Name = "GrillaCliProv"
        Me.GrillaCliProv.OcxState = CType(resources.GetObject("GrillaCliProv.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GrillaCliProv.Size = New System.Drawing.Size(201, 134)
        Me.GrillaCliProv.TabIndex = 124
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridView2)
        Me.TabPage2.Controls.Add(Me.Button11)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.txthasta)
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.txtdesde)
        Me.TabPage2.Controls.Add(Me.Button12)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(597, 227)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Por Número"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(6, 34)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(586, 148)
        Me.DataGridView2.TabIndex = 127
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.White
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Location = New System.Drawing.Point(431, 189)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(82, 23)
        Me.Button11.TabIndex = 126
        Me.Button11.Text = "Reimpresión"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(519, 188)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(74, 23)
        Me.Button7.TabIndex = 79
        Me.Button7.Text = "Ocultar"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(123, 10)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(40, 13)
        Me.Label43.TabIndex = 78
        Me.Label43.Text = "Hasta"
        '
        'txthasta
        '
        Me.txthasta.Location = New System.Drawing.Point(169, 7)
        Me.txthasta.MaxLength = 15
        Me.txthasta.Name = "txthasta"
        Me.txthasta.Size = New System.Drawing.Size(54, 20)
        Me.txthasta.TabIndex = 77
        Me.txthasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(3, 9)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(43, 13)
        Me.Label42.TabIndex = 76
        Me.Label42.Text = "Desde"
        '
        'txtdesde
        '
        Me.txtdesde.Location = New System.Drawing.Point(49, 7)
        Me.txtdesde.MaxLength = 15
        Me.txtdesde.Name = "txtdesde"
        Me.txtdesde.Size = New System.Drawing.Size(53, 20)
        Me.txtdesde.TabIndex = 75
        Me.txtdesde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button12
        '
        Me.Button12.ForeColor = System.Drawing.Color.Black
        Me.Button12.Location = New System.Drawing.Point(236, 6)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(108, 23)
        Me.Button12.TabIndex = 74
        Me.Button12.Text = "Presentar"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DataGridView3)
        Me.TabPage3.Controls.Add(Me.Button15)
        Me.TabPage3.Controls.Add(Me.Button8)
        Me.TabPage3.Controls.Add(Me.Label44)
        Me.TabPage3.Controls.Add(Me.txtdescripcionCUENTA)
        Me.TabPage3.Controls.Add(Me.Label45)
        Me.TabPage3.Controls.Add(Me.Label46)
        Me.TabPage3.Controls.Add(Me.txtcodigo)
        Me.TabPage3.Controls.Add(Me.Button13)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(597, 227)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Por Cuenta"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(6, 34)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView3.Size = New System.Drawing.Size(586, 148)
        Me.DataGridView3.TabIndex = 127
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.White
        Me.Button15.ForeColor = System.Drawing.Color.Black
        Me.Button15.Location = New System.Drawing.Point(431, 189)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(82, 23)
        Me.Button15.TabIndex = 126
        Me.Button15.Text = "Reimpresión"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(519, 189)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(74, 23)
        Me.Button8.TabIndex = 81
        Me.Button8.Text = "Ocultar"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(150, 10)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(21, 13)
        Me.Label44.TabIndex = 80
        Me.Label44.Text = "F1"
        '
        'txtdescripcionCUENTA
        '
        Me.txtdescripcionCUENTA.Location = New System.Drawing.Point(250, 7)
        Me.txtdescripcionCUENTA.Name = "txtdescripcionCUENTA"
        Me.txtdescripcionCUENTA.Size = New System.Drawing.Size(220, 20)
        Me.txtdescripcionCUENTA.TabIndex = 77
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(170, 10)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(74, 13)
        Me.Label45.TabIndex = 79
        Me.Label45.Text = "Descripción"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(4, 10)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(46, 13)
        Me.Label46.TabIndex = 78
        Me.Label46.Text = "Código"
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(55, 7)
        Me.txtcodigo.MaxLength = 15
        Me.txtcodigo.Name = "txtcodigo"
        Me.txtcodigo.Size = New System.Drawing.Size(86, 20)
        Me.txtcodigo.TabIndex = 76
        '
        'Button13
        '
        Me.Button13.ForeColor = System.Drawing.Color.Black
        Me.Button13.Location = New System.Drawing.Point(501, 5)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(67, 23)
        Me.Button13.TabIndex = 75
        Me.Button13.Text = "Presentar"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.DataGridView4)
        Me.TabPage5.Controls.Add(Me.Button18)
        Me.TabPage5.Controls.Add(Me.Button19)
        Me.TabPage5.Controls.Add(Me.Label31)
        Me.TabPage5.Controls.Add(Me.txtnombreproveedor)
        Me.TabPage5.Controls.Add(Me.Label32)
        Me.TabPage5.Controls.Add(Me.Label33)
        Me.TabPage5.Controls.Add(Me.txtproveedor)
        Me.TabPage5.Controls.Add(Me.Button20)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(597, 227)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "Por Cliente/Proveedor"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(6, 36)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView4.Size = New System.Drawing.Size(586, 148)
        Me.DataGridView4.TabIndex = 136
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.White
        Me.Button18.ForeColor = System.Drawing.Color.Black
        Me.Button18.Location = New System.Drawing.Point(431, 191)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(82, 23)
        Me.Button18.TabIndex = 135
        Me.Button18.Text = "Reimpresión"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.ForeColor = System.Drawing.Color.Black
        Me.Button19.Location = New System.Drawing.Point(519, 191)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(74, 23)
        Me.Button19.TabIndex = 134
        Me.Button19.Text = "Ocultar"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(120, 11)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(21, 13)
        Me.Label31.TabIndex = 133
        Me.Label31.Text = "F1"
        '
        'txtnombreproveedor
        '
        Me.txtnombreproveedor.Location = New System.Drawing.Point(222, 8)
        Me.txtnombreproveedor.Name = "txtnombreproveedor"
        Me.txtnombreproveedor.Size = New System.Drawing.Size(220, 20)
        Me.txtnombreproveedor.TabIndex = 130
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(173, 11)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(50, 13)
        Me.Label32.TabIndex = 132
        Me.Label32.Text = "Nombre"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(3, 11)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(19, 13)
        Me.Label33.TabIndex = 131
        Me.Label33.Text = "CI"
        '
        'txtproveedor
        '
        Me.txtproveedor.Location = New System.Drawing.Point(29, 8)
        Me.txtproveedor.MaxLength = 15
        Me.txtproveedor.Name = "txtproveedor"
        Me.txtproveedor.Size = New System.Drawing.Size(86, 20)
        Me.txtproveedor.TabIndex = 129
        '
        'Button20
        '
        Me.Button20.ForeColor = System.Drawing.Color.Black
        Me.Button20.Location = New System.Drawing.Point(461, 6)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(67, 23)
        Me.Button20.TabIndex = 128
        Me.Button20.Text = "Presentar"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(839, 161)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(112, 21)
        Me.Button9.TabIndex = 123
        Me.Button9.Text = "Asiento Contable"
        Me.Button9.UseVisualStyleBackColor = True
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
        Me.lbleliminado.Location = New System.Drawing.Point(277, -3)
        Me.lbleliminado.Name = "lbleliminado"
        Me.lbleliminado.Size = New System.Drawing.Size(192, 37)
        Me.lbleliminado.TabIndex = 125
        Me.lbleliminado.Text = "ELIMINADO"
        Me.lbleliminado.Visible = False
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
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(8, 509)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(656, 102)
        Me.TextBox1.TabIndex = 126
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(317, 54)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(374, 150)
        Me.TabControl1.TabIndex = 127
        Me.TabControl1.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button21)
        Me.TabPage4.Controls.Add(Me.optdebito)
        Me.TabPage4.Controls.Add(Me.optcredito)
        Me.TabPage4.Controls.Add(Me.txtvalor1)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.txtDocumentoNumero1)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.cmbconcepto1)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.txtreferencia1)
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.txthora1)
        Me.TabPage4.Controls.Add(Me.Label25)
        Me.TabPage4.Controls.Add(Me.TextBox5)
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.txttipocuenta1)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.txtnumerocuenta1)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.Button17)
        Me.TabPage4.Controls.Add(Me.txtbanco1)
        Me.TabPage4.Controls.Add(Me.Label20)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(366, 124)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Débito / Crédito"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.ForeColor = System.Drawing.Color.Black
        Me.Button21.Location = New System.Drawing.Point(244, 97)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(112, 21)
        Me.Button21.TabIndex = 128
        Me.Button21.Text = "Asiento Contable"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'optdebito
        '
        Me.optdebito.AutoSize = True
        Me.optdebito.ForeColor = System.Drawing.Color.Black
        Me.optdebito.Location = New System.Drawing.Point(121, 96)
        Me.optdebito.Name = "optdebito"
        Me.optdebito.Size = New System.Drawing.Size(56, 17)
        Me.optdebito.TabIndex = 127
        Me.optdebito.Text = "Débito"
        Me.optdebito.UseVisualStyleBackColor = True
        '
        'optcredito
        '
        Me.optcredito.AutoSize = True
        Me.optcredito.Checked = True
        Me.optcredito.ForeColor = System.Drawing.Color.Black
        Me.optcredito.Location = New System.Drawing.Point(30, 96)
        Me.optcredito.Name = "optcredito"
        Me.optcredito.Size = New System.Drawing.Size(58, 17)
        Me.optcredito.TabIndex = 126
        Me.optcredito.TabStop = True
        Me.optcredito.Text = "Crédito"
        Me.optcredito.UseVisualStyleBackColor = True
        '
        'txtvalor1
        '
        Me.txtvalor1.BackColor = System.Drawing.Color.White
        Me.txtvalor1.Location = New System.Drawing.Point(278, 63)
        Me.txtvalor1.Name = "txtvalor1"
        Me.txtvalor1.ReadOnly = True
        Me.txtvalor1.Size = New System.Drawing.Size(79, 20)
        Me.txtvalor1.TabIndex = 125
        Me.txtvalor1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(241, 66)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(36, 13)
        Me.Label29.TabIndex = 124
        Me.Label29.Text = "Valor"
        '
        'txtDocumentoNumero1
        '
        Me.txtDocumentoNumero1.BackColor = System.Drawing.Color.White
        Me.txtDocumentoNumero1.Location = New System.Drawing.Point(131, 183)
        Me.txtDocumentoNumero1.Name = "txtDocumentoNumero1"
        Me.txtDocumentoNumero1.ReadOnly = True
        Me.txtDocumentoNumero1.Size = New System.Drawing.Size(102, 20)
        Me.txtDocumentoNumero1.TabIndex = 123
        Me.txtDocumentoNumero1.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(18, 187)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(83, 13)
        Me.Label28.TabIndex = 122
        Me.Label28.Text = "# Documento"
        Me.Label28.Visible = False
        '
        'cmbconcepto1
        '
        Me.cmbconcepto1.FormattingEnabled = True
        Me.cmbconcepto1.Items.AddRange(New Object() {"Deposito en efectivo", "Retiro en efectivo", "Retiro de cajero", "Debito por Mantenimiento de cuenta", "Credito por intereses", "Nota de debito bancaria", "Nota de credito bancaria"})
        Me.cmbconcepto1.Location = New System.Drawing.Point(106, 36)
        Me.cmbconcepto1.Name = "cmbconcepto1"
        Me.cmbconcepto1.Size = New System.Drawing.Size(252, 21)
        Me.cmbconcepto1.TabIndex = 121
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(19, 38)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(61, 13)
        Me.Label27.TabIndex = 120
        Me.Label27.Text = "Concepto"
        '
        'txtreferencia1
        '
        Me.txtreferencia1.BackColor = System.Drawing.Color.White
        Me.txtreferencia1.Location = New System.Drawing.Point(155, 209)
        Me.txtreferencia1.Name = "txtreferencia1"
        Me.txtreferencia1.ReadOnly = True
        Me.txtreferencia1.Size = New System.Drawing.Size(78, 20)
        Me.txtreferencia1.TabIndex = 119
        Me.txtreferencia1.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(46, 209)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 13)
        Me.Label26.TabIndex = 118
        Me.Label26.Text = "Referencia"
        Me.Label26.Visible = False
        '
        'txthora1
        '
        Me.txthora1.Location = New System.Drawing.Point(106, 9)
        Me.txthora1.Name = "txthora1"
        Me.txthora1.Size = New System.Drawing.Size(89, 20)
        Me.txthora1.TabIndex = 117
        Me.txthora1.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(19, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(34, 13)
        Me.Label25.TabIndex = 116
        Me.Label25.Text = "Hora"
        Me.Label25.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(376, 118)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(25, 20)
        Me.TextBox5.TabIndex = 113
        Me.TextBox5.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(364, 121)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 13)
        Me.Label23.TabIndex = 112
        Me.Label23.Text = "Banco"
        Me.Label23.Visible = False
        '
        'txttipocuenta1
        '
        Me.txttipocuenta1.Location = New System.Drawing.Point(376, 93)
        Me.txttipocuenta1.Name = "txttipocuenta1"
        Me.txttipocuenta1.Size = New System.Drawing.Size(25, 20)
        Me.txttipocuenta1.TabIndex = 111
        Me.txttipocuenta1.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(364, 95)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 13)
        Me.Label22.TabIndex = 110
        Me.Label22.Text = "Tipo Cuenta"
        Me.Label22.Visible = False
        '
        'txtnumerocuenta1
        '
        Me.txtnumerocuenta1.Location = New System.Drawing.Point(376, 68)
        Me.txtnumerocuenta1.Name = "txtnumerocuenta1"
        Me.txtnumerocuenta1.Size = New System.Drawing.Size(25, 20)
        Me.txtnumerocuenta1.TabIndex = 109
        Me.txtnumerocuenta1.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(364, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 13)
        Me.Label21.TabIndex = 108
        Me.Label21.Text = "# Cuenta"
        Me.Label21.Visible = False
        '
        'Button17
        '
        Me.Button17.ForeColor = System.Drawing.Color.Black
        Me.Button17.Location = New System.Drawing.Point(293, 167)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(65, 25)
        Me.Button17.TabIndex = 107
        Me.Button17.Text = "Registrar"
        Me.Button17.UseVisualStyleBackColor = True
        Me.Button17.Visible = False
        '
        'txtbanco1
        '
        Me.txtbanco1.Location = New System.Drawing.Point(376, 44)
        Me.txtbanco1.Name = "txtbanco1"
        Me.txtbanco1.Size = New System.Drawing.Size(52, 20)
        Me.txtbanco1.TabIndex = 106
        Me.txtbanco1.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(364, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 13)
        Me.Label20.TabIndex = 105
        Me.Label20.Text = "Banco"
        Me.Label20.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(282, 37)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox1.TabIndex = 128
        Me.CheckBox1.Text = "Conciliación"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.ForeColor = System.Drawing.Color.Black
        Me.Button16.Location = New System.Drawing.Point(677, 138)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(146, 22)
        Me.Button16.TabIndex = 129
        Me.Button16.Text = "Registrar Cheque"
        Me.Button16.UseVisualStyleBackColor = True
        Me.Button16.Visible = False
        '
        'lblregistrado
        '
        Me.lblregistrado.AutoSize = True
        Me.lblregistrado.ForeColor = System.Drawing.Color.Black
        Me.lblregistrado.Location = New System.Drawing.Point(535, 38)
        Me.lblregistrado.Name = "lblregistrado"
        Me.lblregistrado.Size = New System.Drawing.Size(19, 13)
        Me.lblregistrado.TabIndex = 130
        Me.lblregistrado.Text = "...."
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(188, 58)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(21, 13)
        Me.Label30.TabIndex = 131
        Me.Label30.Text = "F1"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(207, 164)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(88, 13)
        Me.Label34.TabIndex = 135
        Me.Label34.Text = "Fecha cheque"
        '
        'dtfechacheque
        '
        Me.dtfechacheque.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfechacheque.Location = New System.Drawing.Point(301, 160)
        Me.dtfechacheque.Name = "dtfechacheque"
        Me.dtfechacheque.Size = New System.Drawing.Size(87, 20)
        Me.dtfechacheque.TabIndex = 134
        '
        'txtnombrebanco
        '
        Me.txtnombrebanco.Location = New System.Drawing.Point(517, 160)
        Me.txtnombrebanco.Name = "txtnombrebanco"
        Me.txtnombrebanco.Size = New System.Drawing.Size(105, 20)
        Me.txtnombrebanco.TabIndex = 136
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(419, 164)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(90, 13)
        Me.Label35.TabIndex = 137
        Me.Label35.Text = "Nombre Banco"
        '
        'txtdoc
        '
        Me.txtdoc.Location = New System.Drawing.Point(690, 161)
        Me.txtdoc.Name = "txtdoc"
        Me.txtdoc.Size = New System.Drawing.Size(81, 20)
        Me.txtdoc.TabIndex = 138
        Me.txtdoc.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(658, 164)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 13)
        Me.Label36.TabIndex = 139
        Me.Label36.Text = "Doc"
        Me.Label36.Visible = False
        '
        'txtedit
        '
        Me.txtedit.Location = New System.Drawing.Point(689, 12)
        Me.txtedit.Name = "txtedit"
        Me.txtedit.Size = New System.Drawing.Size(83, 20)
        Me.txtedit.TabIndex = 140
        Me.txtedit.Visible = False
        '
        'Label39
        '
        Me.Label39.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(790, 541)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 13)
        Me.Label39.TabIndex = 272
        Me.Label39.Text = "Diferencia"
        '
        'txtdif
        '
        Me.txtdif.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtdif.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdif.Location = New System.Drawing.Point(861, 536)
        Me.txtdif.Name = "txtdif"
        Me.txtdif.ReadOnly = True
        Me.txtdif.Size = New System.Drawing.Size(90, 22)
        Me.txtdif.TabIndex = 271
        Me.txtdif.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkdebitocreditobanc
        '
        Me.chkdebitocreditobanc.AutoSize = True
        Me.chkdebitocreditobanc.ForeColor = System.Drawing.Color.Black
        Me.chkdebitocreditobanc.Location = New System.Drawing.Point(378, 37)
        Me.chkdebitocreditobanc.Name = "chkdebitocreditobanc"
        Me.chkdebitocreditobanc.Size = New System.Drawing.Size(140, 17)
        Me.chkdebitocreditobanc.TabIndex = 273
        Me.chkdebitocreditobanc.Text = "Débito/Crédito Bancario"
        Me.chkdebitocreditobanc.UseVisualStyleBackColor = True
        '
        'file_comprobante
        '
        Me.file_comprobante.FileName = "OpenFileDialog1"
        Me.file_comprobante.Filter = " (*.jpg)|*.jpg"
        '
        'btn_ver_comprobante
        '
        Me.btn_ver_comprobante.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ver_comprobante.ForeColor = System.Drawing.Color.Black
        Me.btn_ver_comprobante.Location = New System.Drawing.Point(760, 80)
        Me.btn_ver_comprobante.Name = "btn_ver_comprobante"
        Me.btn_ver_comprobante.Size = New System.Drawing.Size(37, 23)
        Me.btn_ver_comprobante.TabIndex = 348
        Me.btn_ver_comprobante.Text = "Ver"
        Me.btn_ver_comprobante.UseVisualStyleBackColor = True
        '
        'btn_configurar_red
        '
        Me.btn_configurar_red.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_configurar_red.BackColor = System.Drawing.Color.Gray
        Me.btn_configurar_red.ForeColor = System.Drawing.Color.Black
        Me.btn_configurar_red.Location = New System.Drawing.Point(760, 109)
        Me.btn_configurar_red.Name = "btn_configurar_red"
        Me.btn_configurar_red.Size = New System.Drawing.Size(37, 23)
        Me.btn_configurar_red.TabIndex = 349
        Me.btn_configurar_red.Text = "Red"
        Me.btn_configurar_red.UseVisualStyleBackColor = False
        '
        'picfoto
        '
        Me.picfoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picfoto.BackColor = System.Drawing.Color.White
        Me.picfoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picfoto.Image = CType(resources.GetObject("picfoto.Image"), System.Drawing.Image)
        Me.picfoto.Location = New System.Drawing.Point(803, 10)
        Me.picfoto.Name = "picfoto"
        Me.picfoto.Size = New System.Drawing.Size(151, 122)
        Me.picfoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picfoto.TabIndex = 347
        Me.picfoto.TabStop = False
        '
        'picCaptura
        '
        Me.picCaptura.Location = New System.Drawing.Point(781, 162)
        Me.picCaptura.Name = "picCaptura"
        Me.picCaptura.Size = New System.Drawing.Size(41, 22)
        Me.picCaptura.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCaptura.TabIndex = 346
        Me.picCaptura.TabStop = False
        Me.picCaptura.Visible = False
        '
        'g
        '
        Me.g.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.g.Location = New System.Drawing.Point(7, 192)
        Me.g.Name = "g"
        Me.g.OcxState = CType(resources.GetObject("g.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g.Size = New System.Drawing.Size(949, 308)
        Me.g.TabIndex = 12
        '
        'lbl_archivo_relacionado
        '
        Me.lbl_archivo_relacionado.AutoSize = True
        Me.lbl_archivo_relacionado.ForeColor = System.Drawing.Color.Black
        Me.lbl_archivo_relacionado.Location = New System.Drawing.Point(804, 133)
        Me.lbl_archivo_relacionado.Name = "lbl_archivo_relacionado"
        Me.lbl_archivo_relacionado.Size = New System.Drawing.Size(33, 13)
        Me.lbl_archivo_relacionado.TabIndex = 350
        Me.lbl_archivo_relacionado.Text = "vacio"
        Me.lbl_archivo_relacionado.Visible = False
        '
        'picfotoresp
        '
        Me.picfotoresp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picfotoresp.BackColor = System.Drawing.Color.White
        Me.picfotoresp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picfotoresp.Image = CType(resources.GetObject("picfotoresp.Image"), System.Drawing.Image)
        Me.picfotoresp.Location = New System.Drawing.Point(760, 38)
        Me.picfotoresp.Name = "picfotoresp"
        Me.picfotoresp.Size = New System.Drawing.Size(37, 38)
        Me.picfotoresp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picfotoresp.TabIndex = 351
        Me.picfotoresp.TabStop = False
        Me.picfotoresp.Visible = False
        '
        'FrmContaCompr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(963, 627)
        Me.Controls.Add(Me.picfotoresp)
        Me.Controls.Add(Me.lbl_archivo_relacionado)
        Me.Controls.Add(Me.btn_configurar_red)
        Me.Controls.Add(Me.btn_ver_comprobante)
        Me.Controls.Add(Me.picfoto)
        Me.Controls.Add(Me.picCaptura)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.chkdebitocreditobanc)
        Me.Controls.Add(Me.txtedit)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.lblregistrado)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.lbleliminado)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.optprov)
        Me.Controls.Add(Me.optcli)
        Me.Controls.Add(Me.txtvalor)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtcontado)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtvalorfactura)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lblnumero)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.txtbanco)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtnumcheque)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtcheque)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmbtipodoc)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txttotalhaber)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txttotaldebe)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtfacturas)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtconcepto)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtdireccion)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.g)
        Me.Controls.Add(Me.txtruc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtfecha)
        Me.Controls.Add(Me.cmbtipocomp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.dtfechacheque)
        Me.Controls.Add(Me.txtdoc)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.txtnombrebanco)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.txtdif)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmContaCompr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Mantenimiento de Comprobantes Contables..."
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grilla2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrillaCliProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCaptura, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.g, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picfotoresp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
