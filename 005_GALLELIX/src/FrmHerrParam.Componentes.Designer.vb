Partial Class FrmHerrParam
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.txtcodcontribuyente = New System.Windows.Forms.TextBox()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.picCaptura = New System.Windows.Forms.PictureBox()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.chkinformegerencial = New System.Windows.Forms.CheckBox()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.txtnombrecomercial = New System.Windows.Forms.TextBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtfax = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txttelefono = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtdireccion = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtciudad = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtprovincia = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtpais = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtnombreempresa = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtrucempresa = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkpuntoemisionBD = New System.Windows.Forms.CheckBox()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.chkiniciarconfiguracionesvarias = New System.Windows.Forms.CheckBox()
        Me.chkchat = New System.Windows.Forms.CheckBox()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.txtcarpetarespaldo = New System.Windows.Forms.TextBox()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.chkrespaldoauto = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.TXTAPLICACION = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtdia = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtmensaje = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtlogo = New System.Windows.Forms.TextBox()
        Me.chkruc = New System.Windows.Forms.CheckBox()
        Me.chkingresarvalordia = New System.Windows.Forms.CheckBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtunidadred = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.txtctacostosindirectos = New System.Windows.Forms.TextBox()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.txtctacostomanoobra = New System.Windows.Forms.TextBox()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.txtctaproductosenproceso = New System.Windows.Forms.TextBox()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.lblf1 = New System.Windows.Forms.Label()
        Me.txtctafaltantmerc = New System.Windows.Forms.TextBox()
        Me.lblctafaltmerc = New System.Windows.Forms.Label()
        Me.txtctasobrantemerc = New System.Windows.Forms.TextBox()
        Me.lblctasobrmerc = New System.Windows.Forms.Label()
        Me.txtctacostoventas = New System.Windows.Forms.TextBox()
        Me.lblctacostvtas = New System.Windows.Forms.Label()
        Me.txtctainvmerc = New System.Windows.Forms.TextBox()
        Me.lblctainvmerc = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.OptUltPre = New System.Windows.Forms.RadioButton()
        Me.OptPrePro = New System.Windows.Forms.RadioButton()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.txtice = New System.Windows.Forms.TextBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.txtanticipoprov = New System.Windows.Forms.TextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.txtcodigoretdefault = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txttipoflujocompra = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txttransporte = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txtnumcompraLC = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.txtctacompralc = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txtnumcomprane = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtnumcompranv = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtnumcomprafac = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Txtctagastos = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtctacomprane = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtnumeroserieret = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtautorizaretencion = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtctacompranv = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtctadevcompra = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtiva = New System.Windows.Forms.TextBox()
        Me.txtretiva = New System.Windows.Forms.TextBox()
        Me.txtretrta = New System.Windows.Forms.TextBox()
        Me.txtctaretiva = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtctaretrta = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtctavaliva = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtctaiva0 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtctaiva = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtctadescuento = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtctacredito = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtctacontado = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.cmb_preguntar_destino_imp = New System.Windows.Forms.ComboBox()
        Me.chkelegirvendedor = New System.Windows.Forms.CheckBox()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.txtmaximoventaconsumidorfinal = New System.Windows.Forms.TextBox()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.optprecio3 = New System.Windows.Forms.RadioButton()
        Me.optpreciomay = New System.Windows.Forms.RadioButton()
        Me.optpvp = New System.Windows.Forms.RadioButton()
        Me.txtcomisiontarjeta = New System.Windows.Forms.TextBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.CMBTIPODOCDEFAULT = New System.Windows.Forms.ComboBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txttipoflujoventa = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtanticipo = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.chkdefault1 = New System.Windows.Forms.CheckBox()
        Me.txtmaxitemsnv = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtmaxitemsvta = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.txttransportevtas = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtnfacturas = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtndias = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.chkstock = New System.Windows.Forms.CheckBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtclidefault = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtncautoriza = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtivav = New System.Windows.Forms.TextBox()
        Me.txtctaventasne = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtctaventasnv = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtctadevventa = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtretivav = New System.Windows.Forms.TextBox()
        Me.txtretrtav = New System.Windows.Forms.TextBox()
        Me.txtctaretivav = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtctaretrtav = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtctavaloriva = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtctaventas0 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtctaventas12 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtctadescuentov = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtctacreditov = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtctacontadov = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtpuntoventane = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtpuntoventanv = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtpuntoventafac = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.chketiquetaimpresionfactura = New System.Windows.Forms.CheckBox()
        Me.chkticketcierre = New System.Windows.Forms.CheckBox()
        Me.chkcopia = New System.Windows.Forms.CheckBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.chkticketne = New System.Windows.Forms.CheckBox()
        Me.chkticket = New System.Windows.Forms.CheckBox()
        Me.cmbguiaremision = New System.Windows.Forms.ComboBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.cmbncredito = New System.Windows.Forms.ComboBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.cmbajustes = New System.Windows.Forms.ComboBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.cmbretencion = New System.Windows.Forms.ComboBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.cmbcierrecaja = New System.Windows.Forms.ComboBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.cmbnentrega = New System.Windows.Forms.ComboBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.cmbnventa = New System.Windows.Forms.ComboBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.cmbfacturas = New System.Windows.Forms.ComboBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.grpfomrulasrol = New System.Windows.Forms.GroupBox()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.txtcuentaaportepatronal = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.txtctavacacionporpagar = New System.Windows.Forms.TextBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.txtctaxivporpagar = New System.Windows.Forms.TextBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.txtctaxiiiporpagar = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.txtctafreservaporpagar = New System.Windows.Forms.TextBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.txtctasueldoporpagar = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtctafreserva = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtctavacacion = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cmbmespagoxiv = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmbmespagoxiii = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtctaanticipos = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtctaimpuestorenta = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtctaaporteiess = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtctacomision = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtctaxiv = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtctaxiii = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtctahorasextras = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtctasueldo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.g = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btelimina = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.txtconceptoplantilla = New System.Windows.Forms.TextBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.txtnombreplantilla = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.btregistra = New System.Windows.Forms.Button()
        Me.gplantilla = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.txtfechavencimientocertificado = New System.Windows.Forms.TextBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.txtclave = New System.Windows.Forms.TextBox()
        Me.txthost = New System.Windows.Forms.TextBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.txtpuerto = New System.Windows.Forms.TextBox()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.txtacrobatreader = New System.Windows.Forms.TextBox()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.CMBFACTELECTRONICA = New System.Windows.Forms.ComboBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.CHKVERIFICACORREO = New System.Windows.Forms.CheckBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.lbllogoempresa = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.txtdirectorioautorizadas = New System.Windows.Forms.TextBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.txtdirectoriofacturas = New System.Windows.Forms.TextBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.cmbobligado = New System.Windows.Forms.ComboBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.chkemision = New System.Windows.Forms.CheckBox()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.optproduccion = New System.Windows.Forms.RadioButton()
        Me.optpruebas = New System.Windows.Forms.RadioButton()
        Me.picfoto = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.file = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.SFD_acrobat = New System.Windows.Forms.OpenFileDialog()
        Me.lblctadesc = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog2 = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtpropina = New System.Windows.Forms.TextBox()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.picCaptura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.grpfomrulasrol.SuspendLayout()
        CType(Me.g, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.gplantilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Location = New System.Drawing.Point(9, 15)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(649, 425)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button24)
        Me.TabPage1.Controls.Add(Me.txtcodcontribuyente)
        Me.TabPage1.Controls.Add(Me.Label151)
        Me.TabPage1.Controls.Add(Me.Button40)
        Me.TabPage1.Controls.Add(Me.picCaptura)
        Me.TabPage1.Controls.Add(Me.Button26)
        Me.TabPage1.Controls.Add(Me.chkinformegerencial)
        Me.TabPage1.Controls.Add(Me.Button25)
        Me.TabPage1.Controls.Add(Me.txtnombrecomercial)
        Me.TabPage1.Controls.Add(Me.Label117)
        Me.TabPage1.Controls.Add(Me.Label83)
        Me.TabPage1.Controls.Add(Me.txtemail)
        Me.TabPage1.Controls.Add(Me.Label63)
        Me.TabPage1.Controls.Add(Me.txtfax)
        Me.TabPage1.Controls.Add(Me.Label62)
        Me.TabPage1.Controls.Add(Me.txttelefono)
        Me.TabPage1.Controls.Add(Me.Label61)
        Me.TabPage1.Controls.Add(Me.txtdireccion)
        Me.TabPage1.Controls.Add(Me.Label60)
        Me.TabPage1.Controls.Add(Me.txtciudad)
        Me.TabPage1.Controls.Add(Me.Label59)
        Me.TabPage1.Controls.Add(Me.txtprovincia)
        Me.TabPage1.Controls.Add(Me.Label58)
        Me.TabPage1.Controls.Add(Me.txtpais)
        Me.TabPage1.Controls.Add(Me.Label57)
        Me.TabPage1.Controls.Add(Me.txtnombreempresa)
        Me.TabPage1.Controls.Add(Me.Label56)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.txtrucempresa)
        Me.TabPage1.Controls.Add(Me.Label55)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(641, 399)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Empresa"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.ForeColor = System.Drawing.Color.Black
        Me.Button24.Location = New System.Drawing.Point(48, 341)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(238, 23)
        Me.Button24.TabIndex = 136
        Me.Button24.Text = "Cargar Datos ejemplo Empresa"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'txtcodcontribuyente
        '
        Me.txtcodcontribuyente.Location = New System.Drawing.Point(164, 315)
        Me.txtcodcontribuyente.MaxLength = 10
        Me.txtcodcontribuyente.Name = "txtcodcontribuyente"
        Me.txtcodcontribuyente.Size = New System.Drawing.Size(122, 20)
        Me.txtcodcontribuyente.TabIndex = 11
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.ForeColor = System.Drawing.Color.Black
        Me.Label151.Location = New System.Drawing.Point(45, 318)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(123, 13)
        Me.Label151.TabIndex = 135
        Me.Label151.Text = "Cod Contribuyente E"
        '
        'Button40
        '
        Me.Button40.ForeColor = System.Drawing.Color.Black
        Me.Button40.Location = New System.Drawing.Point(10, 11)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(72, 24)
        Me.Button40.TabIndex = 134
        Me.Button40.Text = "Cambios"
        Me.Button40.UseVisualStyleBackColor = True
        Me.Button40.Visible = False
        '
        'picCaptura
        '
        Me.picCaptura.Location = New System.Drawing.Point(395, 337)
        Me.picCaptura.Name = "picCaptura"
        Me.picCaptura.Size = New System.Drawing.Size(44, 47)
        Me.picCaptura.TabIndex = 118
        Me.picCaptura.TabStop = False
        Me.picCaptura.Visible = False
        '
        'Button26
        '
        Me.Button26.ForeColor = System.Drawing.Color.Black
        Me.Button26.Location = New System.Drawing.Point(445, 337)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(187, 19)
        Me.Button26.TabIndex = 115
        Me.Button26.Text = "Enviar Analisis a soporte"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'chkinformegerencial
        '
        Me.chkinformegerencial.AutoSize = True
        Me.chkinformegerencial.ForeColor = System.Drawing.Color.Black
        Me.chkinformegerencial.Location = New System.Drawing.Point(445, 314)
        Me.chkinformegerencial.Name = "chkinformegerencial"
        Me.chkinformegerencial.Size = New System.Drawing.Size(156, 17)
        Me.chkinformegerencial.TabIndex = 114
        Me.chkinformegerencial.Text = "Enviar Informe a mail al salir"
        Me.chkinformegerencial.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.ForeColor = System.Drawing.Color.Black
        Me.Button25.Location = New System.Drawing.Point(445, 289)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(187, 19)
        Me.Button25.TabIndex = 113
        Me.Button25.Text = "Enviar informe gerencial a mail"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'txtnombrecomercial
        '
        Me.txtnombrecomercial.Location = New System.Drawing.Point(164, 105)
        Me.txtnombrecomercial.Name = "txtnombrecomercial"
        Me.txtnombrecomercial.Size = New System.Drawing.Size(275, 20)
        Me.txtnombrecomercial.TabIndex = 3
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.Black
        Me.Label117.Location = New System.Drawing.Point(45, 108)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(109, 13)
        Me.Label117.TabIndex = 110
        Me.Label117.Text = "Nombre Comercial"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Black
        Me.Label83.Location = New System.Drawing.Point(161, 16)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(175, 13)
        Me.Label83.TabIndex = 19
        Me.Label83.Text = "Datos Básicos de la empresa "
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(164, 289)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(275, 20)
        Me.txtemail.TabIndex = 10
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(45, 292)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(37, 13)
        Me.Label63.TabIndex = 17
        Me.Label63.Text = "Email"
        '
        'txtfax
        '
        Me.txtfax.Location = New System.Drawing.Point(164, 263)
        Me.txtfax.Name = "txtfax"
        Me.txtfax.Size = New System.Drawing.Size(122, 20)
        Me.txtfax.TabIndex = 9
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(45, 266)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(27, 13)
        Me.Label62.TabIndex = 15
        Me.Label62.Text = "Fax"
        '
        'txttelefono
        '
        Me.txttelefono.Location = New System.Drawing.Point(164, 237)
        Me.txttelefono.Name = "txttelefono"
        Me.txttelefono.Size = New System.Drawing.Size(122, 20)
        Me.txttelefono.TabIndex = 8
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Black
        Me.Label61.Location = New System.Drawing.Point(45, 240)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(57, 13)
        Me.Label61.TabIndex = 13
        Me.Label61.Text = "Teléfono"
        '
        'txtdireccion
        '
        Me.txtdireccion.Location = New System.Drawing.Point(164, 211)
        Me.txtdireccion.Name = "txtdireccion"
        Me.txtdireccion.Size = New System.Drawing.Size(275, 20)
        Me.txtdireccion.TabIndex = 7
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(45, 214)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(61, 13)
        Me.Label60.TabIndex = 11
        Me.Label60.Text = "Dirección"
        '
        'txtciudad
        '
        Me.txtciudad.Location = New System.Drawing.Point(164, 185)
        Me.txtciudad.Name = "txtciudad"
        Me.txtciudad.Size = New System.Drawing.Size(122, 20)
        Me.txtciudad.TabIndex = 6
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(45, 188)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(46, 13)
        Me.Label59.TabIndex = 9
        Me.Label59.Text = "Ciudad"
        '
        'txtprovincia
        '
        Me.txtprovincia.Location = New System.Drawing.Point(164, 157)
        Me.txtprovincia.Name = "txtprovincia"
        Me.txtprovincia.Size = New System.Drawing.Size(122, 20)
        Me.txtprovincia.TabIndex = 5
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(45, 160)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(60, 13)
        Me.Label58.TabIndex = 7
        Me.Label58.Text = "Provincia"
        '
        'txtpais
        '
        Me.txtpais.Location = New System.Drawing.Point(164, 131)
        Me.txtpais.Name = "txtpais"
        Me.txtpais.Size = New System.Drawing.Size(122, 20)
        Me.txtpais.TabIndex = 4
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(45, 134)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(33, 13)
        Me.Label57.TabIndex = 5
        Me.Label57.Text = "País"
        '
        'txtnombreempresa
        '
        Me.txtnombreempresa.Location = New System.Drawing.Point(164, 79)
        Me.txtnombreempresa.Name = "txtnombreempresa"
        Me.txtnombreempresa.Size = New System.Drawing.Size(275, 20)
        Me.txtnombreempresa.TabIndex = 2
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(45, 82)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(80, 13)
        Me.Label56.TabIndex = 3
        Me.Label56.Text = "Razón social"
        '
        'Button4
        '
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(534, 367)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(98, 23)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "Actualizar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtrucempresa
        '
        Me.txtrucempresa.BackColor = System.Drawing.SystemColors.Info
        Me.txtrucempresa.Location = New System.Drawing.Point(164, 53)
        Me.txtrucempresa.Name = "txtrucempresa"
        Me.txtrucempresa.Size = New System.Drawing.Size(172, 20)
        Me.txtrucempresa.TabIndex = 1
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(45, 56)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(103, 13)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "RUC de Empresa"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkpuntoemisionBD)
        Me.TabPage2.Controls.Add(Me.Button47)
        Me.TabPage2.Controls.Add(Me.Button46)
        Me.TabPage2.Controls.Add(Me.chkiniciarconfiguracionesvarias)
        Me.TabPage2.Controls.Add(Me.chkchat)
        Me.TabPage2.Controls.Add(Me.Button37)
        Me.TabPage2.Controls.Add(Me.Label138)
        Me.TabPage2.Controls.Add(Me.txtcarpetarespaldo)
        Me.TabPage2.Controls.Add(Me.Button34)
        Me.TabPage2.Controls.Add(Me.chkrespaldoauto)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Button15)
        Me.TabPage2.Controls.Add(Me.Label98)
        Me.TabPage2.Controls.Add(Me.TXTAPLICACION)
        Me.TabPage2.Controls.Add(Me.Label92)
        Me.TabPage2.Controls.Add(Me.Button10)
        Me.TabPage2.Controls.Add(Me.Label80)
        Me.TabPage2.Controls.Add(Me.txtdia)
        Me.TabPage2.Controls.Add(Me.Label79)
        Me.TabPage2.Controls.Add(Me.Label78)
        Me.TabPage2.Controls.Add(Me.txtmensaje)
        Me.TabPage2.Controls.Add(Me.Button9)
        Me.TabPage2.Controls.Add(Me.Label77)
        Me.TabPage2.Controls.Add(Me.txtlogo)
        Me.TabPage2.Controls.Add(Me.chkruc)
        Me.TabPage2.Controls.Add(Me.chkingresarvalordia)
        Me.TabPage2.Controls.Add(Me.Button8)
        Me.TabPage2.Controls.Add(Me.Label76)
        Me.TabPage2.Controls.Add(Me.txtunidadred)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(641, 399)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Inicio"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkpuntoemisionBD
        '
        Me.chkpuntoemisionBD.AutoSize = True
        Me.chkpuntoemisionBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpuntoemisionBD.ForeColor = System.Drawing.Color.Black
        Me.chkpuntoemisionBD.Location = New System.Drawing.Point(239, 372)
        Me.chkpuntoemisionBD.Name = "chkpuntoemisionBD"
        Me.chkpuntoemisionBD.Size = New System.Drawing.Size(227, 17)
        Me.chkpuntoemisionBD.TabIndex = 98
        Me.chkpuntoemisionBD.Text = "Cargar punto de Emision segun BD "
        Me.chkpuntoemisionBD.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.ForeColor = System.Drawing.Color.Black
        Me.Button47.Location = New System.Drawing.Point(6, 336)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(190, 23)
        Me.Button47.TabIndex = 97
        Me.Button47.Text = "Cambiar Formatos"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.ForeColor = System.Drawing.Color.Black
        Me.Button46.Location = New System.Drawing.Point(6, 307)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(190, 23)
        Me.Button46.TabIndex = 96
        Me.Button46.Text = "Cambiar Fecha/hora"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'chkiniciarconfiguracionesvarias
        '
        Me.chkiniciarconfiguracionesvarias.AutoSize = True
        Me.chkiniciarconfiguracionesvarias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkiniciarconfiguracionesvarias.ForeColor = System.Drawing.Color.Black
        Me.chkiniciarconfiguracionesvarias.Location = New System.Drawing.Point(239, 349)
        Me.chkiniciarconfiguracionesvarias.Name = "chkiniciarconfiguracionesvarias"
        Me.chkiniciarconfiguracionesvarias.Size = New System.Drawing.Size(254, 17)
        Me.chkiniciarconfiguracionesvarias.TabIndex = 95
        Me.chkiniciarconfiguracionesvarias.Text = "Optimizar SQL para conexión sobre VPN"
        Me.chkiniciarconfiguracionesvarias.UseVisualStyleBackColor = True
        '
        'chkchat
        '
        Me.chkchat.AutoSize = True
        Me.chkchat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkchat.ForeColor = System.Drawing.Color.Black
        Me.chkchat.Location = New System.Drawing.Point(239, 326)
        Me.chkchat.Name = "chkchat"
        Me.chkchat.Size = New System.Drawing.Size(265, 17)
        Me.chkchat.TabIndex = 94
        Me.chkchat.Text = "Iniciar Ventana Chat al ingresar al sistema"
        Me.chkchat.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.ForeColor = System.Drawing.Color.Black
        Me.Button37.Location = New System.Drawing.Point(521, 145)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(112, 22)
        Me.Button37.TabIndex = 93
        Me.Button37.Text = "Seleccionar carpeta"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.Black
        Me.Label138.Location = New System.Drawing.Point(20, 150)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(185, 13)
        Me.Label138.TabIndex = 92
        Me.Label138.Text = "Carpeta de Respaldo base SQL"
        '
        'txtcarpetarespaldo
        '
        Me.txtcarpetarespaldo.Location = New System.Drawing.Point(239, 147)
        Me.txtcarpetarespaldo.MaxLength = 150
        Me.txtcarpetarespaldo.Name = "txtcarpetarespaldo"
        Me.txtcarpetarespaldo.Size = New System.Drawing.Size(276, 20)
        Me.txtcarpetarespaldo.TabIndex = 91
        '
        'Button34
        '
        Me.Button34.ForeColor = System.Drawing.Color.Black
        Me.Button34.Location = New System.Drawing.Point(6, 368)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(190, 23)
        Me.Button34.TabIndex = 90
        Me.Button34.Text = "Herramienta Administrador"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'chkrespaldoauto
        '
        Me.chkrespaldoauto.AutoSize = True
        Me.chkrespaldoauto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrespaldoauto.ForeColor = System.Drawing.Color.Black
        Me.chkrespaldoauto.Location = New System.Drawing.Point(239, 307)
        Me.chkrespaldoauto.Name = "chkrespaldoauto"
        Me.chkrespaldoauto.Size = New System.Drawing.Size(215, 17)
        Me.chkrespaldoauto.TabIndex = 89
        Me.chkrespaldoauto.Text = "Respaldo automatico este equipo"
        Me.chkrespaldoauto.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(239, 230)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(276, 23)
        Me.Button7.TabIndex = 88
        Me.Button7.Text = "Cambiar Numeración de Documentos"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.ForeColor = System.Drawing.Color.Black
        Me.Button15.Location = New System.Drawing.Point(521, 204)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(112, 22)
        Me.Button15.TabIndex = 46
        Me.Button15.Text = "Buscar Archivo"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.Black
        Me.Label98.Location = New System.Drawing.Point(20, 207)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(112, 13)
        Me.Label98.TabIndex = 45
        Me.Label98.Text = "Archivo SRI DIMM"
        '
        'TXTAPLICACION
        '
        Me.TXTAPLICACION.Location = New System.Drawing.Point(239, 204)
        Me.TXTAPLICACION.MaxLength = 150
        Me.TXTAPLICACION.Name = "TXTAPLICACION"
        Me.TXTAPLICACION.Size = New System.Drawing.Size(276, 20)
        Me.TXTAPLICACION.TabIndex = 44
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.Black
        Me.Label92.Location = New System.Drawing.Point(236, 25)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(91, 13)
        Me.Label92.TabIndex = 43
        Me.Label92.Text = "Datos Iniciales"
        '
        'Button10
        '
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(536, 368)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(98, 23)
        Me.Button10.TabIndex = 42
        Me.Button10.Text = "Actualizar"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(275, 261)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(259, 13)
        Me.Label80.TabIndex = 41
        Me.Label80.Text = "de cada mes (Recordar decalaracion al SRI)"
        '
        'txtdia
        '
        Me.txtdia.Location = New System.Drawing.Point(239, 258)
        Me.txtdia.MaxLength = 4
        Me.txtdia.Name = "txtdia"
        Me.txtdia.Size = New System.Drawing.Size(30, 20)
        Me.txtdia.TabIndex = 40
        Me.txtdia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(173, 285)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(54, 13)
        Me.Label79.TabIndex = 39
        Me.Label79.Text = "Mensaje"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Black
        Me.Label78.Location = New System.Drawing.Point(173, 261)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(60, 13)
        Me.Label78.TabIndex = 38
        Me.Label78.Text = "Avisar el "
        '
        'txtmensaje
        '
        Me.txtmensaje.Location = New System.Drawing.Point(239, 282)
        Me.txtmensaje.MaxLength = 100
        Me.txtmensaje.Name = "txtmensaje"
        Me.txtmensaje.Size = New System.Drawing.Size(276, 20)
        Me.txtmensaje.TabIndex = 37
        '
        'Button9
        '
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(521, 177)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(112, 22)
        Me.Button9.TabIndex = 36
        Me.Button9.Text = "Buscar Imagen"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Black
        Me.Label77.Location = New System.Drawing.Point(20, 180)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(213, 13)
        Me.Label77.TabIndex = 35
        Me.Label77.Text = "Imagen de Fondo del menú Principal"
        '
        'txtlogo
        '
        Me.txtlogo.Location = New System.Drawing.Point(239, 177)
        Me.txtlogo.MaxLength = 150
        Me.txtlogo.Name = "txtlogo"
        Me.txtlogo.Size = New System.Drawing.Size(276, 20)
        Me.txtlogo.TabIndex = 34
        '
        'chkruc
        '
        Me.chkruc.AutoSize = True
        Me.chkruc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkruc.ForeColor = System.Drawing.Color.Black
        Me.chkruc.Location = New System.Drawing.Point(239, 122)
        Me.chkruc.Name = "chkruc"
        Me.chkruc.Size = New System.Drawing.Size(209, 17)
        Me.chkruc.TabIndex = 33
        Me.chkruc.Text = "Comprobar cedula RUC correcto"
        Me.chkruc.UseVisualStyleBackColor = True
        '
        'chkingresarvalordia
        '
        Me.chkingresarvalordia.AutoSize = True
        Me.chkingresarvalordia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkingresarvalordia.ForeColor = System.Drawing.Color.Black
        Me.chkingresarvalordia.Location = New System.Drawing.Point(239, 99)
        Me.chkingresarvalordia.Name = "chkingresarvalordia"
        Me.chkingresarvalordia.Size = New System.Drawing.Size(198, 17)
        Me.chkingresarvalordia.TabIndex = 32
        Me.chkingresarvalordia.Text = "Ingresar Valor del Día de Caja"
        Me.chkingresarvalordia.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(521, 63)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(112, 23)
        Me.Button8.TabIndex = 31
        Me.Button8.Text = "Buscar PC"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Black
        Me.Label76.Location = New System.Drawing.Point(116, 66)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(80, 13)
        Me.Label76.TabIndex = 30
        Me.Label76.Text = "Unidad/ Red"
        '
        'txtunidadred
        '
        Me.txtunidadred.Location = New System.Drawing.Point(239, 63)
        Me.txtunidadred.MaxLength = 100
        Me.txtunidadred.Name = "txtunidadred"
        Me.txtunidadred.Size = New System.Drawing.Size(276, 20)
        Me.txtunidadred.TabIndex = 29
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label149)
        Me.TabPage3.Controls.Add(Me.Label147)
        Me.TabPage3.Controls.Add(Me.txtctacostosindirectos)
        Me.TabPage3.Controls.Add(Me.Label148)
        Me.TabPage3.Controls.Add(Me.Label145)
        Me.TabPage3.Controls.Add(Me.txtctacostomanoobra)
        Me.TabPage3.Controls.Add(Me.Label146)
        Me.TabPage3.Controls.Add(Me.Label144)
        Me.TabPage3.Controls.Add(Me.txtctaproductosenproceso)
        Me.TabPage3.Controls.Add(Me.Label143)
        Me.TabPage3.Controls.Add(Me.Label106)
        Me.TabPage3.Controls.Add(Me.lblf1)
        Me.TabPage3.Controls.Add(Me.txtctafaltantmerc)
        Me.TabPage3.Controls.Add(Me.lblctafaltmerc)
        Me.TabPage3.Controls.Add(Me.txtctasobrantemerc)
        Me.TabPage3.Controls.Add(Me.lblctasobrmerc)
        Me.TabPage3.Controls.Add(Me.txtctacostoventas)
        Me.TabPage3.Controls.Add(Me.lblctacostvtas)
        Me.TabPage3.Controls.Add(Me.txtctainvmerc)
        Me.TabPage3.Controls.Add(Me.lblctainvmerc)
        Me.TabPage3.Controls.Add(Me.Label81)
        Me.TabPage3.Controls.Add(Me.OptUltPre)
        Me.TabPage3.Controls.Add(Me.OptPrePro)
        Me.TabPage3.Controls.Add(Me.Button11)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(641, 399)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Inventario"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.ForeColor = System.Drawing.Color.Black
        Me.Label149.Location = New System.Drawing.Point(105, 86)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(476, 13)
        Me.Label149.TabIndex = 117
        Me.Label149.Text = "costeonuevopromedio= ( (stock*costo)+(cantidadcompra*costocompra) )   /(stock+can" & _
            "tidadcompra)"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.ForeColor = System.Drawing.Color.Black
        Me.Label147.Location = New System.Drawing.Point(456, 291)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(21, 13)
        Me.Label147.TabIndex = 116
        Me.Label147.Text = "F1"
        '
        'txtctacostosindirectos
        '
        Me.txtctacostosindirectos.BackColor = System.Drawing.SystemColors.Info
        Me.txtctacostosindirectos.Location = New System.Drawing.Point(347, 288)
        Me.txtctacostosindirectos.Name = "txtctacostosindirectos"
        Me.txtctacostosindirectos.Size = New System.Drawing.Size(103, 20)
        Me.txtctacostosindirectos.TabIndex = 115
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.Color.Black
        Me.Label148.Location = New System.Drawing.Point(123, 291)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(106, 13)
        Me.Label148.TabIndex = 114
        Me.Label148.Text = "Gastos Indirectos"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.ForeColor = System.Drawing.Color.Black
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub
End Class
