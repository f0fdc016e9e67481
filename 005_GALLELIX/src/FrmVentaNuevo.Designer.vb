Partial Class FrmVentaNuevo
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtnumero = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtfecha = New System.Windows.Forms.DateTimePicker
        Me.Label36 = New System.Windows.Forms.Label
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox
        Me.chkparafacturar = New System.Windows.Forms.CheckBox
        Me.chkconguia = New System.Windows.Forms.CheckBox
        Me.chkvisibleguia = New System.Windows.Forms.CheckBox
        Me.lbleliminado = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtconcepto = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtvendedor = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.txttipoflujo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtruc = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtnombre = New System.Windows.Forms.TextBox
        Me.btncartera = New System.Windows.Forms.Button
        Me.Label68 = New System.Windows.Forms.Label
        Me.LBLTOTALNC = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtdir = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txttelf = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtanticipo = New System.Windows.Forms.TextBox
        Me.TXTANTICIPONUMERO = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.txtdocaduanero = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.txtcodigoestablecimiento = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.txtruta = New System.Windows.Forms.TextBox
        Me.chkseleccNE = New System.Windows.Forms.CheckBox
        Me.optpvp = New System.Windows.Forms.RadioButton
        Me.optpreciomay = New System.Windows.Forms.RadioButton
        Me.optprecio3 = New System.Windows.Forms.RadioButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtporcrenta = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtvalorretrenta = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtporciva = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtvalorretiva = New System.Windows.Forms.TextBox
        Me.lbl_codigo_detalle = New System.Windows.Forms.Label
        Me.lbl_detalle = New System.Windows.Forms.Label
        Me.g = New AxMSFlexGridLib.AxMSFlexGrid
        Me.textodescripcion = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.gne = New AxMSFlexGridLib.AxMSFlexGrid
        Me.picCaptura = New System.Windows.Forms.PictureBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblcant = New System.Windows.Forms.Label
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Button35 = New System.Windows.Forms.Button
        Me.Button34 = New System.Windows.Forms.Button
        Me.Button36 = New System.Windows.Forms.Button
        Me.Button37 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button33 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.btn_SEI = New System.Windows.Forms.Button
        Me.btn_SEI_seleccion = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.Button38 = New System.Windows.Forms.Button
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button31 = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtsubtotal = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtdescuentoporc = New System.Windows.Forms.TextBox
        Me.txtdescuento = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtiva0 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtivaporc = New System.Windows.Forms.TextBox
        Me.txtiva = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtvaloriva = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txttransporte = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.txtpropinaporcentaje = New System.Windows.Forms.TextBox
        Me.txtpropina = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txttotal = New System.Windows.Forms.TextBox
        Me.lbldescuento = New System.Windows.Forms.Label
        Me.TXTDESC0 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbtipopago = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbplazo = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtcontado = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtcredito = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtcheque = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtnumcheque = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtbanco = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.txttipopagosri = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.grillatipopagosri = New AxMSFlexGridLib.AxMSFlexGrid
        Me.frameTarjeta = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtnombretarjeta = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbtipopagotarjeta = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtmeses = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtnlote = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtvalortarjeta = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.txttotalanterior = New System.Windows.Forms.TextBox
        Me.txtusuarioanterior = New System.Windows.Forms.TextBox
        Me.groupguiaremision = New System.Windows.Forms.GroupBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtnumguia = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.dtfechaemiteguia = New System.Windows.Forms.DateTimePicker
        Me.Label51 = New System.Windows.Forms.Label
        Me.dtfechainicio = New System.Windows.Forms.DateTimePicker
        Me.Label52 = New System.Windows.Forms.Label
        Me.dtfechafin = New System.Windows.Forms.DateTimePicker
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtmotivo = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtpuntopartida = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtpuntollegada = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.txttransruc = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.txttransnombre = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.txtplacas = New System.Windows.Forms.TextBox
        Me.Button25 = New System.Windows.Forms.Button
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label37 = New System.Windows.Forms.Label
        Me.dtdesde = New System.Windows.Forms.DateTimePicker
        Me.Label38 = New System.Windows.Forms.Label
        Me.dthasta = New System.Windows.Forms.DateTimePicker
        Me.Label71 = New System.Windows.Forms.Label
        Me.cmbmes = New System.Windows.Forms.ComboBox
        Me.chkmodificadas = New System.Windows.Forms.CheckBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtproveedor = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtnombreproveedor = New System.Windows.Forms.TextBox
        Me.Button11 = New System.Windows.Forms.Button
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtdesde = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txthasta = New System.Windows.Forms.TextBox
        Me.Button12 = New System.Windows.Forms.Button
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtcodigo = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtdescripcionprod = New System.Windows.Forms.TextBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PD = New System.Drawing.Printing.PrintDocument
        Me.GroupBox1.SuspendLayout()
        Me.frameTarjeta.SuspendLayout()
        Me.groupguiaremision.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.g, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCaptura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grillatipopagosri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Número"
        '
        'txtnumero
        '
        Me.txtnumero.BackColor = System.Drawing.SystemColors.Info
        Me.txtnumero.Location = New System.Drawing.Point(52, 8)
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.Size = New System.Drawing.Size(130, 20)
        Me.txtnumero.TabIndex = 1
        Me.txtnumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(190, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fecha"
        '
        'dtfecha
        '
        Me.dtfecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfecha.Location = New System.Drawing.Point(230, 8)
        Me.dtfecha.Name = "dtfecha"
        Me.dtfecha.Size = New System.Drawing.Size(95, 20)
        Me.dtfecha.TabIndex = 3
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(333, 11)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 13)
        Me.Label36.TabIndex = 4
        Me.Label36.Text = "Tipo Doc"
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Items.AddRange(New Object() {"FACTURA", "NVENTA", "NENTREGA", "PROFORMA"})
        Me.cmbtipodoc.Location = New System.Drawing.Point(391, 8)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(110, 21)
        Me.cmbtipodoc.TabIndex = 5
        '
        'chkparafacturar
        '
        Me.chkparafacturar.Location = New System.Drawing.Point(509, 8)
        Me.chkparafacturar.Name = "chkparafacturar"
        Me.chkparafacturar.Size = New System.Drawing.Size(110, 17)
        Me.chkparafacturar.TabIndex = 6
        Me.chkparafacturar.Text = "Para facturar"
        Me.chkparafacturar.UseVisualStyleBackColor = True
        '
        'chkconguia
        '
        Me.chkconguia.Location = New System.Drawing.Point(627, 8)
        Me.chkconguia.Name = "chkconguia"
        Me.chkconguia.Size = New System.Drawing.Size(90, 17)
        Me.chkconguia.TabIndex = 7
        Me.chkconguia.Text = "Con guía"
        Me.chkconguia.UseVisualStyleBackColor = True
        '
        'chkvisibleguia
        '
        Me.chkvisibleguia.Location = New System.Drawing.Point(725, 8)
        Me.chkvisibleguia.Name = "chkvisibleguia"
        Me.chkvisibleguia.Size = New System.Drawing.Size(90, 17)
        Me.chkvisibleguia.TabIndex = 9
        Me.chkvisibleguia.Text = "Ver guía"
        Me.chkvisibleguia.UseVisualStyleBackColor = True
        '
        'lbleliminado
        '
        Me.lbleliminado.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbleliminado.ForeColor = System.Drawing.Color.Red
        Me.lbleliminado.Location = New System.Drawing.Point(720, 2)
        Me.lbleliminado.Name = "lbleliminado"
        Me.lbleliminado.Size = New System.Drawing.Size(200, 37)
        Me.lbleliminado.TabIndex = 8
        Me.lbleliminado.Text = "ELIMINADO"
        Me.lbleliminado.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Concepto"
        '
        'txtconcepto
        '
        Me.txtconcepto.Location = New System.Drawing.Point(64, 32)
        Me.txtconcepto.MaxLength = 50
        Me.txtconcepto.Name = "txtconcepto"
        Me.txtconcepto.Size = New System.Drawing.Size(330, 20)
        Me.txtconcepto.TabIndex = 13
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(402, 35)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(56, 13)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "Vendedor"
        '
        'txtvendedor
        '
        Me.txtvendedor.Location = New System.Drawing.Point(460, 32)
        Me.txtvendedor.Name = "txtvendedor"
        Me.txtvendedor.Size = New System.Drawing.Size(80, 20)
        Me.txtvendedor.TabIndex = 15
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(548, 35)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(68, 13)
        Me.Label60.TabIndex = 16
        Me.Label60.Text = "Tipo flujo"
        '
        'txttipoflujo
        '
        Me.txttipoflujo.Location = New System.Drawing.Point(618, 32)
        Me.txttipoflujo.Name = "txttipoflujo"
        Me.txttipoflujo.Size = New System.Drawing.Size(80, 20)
        Me.txttipoflujo.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Ruc"
        '
        'txtruc
        '
        Me.txtruc.Location = New System.Drawing.Point(34, 56)
        Me.txtruc.MaxLength = 15
        Me.txtruc.Name = "txtruc"
        Me.txtruc.Size = New System.Drawing.Size(110, 20)
        Me.txtruc.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(152, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Nombre"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(198, 56)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(250, 20)
        Me.txtnombre.TabIndex = 22
        '
        'btncartera
        '
        Me.btncartera.Location = New System.Drawing.Point(456, 56)
        Me.btncartera.Name = "btncartera"
        Me.btncartera.Size = New System.Drawing.Size(70, 23)
        Me.btncartera.TabIndex = 23
        Me.btncartera.Text = "Cartera"
        Me.btncartera.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(560, 59)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(44, 13)
        Me.Label68.TabIndex = 24
        Me.Label68.Text = "E-mail"
        '
        'LBLTOTALNC
        '
        Me.LBLTOTALNC.AutoSize = True
        Me.LBLTOTALNC.ForeColor = System.Drawing.Color.Red
        Me.LBLTOTALNC.Location = New System.Drawing.Point(610, 59)
        Me.LBLTOTALNC.Name = "LBLTOTALNC"
        Me.LBLTOTALNC.Size = New System.Drawing.Size(120, 13)
        Me.LBLTOTALNC.TabIndex = 25
        Me.LBLTOTALNC.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Dirección"
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(70, 80)
        Me.txtdir.Name = "txtdir"
        Me.txtdir.Size = New System.Drawing.Size(250, 20)
        Me.txtdir.TabIndex = 29
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(328, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Telf."
        '
        'txttelf
        '
        Me.txttelf.Location = New System.Drawing.Point(368, 80)
        Me.txttelf.Name = "txttelf"
        Me.txttelf.Size = New System.Drawing.Size(90, 20)
        Me.txttelf.TabIndex = 31
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(466, 83)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(56, 13)
        Me.Label48.TabIndex = 32
        Me.Label48.Text = "Anticipo"
        '
        'txtanticipo
        '
        Me.txtanticipo.Location = New System.Drawing.Point(524, 80)
        Me.txtanticipo.Name = "txtanticipo"
        Me.txtanticipo.Size = New System.Drawing.Size(70, 20)
        Me.txtanticipo.TabIndex = 33
        Me.txtanticipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TXTANTICIPONUMERO
        '
        Me.TXTANTICIPONUMERO.Location = New System.Drawing.Point(602, 80)
        Me.TXTANTICIPONUMERO.Name = "TXTANTICIPONUMERO"
        Me.TXTANTICIPONUMERO.Size = New System.Drawing.Size(50, 20)
        Me.TXTANTICIPONUMERO.TabIndex = 34
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(6, 107)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(86, 13)
        Me.Label61.TabIndex = 39
        Me.Label61.Text = "Doc. aduanero"
        '
        'txtdocaduanero
        '
        Me.txtdocaduanero.Location = New System.Drawing.Point(94, 104)
        Me.txtdocaduanero.Name = "txtdocaduanero"
        Me.txtdocaduanero.Size = New System.Drawing.Size(110, 20)
        Me.txtdocaduanero.TabIndex = 40
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(212, 107)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(128, 13)
        Me.Label62.TabIndex = 41
        Me.Label62.Text = "Cód. establecimiento"
        '
        'txtcodigoestablecimiento
        '
        Me.txtcodigoestablecimiento.Location = New System.Drawing.Point(342, 104)
        Me.txtcodigoestablecimiento.Name = "txtcodigoestablecimiento"
        Me.txtcodigoestablecimiento.Size = New System.Drawing.Size(60, 20)
        Me.txtcodigoestablecimiento.TabIndex = 42
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(410, 107)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(32, 13)
        Me.Label63.TabIndex = 43
        Me.Label63.Text = "Ruta"
        '
        'txtruta
        '
        Me.txtruta.Location = New System.Drawing.Point(444, 104)
        Me.txtruta.Name = "txtruta"
        Me.txtruta.Size = New System.Drawing.Size(110, 20)
        Me.txtruta.TabIndex = 44
        '
        'chkseleccNE
        '
        Me.chkseleccNE.Location = New System.Drawing.Point(562, 128)
        Me.chkseleccNE.Name = "chkseleccNE"
        Me.chkseleccNE.Size = New System.Drawing.Size(190, 17)
        Me.chkseleccNE.TabIndex = 45
        Me.chkseleccNE.Text = "Notas de entrega pendientes"
        Me.chkseleccNE.UseVisualStyleBackColor = True
        Me.chkseleccNE.Visible = False
        '
        'optpvp
        '
        Me.optpvp.Checked = True
        Me.optpvp.Location = New System.Drawing.Point(760, 30)
        Me.optpvp.Name = "optpvp"
        Me.optpvp.Size = New System.Drawing.Size(50, 17)
        Me.optpvp.TabIndex = 18
        Me.optpvp.Text = "PVP"
        Me.optpvp.UseVisualStyleBackColor = True
        '
        'optpreciomay
        '
        Me.optpreciomay.Location = New System.Drawing.Point(760, 48)
        Me.optpreciomay.Name = "optpreciomay"
        Me.optpreciomay.Size = New System.Drawing.Size(110, 17)
        Me.optpreciomay.TabIndex = 26
        Me.optpreciomay.Text = "Precio Mayorista"
        Me.optpreciomay.UseVisualStyleBackColor = True
        '
        'optprecio3
        '
        Me.optprecio3.Location = New System.Drawing.Point(760, 66)
        Me.optprecio3.Name = "optprecio3"
        Me.optprecio3.Size = New System.Drawing.Size(70, 17)
        Me.optprecio3.TabIndex = 27
        Me.optprecio3.Text = "Precio 3"
        Me.optprecio3.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(660, 87)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "% Rta"
        '
        'txtporcrenta
        '
        Me.txtporcrenta.Location = New System.Drawing.Point(700, 84)
        Me.txtporcrenta.Name = "txtporcrenta"
        Me.txtporcrenta.Size = New System.Drawing.Size(40, 20)
        Me.txtporcrenta.TabIndex = 36
        Me.txtporcrenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(748, 87)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(38, 13)
        Me.Label33.TabIndex = 37
        Me.Label33.Text = "Valor"
        '
        'txtvalorretrenta
        '
        Me.txtvalorretrenta.Enabled = False
        Me.txtvalorretrenta.Location = New System.Drawing.Point(788, 84)
        Me.txtvalorretrenta.Name = "txtvalorretrenta"
        Me.txtvalorretrenta.Size = New System.Drawing.Size(50, 20)
        Me.txtvalorretrenta.TabIndex = 38
        Me.txtvalorretrenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(660, 109)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 13)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "% IVA"
        '
        'txtporciva
        '
        Me.txtporciva.Location = New System.Drawing.Point(700, 106)
        Me.txtporciva.Name = "txtporciva"
        Me.txtporciva.Size = New System.Drawing.Size(40, 20)
        Me.txtporciva.TabIndex = 46
        Me.txtporciva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(748, 109)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(38, 13)
        Me.Label34.TabIndex = 49
        Me.Label34.Text = "Valor"
        '
        'txtvalorretiva
        '
        Me.txtvalorretiva.Enabled = False
        Me.txtvalorretiva.Location = New System.Drawing.Point(788, 106)
        Me.txtvalorretiva.Name = "txtvalorretiva"
        Me.txtvalorretiva.Size = New System.Drawing.Size(50, 20)
        Me.txtvalorretiva.TabIndex = 47
        Me.txtvalorretiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_codigo_detalle
        '
        Me.lbl_codigo_detalle.AutoSize = True
        Me.lbl_codigo_detalle.Location = New System.Drawing.Point(6, 130)
        Me.lbl_codigo_detalle.Name = "lbl_codigo_detalle"
        Me.lbl_codigo_detalle.Size = New System.Drawing.Size(120, 13)
        Me.lbl_codigo_detalle.TabIndex = 50
        Me.lbl_codigo_detalle.Text = ""
        '
        'lbl_detalle
        '
        Me.lbl_detalle.AutoSize = True
        Me.lbl_detalle.Location = New System.Drawing.Point(130, 130)
        Me.lbl_detalle.Name = "lbl_detalle"
        Me.lbl_detalle.Size = New System.Drawing.Size(400, 13)
        Me.lbl_detalle.TabIndex = 51
        Me.lbl_detalle.Text = ""
        '
        'g
        '
        Me.g.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.g.Location = New System.Drawing.Point(6, 148)
        Me.g.Name = "g"
        Me.g.Size = New System.Drawing.Size(948, 230)
        Me.g.TabIndex = 52
        '
        'textodescripcion
        '
        Me.textodescripcion.Location = New System.Drawing.Point(200, 170)
        Me.textodescripcion.Name = "textodescripcion"
        Me.textodescripcion.Size = New System.Drawing.Size(400, 20)
        Me.textodescripcion.TabIndex = 55
        Me.textodescripcion.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.gne)
        Me.GroupBox1.Location = New System.Drawing.Point(600, 150)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 200)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.Text = "Notas de entrega"
        Me.GroupBox1.Visible = False
        '
        'gne
        '
        Me.gne.Location = New System.Drawing.Point(6, 18)
        Me.gne.Name = "gne"
        Me.gne.Size = New System.Drawing.Size(188, 176)
        Me.gne.TabIndex = 0
        '
        'picCaptura
        '
        Me.picCaptura.Location = New System.Drawing.Point(940, 2)
        Me.picCaptura.Name = "picCaptura"
        Me.picCaptura.Size = New System.Drawing.Size(16, 16)
        Me.picCaptura.TabIndex = 10
        Me.picCaptura.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 387)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(74, 13)
        Me.Label31.TabIndex = 64
        Me.Label31.Text = "total Cant."
        '
        'lblcant
        '
        Me.lblcant.AutoSize = True
        Me.lblcant.Location = New System.Drawing.Point(80, 387)
        Me.lblcant.Name = "lblcant"
        Me.lblcant.Size = New System.Drawing.Size(40, 13)
        Me.lblcant.TabIndex = 65
        Me.lblcant.Text = "0"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(130, 382)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(110, 23)
        Me.Button15.TabIndex = 56
        Me.Button15.Text = "Actualizar precios"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(248, 382)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(90, 23)
        Me.Button24.TabIndex = 57
        Me.Button24.Text = "Descuento $"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(346, 382)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(90, 23)
        Me.Button35.TabIndex = 58
        Me.Button35.Text = "Descuento %"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(444, 382)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(100, 23)
        Me.Button34.TabIndex = 59
        Me.Button34.Text = "Descuento ítem"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.Location = New System.Drawing.Point(552, 382)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(70, 23)
        Me.Button36.TabIndex = 60
        Me.Button36.Text = "Copiar"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(630, 382)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(70, 23)
        Me.Button37.TabIndex = 61
        Me.Button37.Text = "Pegar"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(708, 382)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(110, 23)
        Me.Button23.TabIndex = 62
        Me.Button23.Text = "Cargar Proforma"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(826, 382)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(80, 23)
        Me.Button33.TabIndex = 63
        Me.Button33.Text = "Duplicar"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(130, 408)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 23)
        Me.Button5.TabIndex = 66
        Me.Button5.Text = "Mantenimiento"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btn_SEI
        '
        Me.btn_SEI.Location = New System.Drawing.Point(238, 408)
        Me.btn_SEI.Name = "btn_SEI"
        Me.btn_SEI.Size = New System.Drawing.Size(60, 23)
        Me.btn_SEI.TabIndex = 67
        Me.btn_SEI.Text = "SEI"
        Me.btn_SEI.UseVisualStyleBackColor = True
        '
        'btn_SEI_seleccion
        '
        Me.btn_SEI_seleccion.Location = New System.Drawing.Point(306, 408)
        Me.btn_SEI_seleccion.Name = "btn_SEI_seleccion"
        Me.btn_SEI_seleccion.Size = New System.Drawing.Size(100, 23)
        Me.btn_SEI_seleccion.TabIndex = 68
        Me.btn_SEI_seleccion.Text = "Selección SEI"
        Me.btn_SEI_seleccion.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(414, 408)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(70, 23)
        Me.Button26.TabIndex = 69
        Me.Button26.Text = "Anular"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(492, 408)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(70, 23)
        Me.Button29.TabIndex = 70
        Me.Button29.Text = "Prueba"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(570, 408)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(90, 23)
        Me.Button38.TabIndex = 71
        Me.Button38.Text = "Prueba grilla"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(668, 408)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(80, 23)
        Me.Button30.TabIndex = 72
        Me.Button30.Text = ""
        Me.Button30.UseVisualStyleBackColor = True
        Me.Button30.Visible = False
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(756, 408)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(80, 23)
        Me.Button31.TabIndex = 73
        Me.Button31.Text = ""
        Me.Button31.UseVisualStyleBackColor = True
        Me.Button31.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 439)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 13)
        Me.Label22.TabIndex = 74
        Me.Label22.Text = "Subtotal"
        '
        'txtsubtotal
        '
        Me.txtsubtotal.Location = New System.Drawing.Point(116, 436)
        Me.txtsubtotal.Name = "txtsubtotal"
        Me.txtsubtotal.ReadOnly = True
        Me.txtsubtotal.Size = New System.Drawing.Size(80, 20)
        Me.txtsubtotal.TabIndex = 75
        Me.txtsubtotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 462)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 13)
        Me.Label23.TabIndex = 82
        Me.Label23.Text = "Descuento"
        '
        'txtdescuentoporc
        '
        Me.txtdescuentoporc.Location = New System.Drawing.Point(75, 459)
        Me.txtdescuentoporc.Name = "txtdescuentoporc"
        Me.txtdescuentoporc.Size = New System.Drawing.Size(35, 20)
        Me.txtdescuentoporc.TabIndex = 83
        Me.txtdescuentoporc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtdescuento
        '
        Me.txtdescuento.Location = New System.Drawing.Point(116, 459)
        Me.txtdescuento.Name = "txtdescuento"
        Me.txtdescuento.ReadOnly = True
        Me.txtdescuento.Size = New System.Drawing.Size(80, 20)
        Me.txtdescuento.TabIndex = 84
        Me.txtdescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 485)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(44, 13)
        Me.Label24.TabIndex = 89
        Me.Label24.Text = "Iva 0%"
        '
        'txtiva0
        '
        Me.txtiva0.Location = New System.Drawing.Point(116, 482)
        Me.txtiva0.Name = "txtiva0"
        Me.txtiva0.ReadOnly = True
        Me.txtiva0.Size = New System.Drawing.Size(80, 20)
        Me.txtiva0.TabIndex = 90
        Me.txtiva0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 508)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(38, 13)
        Me.Label25.TabIndex = 94
        Me.Label25.Text = "Iva %"
        '
        'txtivaporc
        '
        Me.txtivaporc.Location = New System.Drawing.Point(75, 505)
        Me.txtivaporc.Name = "txtivaporc"
        Me.txtivaporc.Size = New System.Drawing.Size(35, 20)
        Me.txtivaporc.TabIndex = 95
        Me.txtivaporc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtiva
        '
        Me.txtiva.Location = New System.Drawing.Point(116, 505)
        Me.txtiva.Name = "txtiva"
        Me.txtiva.ReadOnly = True
        Me.txtiva.Size = New System.Drawing.Size(80, 20)
        Me.txtiva.TabIndex = 96
        Me.txtiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 531)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 13)
        Me.Label26.TabIndex = 100
        Me.Label26.Text = "Valor IVA"
        '
        'txtvaloriva
        '
        Me.txtvaloriva.Location = New System.Drawing.Point(116, 528)
        Me.txtvaloriva.Name = "txtvaloriva"
        Me.txtvaloriva.ReadOnly = True
        Me.txtvaloriva.Size = New System.Drawing.Size(80, 20)
        Me.txtvaloriva.TabIndex = 101
        Me.txtvaloriva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 554)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(68, 13)
        Me.Label35.TabIndex = 106
        Me.Label35.Text = "Transporte"
        '
        'txttransporte
        '
        Me.txttransporte.Location = New System.Drawing.Point(116, 551)
        Me.txttransporte.Name = "txttransporte"
        Me.txttransporte.Size = New System.Drawing.Size(80, 20)
        Me.txttransporte.TabIndex = 104
        Me.txttransporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(6, 577)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(62, 13)
        Me.Label73.TabIndex = 112
        Me.Label73.Text = "Propina %"
        '
        'txtpropinaporcentaje
        '
        Me.txtpropinaporcentaje.Location = New System.Drawing.Point(75, 574)
        Me.txtpropinaporcentaje.Name = "txtpropinaporcentaje"
        Me.txtpropinaporcentaje.Size = New System.Drawing.Size(35, 20)
        Me.txtpropinaporcentaje.TabIndex = 109
        Me.txtpropinaporcentaje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpropina
        '
        Me.txtpropina.Location = New System.Drawing.Point(116, 574)
        Me.txtpropina.Name = "txtpropina"
        Me.txtpropina.Size = New System.Drawing.Size(80, 20)
        Me.txtpropina.TabIndex = 110
        Me.txtpropina.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 600)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 13)
        Me.Label27.TabIndex = 117
        Me.Label27.Text = "Total"
        '
        'txttotal
        '
        Me.txttotal.Location = New System.Drawing.Point(116, 597)
        Me.txttotal.Name = "txttotal"
        Me.txttotal.ReadOnly = True
        Me.txttotal.Size = New System.Drawing.Size(80, 20)
        Me.txttotal.TabIndex = 116
        Me.txttotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbldescuento
        '
        Me.lbldescuento.AutoSize = True
        Me.lbldescuento.Location = New System.Drawing.Point(200, 462)
        Me.lbldescuento.Name = "lbldescuento"
        Me.lbldescuento.Size = New System.Drawing.Size(60, 13)
        Me.lbldescuento.TabIndex = 85
        Me.lbldescuento.Text = ""
        '
        'TXTDESC0
        '
        Me.TXTDESC0.Location = New System.Drawing.Point(200, 436)
        Me.TXTDESC0.Name = "TXTDESC0"
        Me.TXTDESC0.Size = New System.Drawing.Size(60, 20)
        Me.TXTDESC0.TabIndex = 76
        Me.TXTDESC0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TXTDESC0.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(280, 439)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 13)
        Me.Label16.TabIndex = 77
        Me.Label16.Text = "Tipo Pago"
        '
        'cmbtipopago
        '
        Me.cmbtipopago.FormattingEnabled = True
        Me.cmbtipopago.Items.AddRange(New Object() {"CONTADO", "CREDITO", "COMBINADO"})
        Me.cmbtipopago.Location = New System.Drawing.Point(360, 436)
        Me.cmbtipopago.Name = "cmbtipopago"
        Me.cmbtipopago.Size = New System.Drawing.Size(100, 21)
        Me.cmbtipopago.TabIndex = 78
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(280, 462)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 86
        Me.Label15.Text = "Plazo"
        '
        'cmbplazo
        '
        Me.cmbplazo.FormattingEnabled = True
        Me.cmbplazo.Items.AddRange(New Object() {"0", "15", "30", "45", "60"})
        Me.cmbplazo.Location = New System.Drawing.Point(360, 459)
        Me.cmbplazo.Name = "cmbplazo"
        Me.cmbplazo.Size = New System.Drawing.Size(100, 21)
        Me.cmbplazo.TabIndex = 87
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(280, 485)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 13)
        Me.Label17.TabIndex = 91
        Me.Label17.Text = "Contado"
        '
        'txtcontado
        '
        Me.txtcontado.Location = New System.Drawing.Point(360, 482)
        Me.txtcontado.Name = "txtcontado"
        Me.txtcontado.Size = New System.Drawing.Size(100, 20)
        Me.txtcontado.TabIndex = 92
        Me.txtcontado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(280, 508)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 13)
        Me.Label18.TabIndex = 97
        Me.Label18.Text = "Credito"
        '
        'txtcredito
        '
        Me.txtcredito.Location = New System.Drawing.Point(360, 505)
        Me.txtcredito.Name = "txtcredito"
        Me.txtcredito.Size = New System.Drawing.Size(100, 20)
        Me.txtcredito.TabIndex = 98
        Me.txtcredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(280, 531)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 13)
        Me.Label19.TabIndex = 102
        Me.Label19.Text = "Cheque"
        '
        'txtcheque
        '
        Me.txtcheque.Location = New System.Drawing.Point(360, 528)
        Me.txtcheque.Name = "txtcheque"
        Me.txtcheque.Size = New System.Drawing.Size(100, 20)
        Me.txtcheque.TabIndex = 103
        Me.txtcheque.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(280, 554)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(68, 13)
        Me.Label20.TabIndex = 107
        Me.Label20.Text = "Num Cheque"
        '
        'txtnumcheque
        '
        Me.txtnumcheque.Location = New System.Drawing.Point(360, 551)
        Me.txtnumcheque.Name = "txtnumcheque"
        Me.txtnumcheque.Size = New System.Drawing.Size(100, 20)
        Me.txtnumcheque.TabIndex = 105
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(280, 577)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 13)
        Me.Label21.TabIndex = 113
        Me.Label21.Text = "Banco"
        '
        'txtbanco
        '
        Me.txtbanco.Location = New System.Drawing.Point(360, 574)
        Me.txtbanco.Name = "txtbanco"
        Me.txtbanco.Size = New System.Drawing.Size(100, 20)
        Me.txtbanco.TabIndex = 111
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(464, 577)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(20, 13)
        Me.Label30.TabIndex = 114
        Me.Label30.Text = "F1"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(280, 603)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(92, 13)
        Me.Label69.TabIndex = 118
        Me.Label69.Text = "Forma pago SRI"
        '
        'txttipopagosri
        '
        Me.txttipopagosri.Location = New System.Drawing.Point(374, 600)
        Me.txttipopagosri.Name = "txttipopagosri"
        Me.txttipopagosri.Size = New System.Drawing.Size(60, 20)
        Me.txttipopagosri.TabIndex = 119
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(442, 603)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(20, 13)
        Me.Label65.TabIndex = 120
        Me.Label65.Text = "F1"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(490, 436)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(116, 13)
        Me.Label70.TabIndex = 79
        Me.Label70.Text = "Formas de pago SRI"
        '
        'grillatipopagosri
        '
        Me.grillatipopagosri.Location = New System.Drawing.Point(490, 452)
        Me.grillatipopagosri.Name = "grillatipopagosri"
        Me.grillatipopagosri.Size = New System.Drawing.Size(250, 120)
        Me.grillatipopagosri.TabIndex = 81
        '
        'frameTarjeta
        '
        Me.frameTarjeta.Controls.Add(Me.txtvalortarjeta)
        Me.frameTarjeta.Controls.Add(Me.Label29)
        Me.frameTarjeta.Controls.Add(Me.txtnlote)
        Me.frameTarjeta.Controls.Add(Me.Label11)
        Me.frameTarjeta.Controls.Add(Me.txtmeses)
        Me.frameTarjeta.Controls.Add(Me.Label10)
        Me.frameTarjeta.Controls.Add(Me.cmbtipopagotarjeta)
        Me.frameTarjeta.Controls.Add(Me.Label4)
        Me.frameTarjeta.Controls.Add(Me.Label12)
        Me.frameTarjeta.Controls.Add(Me.txtnombretarjeta)
        Me.frameTarjeta.Controls.Add(Me.Label9)
        Me.frameTarjeta.Location = New System.Drawing.Point(490, 576)
        Me.frameTarjeta.Name = "frameTarjeta"
        Me.frameTarjeta.Size = New System.Drawing.Size(250, 112)
        Me.frameTarjeta.TabIndex = 115
        Me.frameTarjeta.Text = "Tarjeta de crédito"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Tarjeta"
        '
        'txtnombretarjeta
        '
        Me.txtnombretarjeta.Location = New System.Drawing.Point(58, 18)
        Me.txtnombretarjeta.Name = "txtnombretarjeta"
        Me.txtnombretarjeta.Size = New System.Drawing.Size(150, 20)
        Me.txtnombretarjeta.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(216, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "F1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Tipo"
        '
        'cmbtipopagotarjeta
        '
        Me.cmbtipopagotarjeta.FormattingEnabled = True
        Me.cmbtipopagotarjeta.Items.AddRange(New Object() {"CORRIENTE"})
        Me.cmbtipopagotarjeta.Location = New System.Drawing.Point(40, 42)
        Me.cmbtipopagotarjeta.Name = "cmbtipopagotarjeta"
        Me.cmbtipopagotarjeta.Size = New System.Drawing.Size(100, 21)
        Me.cmbtipopagotarjeta.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(148, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Meses"
        '
        'txtmeses
        '
        Me.txtmeses.Location = New System.Drawing.Point(188, 42)
        Me.txtmeses.Name = "txtmeses"
        Me.txtmeses.Size = New System.Drawing.Size(40, 20)
        Me.txtmeses.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 69)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Lote"
        '
        'txtnlote
        '
        Me.txtnlote.Location = New System.Drawing.Point(40, 66)
        Me.txtnlote.Name = "txtnlote"
        Me.txtnlote.Size = New System.Drawing.Size(60, 20)
        Me.txtnlote.TabIndex = 8
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(108, 69)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(38, 13)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "Valor"
        '
        'txtvalortarjeta
        '
        Me.txtvalortarjeta.Location = New System.Drawing.Point(148, 66)
        Me.txtvalortarjeta.Name = "txtvalortarjeta"
        Me.txtvalortarjeta.Size = New System.Drawing.Size(70, 20)
        Me.txtvalortarjeta.TabIndex = 10
        Me.txtvalortarjeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Enabled = True
        Me.Button1.Location = New System.Drawing.Point(860, 436)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 25)
        Me.Button1.TabIndex = 80
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Enabled = True
        Me.Button4.Location = New System.Drawing.Point(860, 466)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 25)
        Me.Button4.TabIndex = 88
        Me.Button4.Text = "Nuevo"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(860, 496)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 25)
        Me.Button3.TabIndex = 93
        Me.Button3.Text = "Eliminar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Enabled = True
        Me.Button2.Location = New System.Drawing.Point(860, 526)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 25)
        Me.Button2.TabIndex = 99
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(760, 560)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(190, 60)
        Me.TextBox1.TabIndex = 108
        '
        'txttotalanterior
        '
        Me.txttotalanterior.Location = New System.Drawing.Point(760, 630)
        Me.txttotalanterior.Name = "txttotalanterior"
        Me.txttotalanterior.Size = New System.Drawing.Size(80, 20)
        Me.txttotalanterior.TabIndex = 121
        Me.txttotalanterior.Visible = False
        '
        'txtusuarioanterior
        '
        Me.txtusuarioanterior.Location = New System.Drawing.Point(850, 630)
        Me.txtusuarioanterior.Name = "txtusuarioanterior"
        Me.txtusuarioanterior.Size = New System.Drawing.Size(80, 20)
        Me.txtusuarioanterior.TabIndex = 122
        Me.txtusuarioanterior.Visible = False
        '
        'groupguiaremision
        '
        Me.groupguiaremision.Controls.Add(Me.Button25)
        Me.groupguiaremision.Controls.Add(Me.txtplacas)
        Me.groupguiaremision.Controls.Add(Me.Label59)
        Me.groupguiaremision.Controls.Add(Me.txttransnombre)
        Me.groupguiaremision.Controls.Add(Me.Label57)
        Me.groupguiaremision.Controls.Add(Me.txttransruc)
        Me.groupguiaremision.Controls.Add(Me.Label58)
        Me.groupguiaremision.Controls.Add(Me.Label56)
        Me.groupguiaremision.Controls.Add(Me.txtpuntollegada)
        Me.groupguiaremision.Controls.Add(Me.Label55)
        Me.groupguiaremision.Controls.Add(Me.txtpuntopartida)
        Me.groupguiaremision.Controls.Add(Me.Label54)
        Me.groupguiaremision.Controls.Add(Me.txtmotivo)
        Me.groupguiaremision.Controls.Add(Me.Label53)
        Me.groupguiaremision.Controls.Add(Me.dtfechafin)
        Me.groupguiaremision.Controls.Add(Me.Label52)
        Me.groupguiaremision.Controls.Add(Me.dtfechainicio)
        Me.groupguiaremision.Controls.Add(Me.Label51)
        Me.groupguiaremision.Controls.Add(Me.dtfechaemiteguia)
        Me.groupguiaremision.Controls.Add(Me.Label50)
        Me.groupguiaremision.Controls.Add(Me.txtnumguia)
        Me.groupguiaremision.Controls.Add(Me.Label49)
        Me.groupguiaremision.Location = New System.Drawing.Point(300, 150)
        Me.groupguiaremision.Name = "groupguiaremision"
        Me.groupguiaremision.Size = New System.Drawing.Size(560, 170)
        Me.groupguiaremision.TabIndex = 53
        Me.groupguiaremision.Text = "Guía de remisión"
        Me.groupguiaremision.Visible = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 21)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(50, 13)
        Me.Label49.TabIndex = 0
        Me.Label49.Text = "N. Guía"
        '
        'txtnumguia
        '
        Me.txtnumguia.Location = New System.Drawing.Point(58, 18)
        Me.txtnumguia.Name = "txtnumguia"
        Me.txtnumguia.Size = New System.Drawing.Size(140, 20)
        Me.txtnumguia.TabIndex = 1
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(206, 21)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(86, 13)
        Me.Label50.TabIndex = 2
        Me.Label50.Text = "Fecha emisión"
        '
        'dtfechaemiteguia
        '
        Me.dtfechaemiteguia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfechaemiteguia.Location = New System.Drawing.Point(294, 18)
        Me.dtfechaemiteguia.Name = "dtfechaemiteguia"
        Me.dtfechaemiteguia.Size = New System.Drawing.Size(95, 20)
        Me.dtfechaemiteguia.TabIndex = 3
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 45)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(98, 13)
        Me.Label51.TabIndex = 5
        Me.Label51.Text = "Inicio traslado"
        '
        'dtfechainicio
        '
        Me.dtfechainicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfechainicio.Location = New System.Drawing.Point(106, 42)
        Me.dtfechainicio.Name = "dtfechainicio"
        Me.dtfechainicio.Size = New System.Drawing.Size(95, 20)
        Me.dtfechainicio.TabIndex = 6
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(209, 45)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(80, 13)
        Me.Label52.TabIndex = 7
        Me.Label52.Text = "Fin traslado"
        '
        'dtfechafin
        '
        Me.dtfechafin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfechafin.Location = New System.Drawing.Point(291, 42)
        Me.dtfechafin.Name = "dtfechafin"
        Me.dtfechafin.Size = New System.Drawing.Size(95, 20)
        Me.dtfechafin.TabIndex = 8
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 69)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(44, 13)
        Me.Label53.TabIndex = 9
        Me.Label53.Text = "Motivo"
        '
        'txtmotivo
        '
        Me.txtmotivo.Location = New System.Drawing.Point(52, 66)
        Me.txtmotivo.Name = "txtmotivo"
        Me.txtmotivo.Size = New System.Drawing.Size(420, 20)
        Me.txtmotivo.TabIndex = 10
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 93)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(86, 13)
        Me.Label54.TabIndex = 11
        Me.Label54.Text = "Punto partida"
        '
        'txtpuntopartida
        '
        Me.txtpuntopartida.Location = New System.Drawing.Point(94, 90)
        Me.txtpuntopartida.Name = "txtpuntopartida"
        Me.txtpuntopartida.Size = New System.Drawing.Size(160, 20)
        Me.txtpuntopartida.TabIndex = 12
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(262, 93)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(86, 13)
        Me.Label55.TabIndex = 13
        Me.Label55.Text = "Punto llegada"
        '
        'txtpuntollegada
        '
        Me.txtpuntollegada.Location = New System.Drawing.Point(350, 90)
        Me.txtpuntollegada.Name = "txtpuntollegada"
        Me.txtpuntollegada.Size = New System.Drawing.Size(160, 20)
        Me.txtpuntollegada.TabIndex = 14
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(6, 117)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(86, 13)
        Me.Label56.TabIndex = 15
        Me.Label56.Text = "Transportista"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(6, 135)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(26, 13)
        Me.Label58.TabIndex = 16
        Me.Label58.Text = "RUC"
        '
        'txttransruc
        '
        Me.txttransruc.Location = New System.Drawing.Point(34, 132)
        Me.txttransruc.Name = "txttransruc"
        Me.txttransruc.Size = New System.Drawing.Size(110, 20)
        Me.txttransruc.TabIndex = 17
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(152, 135)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(44, 13)
        Me.Label57.TabIndex = 18
        Me.Label57.Text = "Nombre"
        '
        'txttransnombre
        '
        Me.txttransnombre.Location = New System.Drawing.Point(198, 132)
        Me.txttransnombre.Name = "txttransnombre"
        Me.txttransnombre.Size = New System.Drawing.Size(170, 20)
        Me.txttransnombre.TabIndex = 19
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(376, 135)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(44, 13)
        Me.Label59.TabIndex = 20
        Me.Label59.Text = "Placas"
        '
        'txtplacas
        '
        Me.txtplacas.Location = New System.Drawing.Point(422, 132)
        Me.txtplacas.Name = "txtplacas"
        Me.txtplacas.Size = New System.Drawing.Size(70, 20)
        Me.txtplacas.TabIndex = 21
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(470, 18)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(80, 23)
        Me.Button25.TabIndex = 4
        Me.Button25.Text = "Ocultar"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'TabControl
        '
        Me.TabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Location = New System.Drawing.Point(6, 30)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.Size = New System.Drawing.Size(948, 350)
        Me.TabControl.TabIndex = 12
        Me.TabControl.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button16)
        Me.TabPage1.Controls.Add(Me.Button14)
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.chkmodificadas)
        Me.TabPage1.Controls.Add(Me.cmbmes)
        Me.TabPage1.Controls.Add(Me.Label71)
        Me.TabPage1.Controls.Add(Me.dthasta)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.dtdesde)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(940, 324)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Por fecha"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Button18)
        Me.TabPage2.Controls.Add(Me.Button17)
        Me.TabPage2.Controls.Add(Me.DataGridView2)
        Me.TabPage2.Controls.Add(Me.Button11)
        Me.TabPage2.Controls.Add(Me.txtnombreproveedor)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.txtproveedor)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(940, 324)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Por cliente"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button8)
        Me.TabPage3.Controls.Add(Me.Button20)
        Me.TabPage3.Controls.Add(Me.Button19)
        Me.TabPage3.Controls.Add(Me.DataGridView3)
        Me.TabPage3.Controls.Add(Me.Button12)
        Me.TabPage3.Controls.Add(Me.txthasta)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.txtdesde)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(940, 324)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Por número"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button9)
        Me.TabPage4.Controls.Add(Me.Button22)
        Me.TabPage4.Controls.Add(Me.Button21)
        Me.TabPage4.Controls.Add(Me.DataGridView4)
        Me.TabPage4.Controls.Add(Me.Button13)
        Me.TabPage4.Controls.Add(Me.txtdescripcionprod)
        Me.TabPage4.Controls.Add(Me.Label45)
        Me.TabPage4.Controls.Add(Me.Label44)
        Me.TabPage4.Controls.Add(Me.txtcodigo)
        Me.TabPage4.Controls.Add(Me.Label46)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(940, 324)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Por producto"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 9)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(38, 13)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Desde"
        '
        'dtdesde
        '
        Me.dtdesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtdesde.Location = New System.Drawing.Point(46, 6)
        Me.dtdesde.Name = "dtdesde"
        Me.dtdesde.Size = New System.Drawing.Size(95, 20)
        Me.dtdesde.TabIndex = 1
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(149, 9)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(38, 13)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Hasta"
        '
        'dthasta
        '
        Me.dthasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dthasta.Location = New System.Drawing.Point(189, 6)
        Me.dthasta.Name = "dthasta"
        Me.dthasta.Size = New System.Drawing.Size(95, 20)
        Me.dthasta.TabIndex = 3
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(292, 9)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(26, 13)
        Me.Label71.TabIndex = 4
        Me.Label71.Text = "Mes"
        '
        'cmbmes
        '
        Me.cmbmes.FormattingEnabled = True
        Me.cmbmes.Items.AddRange(New Object() {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"})
        Me.cmbmes.Location = New System.Drawing.Point(320, 6)
        Me.cmbmes.Name = "cmbmes"
        Me.cmbmes.Size = New System.Drawing.Size(110, 21)
        Me.cmbmes.TabIndex = 5
        '
        'chkmodificadas
        '
        Me.chkmodificadas.Location = New System.Drawing.Point(438, 6)
        Me.chkmodificadas.Name = "chkmodificadas"
        Me.chkmodificadas.Size = New System.Drawing.Size(110, 17)
        Me.chkmodificadas.TabIndex = 6
        Me.chkmodificadas.Text = "Modificadas"
        Me.chkmodificadas.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(556, 6)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(80, 23)
        Me.Button10.TabIndex = 7
        Me.Button10.Text = "Presentar"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 9)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(26, 13)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Ruc"
        '
        'txtproveedor
        '
        Me.txtproveedor.Location = New System.Drawing.Point(34, 6)
        Me.txtproveedor.Name = "txtproveedor"
        Me.txtproveedor.Size = New System.Drawing.Size(110, 20)
        Me.txtproveedor.TabIndex = 1
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(152, 9)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(20, 13)
        Me.Label39.TabIndex = 2
        Me.Label39.Text = "F1"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(174, 9)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(44, 13)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Nombre"
        '
        'txtnombreproveedor
        '
        Me.txtnombreproveedor.Location = New System.Drawing.Point(220, 6)
        Me.txtnombreproveedor.Name = "txtnombreproveedor"
        Me.txtnombreproveedor.Size = New System.Drawing.Size(250, 20)
        Me.txtnombreproveedor.TabIndex = 4
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(478, 6)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(80, 23)
        Me.Button11.TabIndex = 5
        Me.Button11.Text = "Presentar"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 9)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(38, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Desde"
        '
        'txtdesde
        '
        Me.txtdesde.Location = New System.Drawing.Point(46, 6)
        Me.txtdesde.Name = "txtdesde"
        Me.txtdesde.Size = New System.Drawing.Size(110, 20)
        Me.txtdesde.TabIndex = 1
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(164, 9)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(38, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Hasta"
        '
        'txthasta
        '
        Me.txthasta.Location = New System.Drawing.Point(204, 6)
        Me.txthasta.Name = "txthasta"
        Me.txthasta.Size = New System.Drawing.Size(110, 20)
        Me.txthasta.TabIndex = 3
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(322, 6)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(80, 23)
        Me.Button12.TabIndex = 4
        Me.Button12.Text = "Presentar"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 9)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(44, 13)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Código"
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(52, 6)
        Me.txtcodigo.Name = "txtcodigo"
        Me.txtcodigo.Size = New System.Drawing.Size(110, 20)
        Me.txtcodigo.TabIndex = 1
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(170, 9)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(20, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "F1"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(192, 9)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(74, 13)
        Me.Label45.TabIndex = 3
        Me.Label45.Text = "Descripción"
        '
        'txtdescripcionprod
        '
        Me.txtdescripcionprod.Location = New System.Drawing.Point(268, 6)
        Me.txtdescripcionprod.Name = "txtdescripcionprod"
        Me.txtdescripcionprod.Size = New System.Drawing.Size(250, 20)
        Me.txtdescripcionprod.TabIndex = 4
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(526, 6)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(80, 23)
        Me.Button13.TabIndex = 5
        Me.Button13.Text = "Presentar"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 34)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(926, 250)
        Me.DataGridView1.TabIndex = 8
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(6, 290)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(100, 23)
        Me.Button14.TabIndex = 9
        Me.Button14.Text = "Reimpresión"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(114, 290)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(110, 23)
        Me.Button16.TabIndex = 10
        Me.Button16.Text = "Visualizar Diario"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(232, 290)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 23)
        Me.Button6.TabIndex = 11
        Me.Button6.Text = "Ocultar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(6, 34)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(926, 250)
        Me.DataGridView2.TabIndex = 6
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(6, 290)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(100, 23)
        Me.Button17.TabIndex = 7
        Me.Button17.Text = "Reimpresión"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(114, 290)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(110, 23)
        Me.Button18.TabIndex = 8
        Me.Button18.Text = "Visualizar Diario"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(232, 290)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 23)
        Me.Button7.TabIndex = 9
        Me.Button7.Text = "Ocultar"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(6, 34)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.Size = New System.Drawing.Size(926, 250)
        Me.DataGridView3.TabIndex = 5
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(6, 290)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(100, 23)
        Me.Button19.TabIndex = 6
        Me.Button19.Text = "Reimpresión"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(114, 290)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(110, 23)
        Me.Button20.TabIndex = 7
        Me.Button20.Text = "Visualizar Diario"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(232, 290)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(80, 23)
        Me.Button8.TabIndex = 8
        Me.Button8.Text = "Ocultar"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(6, 34)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.Size = New System.Drawing.Size(926, 250)
        Me.DataGridView4.TabIndex = 6
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(6, 290)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(100, 23)
        Me.Button21.TabIndex = 7
        Me.Button21.Text = "Reimpresión"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(114, 290)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(110, 23)
        Me.Button22.TabIndex = 8
        Me.Button22.Text = "Visualizar Diario"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(232, 290)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 23)
        Me.Button9.TabIndex = 9
        Me.Button9.Text = "Ocultar"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'FrmVentaNuevo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 700)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.groupguiaremision)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.textodescripcion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtnumero)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtfecha)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.cmbtipodoc)
        Me.Controls.Add(Me.chkparafacturar)
        Me.Controls.Add(Me.chkconguia)
        Me.Controls.Add(Me.chkvisibleguia)
        Me.Controls.Add(Me.lbleliminado)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtconcepto)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.txtvendedor)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.txttipoflujo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtruc)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.btncartera)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.LBLTOTALNC)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtdir)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txttelf)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.txtanticipo)
        Me.Controls.Add(Me.TXTANTICIPONUMERO)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.txtdocaduanero)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.txtcodigoestablecimiento)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.txtruta)
        Me.Controls.Add(Me.chkseleccNE)
        Me.Controls.Add(Me.optpvp)
        Me.Controls.Add(Me.optpreciomay)
        Me.Controls.Add(Me.optprecio3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtporcrenta)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.txtvalorretrenta)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtporciva)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.txtvalorretiva)
        Me.Controls.Add(Me.lbl_codigo_detalle)
        Me.Controls.Add(Me.lbl_detalle)
        Me.Controls.Add(Me.g)
        Me.Controls.Add(Me.picCaptura)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.lblcant)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.Button35)
        Me.Controls.Add(Me.Button34)
        Me.Controls.Add(Me.Button36)
        Me.Controls.Add(Me.Button37)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button33)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.btn_SEI)
        Me.Controls.Add(Me.btn_SEI_seleccion)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me.Button29)
        Me.Controls.Add(Me.Button38)
        Me.Controls.Add(Me.Button30)
        Me.Controls.Add(Me.Button31)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtsubtotal)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtdescuentoporc)
        Me.Controls.Add(Me.txtdescuento)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtiva0)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.txtivaporc)
        Me.Controls.Add(Me.txtiva)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txtvaloriva)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.txttransporte)
        Me.Controls.Add(Me.Label73)
        Me.Controls.Add(Me.txtpropinaporcentaje)
        Me.Controls.Add(Me.txtpropina)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txttotal)
        Me.Controls.Add(Me.lbldescuento)
        Me.Controls.Add(Me.TXTDESC0)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cmbtipopago)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cmbplazo)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtcontado)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtcredito)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtcheque)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtnumcheque)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtbanco)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.txttipopagosri)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.grillatipopagosri)
        Me.Controls.Add(Me.frameTarjeta)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.txttotalanterior)
        Me.Controls.Add(Me.txtusuarioanterior)
        Me.KeyPreview = True
        Me.Name = "FrmVentaNuevo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Ventas"
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.groupguiaremision.ResumeLayout(False)
        Me.groupguiaremision.PerformLayout()
        Me.frameTarjeta.ResumeLayout(False)
        Me.frameTarjeta.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.g, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCaptura, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grillatipopagosri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
