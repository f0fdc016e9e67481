<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCliNuevo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>1 = opened from a sale to create the customer whose ID is already in txtci.</summary>
    Public clicrear As Integer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtci = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.CMBTIPOID = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtrazonsocial = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdireccion = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txttelefono = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txttelefono2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtfax = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcelular = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.CMBCORREOS = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtestado = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtprovincia = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtciudad = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtcuentacontable = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtdescuentoporc = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtRENTA = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TXTIVA = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cmbparterel = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtplazo = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtcupomaximocredito = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cmbsexo = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cmbestadocivil = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TXTCODPROVINCIA = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TXTCODCANTON = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TXTCODPARROQUIA = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblregistros = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.TabStop = False
        Me.Label1.Text = "Cédula / RUC"
        '
        'txtci
        '
        Me.txtci.Location = New System.Drawing.Point(145, 20)
        Me.txtci.Name = "txtci"
        Me.txtci.Size = New System.Drawing.Size(150, 20)
        Me.txtci.TabIndex = 0
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(305, 23)
        Me.Label34.Name = "Label34"
        Me.Label34.TabStop = False
        Me.Label34.Text = "Tipo ID"
        '
        'CMBTIPOID
        '
        Me.CMBTIPOID.FormattingEnabled = True
        Me.CMBTIPOID.Items.AddRange(New Object() {"CEDULA", "RUC", "PASAPORTE"})
        Me.CMBTIPOID.Location = New System.Drawing.Point(360, 20)
        Me.CMBTIPOID.Name = "CMBTIPOID"
        Me.CMBTIPOID.Size = New System.Drawing.Size(110, 21)
        Me.CMBTIPOID.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.TabStop = False
        Me.Label2.Text = "Nombre"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(145, 48)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(340, 20)
        Me.txtnombre.TabIndex = 2
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(12, 79)
        Me.Label40.Name = "Label40"
        Me.Label40.TabStop = False
        Me.Label40.Text = "Razón social"
        '
        'txtrazonsocial
        '
        Me.txtrazonsocial.Location = New System.Drawing.Point(145, 76)
        Me.txtrazonsocial.Name = "txtrazonsocial"
        Me.txtrazonsocial.Size = New System.Drawing.Size(340, 20)
        Me.txtrazonsocial.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.TabStop = False
        Me.Label3.Text = "Dirección"
        '
        'txtdireccion
        '
        Me.txtdireccion.Location = New System.Drawing.Point(145, 104)
        Me.txtdireccion.Name = "txtdireccion"
        Me.txtdireccion.Size = New System.Drawing.Size(340, 20)
        Me.txtdireccion.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.TabStop = False
        Me.Label4.Text = "Teléfono"
        '
        'txttelefono
        '
        Me.txttelefono.Location = New System.Drawing.Point(145, 132)
        Me.txttelefono.Name = "txttelefono"
        Me.txttelefono.Size = New System.Drawing.Size(150, 20)
        Me.txttelefono.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 163)
        Me.Label5.Name = "Label5"
        Me.Label5.TabStop = False
        Me.Label5.Text = "Teléfono 2"
        '
        'txttelefono2
        '
        Me.txttelefono2.Location = New System.Drawing.Point(145, 160)
        Me.txttelefono2.Name = "txttelefono2"
        Me.txttelefono2.Size = New System.Drawing.Size(150, 20)
        Me.txttelefono2.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 191)
        Me.Label6.Name = "Label6"
        Me.Label6.TabStop = False
        Me.Label6.Text = "Fax"
        '
        'txtfax
        '
        Me.txtfax.Location = New System.Drawing.Point(145, 188)
        Me.txtfax.Name = "txtfax"
        Me.txtfax.Size = New System.Drawing.Size(150, 20)
        Me.txtfax.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 219)
        Me.Label7.Name = "Label7"
        Me.Label7.TabStop = False
        Me.Label7.Text = "Celular"
        '
        'txtcelular
        '
        Me.txtcelular.Location = New System.Drawing.Point(145, 216)
        Me.txtcelular.Name = "txtcelular"
        Me.txtcelular.Size = New System.Drawing.Size(150, 20)
        Me.txtcelular.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 247)
        Me.Label8.Name = "Label8"
        Me.Label8.TabStop = False
        Me.Label8.Text = "E-mail"
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(145, 244)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(200, 20)
        Me.txtemail.TabIndex = 9
        '
        'CMBCORREOS
        '
        Me.CMBCORREOS.FormattingEnabled = True
        Me.CMBCORREOS.Items.AddRange(New Object() {"@hotmail.com", "@hotmail.es", "@yahoo.es", "@gmail.com", "@outlook.com"})
        Me.CMBCORREOS.Location = New System.Drawing.Point(350, 244)
        Me.CMBCORREOS.Name = "CMBCORREOS"
        Me.CMBCORREOS.Size = New System.Drawing.Size(135, 21)
        Me.CMBCORREOS.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 275)
        Me.Label9.Name = "Label9"
        Me.Label9.TabStop = False
        Me.Label9.Text = "Estado"
        '
        'txtestado
        '
        Me.txtestado.Location = New System.Drawing.Point(145, 272)
        Me.txtestado.Name = "txtestado"
        Me.txtestado.Size = New System.Drawing.Size(200, 20)
        Me.txtestado.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 303)
        Me.Label10.Name = "Label10"
        Me.Label10.TabStop = False
        Me.Label10.Text = "Provincia"
        '
        'txtprovincia
        '
        Me.txtprovincia.Location = New System.Drawing.Point(145, 300)
        Me.txtprovincia.Name = "txtprovincia"
        Me.txtprovincia.Size = New System.Drawing.Size(200, 20)
        Me.txtprovincia.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 331)
        Me.Label11.Name = "Label11"
        Me.Label11.TabStop = False
        Me.Label11.Text = "Ciudad"
        '
        'txtciudad
        '
        Me.txtciudad.Location = New System.Drawing.Point(145, 328)
        Me.txtciudad.Name = "txtciudad"
        Me.txtciudad.Size = New System.Drawing.Size(200, 20)
        Me.txtciudad.TabIndex = 13
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(510, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.TabStop = False
        Me.Label28.Text = "Cuenta contable"
        '
        'txtcuentacontable
        '
        Me.txtcuentacontable.Location = New System.Drawing.Point(655, 20)
        Me.txtcuentacontable.Name = "txtcuentacontable"
        Me.txtcuentacontable.Size = New System.Drawing.Size(150, 20)
        Me.txtcuentacontable.TabIndex = 14
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(810, 23)
        Me.Label29.Name = "Label29"
        Me.Label29.TabStop = False
        Me.Label29.Text = "(cuenta por cobrar)"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(510, 51)
        Me.Label36.Name = "Label36"
        Me.Label36.TabStop = False
        Me.Label36.Text = "% Descuento"
        '
        'txtdescuentoporc
        '
        Me.txtdescuentoporc.Location = New System.Drawing.Point(655, 48)
        Me.txtdescuentoporc.Name = "txtdescuentoporc"
        Me.txtdescuentoporc.Size = New System.Drawing.Size(80, 20)
        Me.txtdescuentoporc.TabIndex = 15
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(510, 79)
        Me.Label37.Name = "Label37"
        Me.Label37.TabStop = False
        Me.Label37.Text = "% Retención renta"
        '
        'txtRENTA
        '
        Me.txtRENTA.Location = New System.Drawing.Point(655, 76)
        Me.txtRENTA.Name = "txtRENTA"
        Me.txtRENTA.Size = New System.Drawing.Size(80, 20)
        Me.txtRENTA.TabIndex = 16
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(510, 107)
        Me.Label38.Name = "Label38"
        Me.Label38.TabStop = False
        Me.Label38.Text = "% Retención IVA"
        '
        'TXTIVA
        '
        Me.TXTIVA.Location = New System.Drawing.Point(655, 104)
        Me.TXTIVA.Name = "TXTIVA"
        Me.TXTIVA.Size = New System.Drawing.Size(80, 20)
        Me.TXTIVA.TabIndex = 17
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(510, 135)
        Me.Label39.Name = "Label39"
        Me.Label39.TabStop = False
        Me.Label39.Text = "Parte relacionada"
        '
        'cmbparterel
        '
        Me.cmbparterel.FormattingEnabled = True
        Me.cmbparterel.Items.AddRange(New Object() {"SI", "NO"})
        Me.cmbparterel.Location = New System.Drawing.Point(655, 132)
        Me.cmbparterel.Name = "cmbparterel"
        Me.cmbparterel.Size = New System.Drawing.Size(100, 21)
        Me.cmbparterel.TabIndex = 18
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(510, 163)
        Me.Label41.Name = "Label41"
        Me.Label41.TabStop = False
        Me.Label41.Text = "Plazo (días)"
        '
        'txtplazo
        '
        Me.txtplazo.Location = New System.Drawing.Point(655, 160)
        Me.txtplazo.Name = "txtplazo"
        Me.txtplazo.Size = New System.Drawing.Size(80, 20)
        Me.txtplazo.TabIndex = 19
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(510, 191)
        Me.Label42.Name = "Label42"
        Me.Label42.TabStop = False
        Me.Label42.Text = "Cupo máximo de crédito"
        '
        'txtcupomaximocredito
        '
        Me.txtcupomaximocredito.Location = New System.Drawing.Point(655, 188)
        Me.txtcupomaximocredito.Name = "txtcupomaximocredito"
        Me.txtcupomaximocredito.Size = New System.Drawing.Size(100, 20)
        Me.txtcupomaximocredito.TabIndex = 20
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(510, 219)
        Me.Label43.Name = "Label43"
        Me.Label43.TabStop = False
        Me.Label43.Text = "Sexo"
        '
        'cmbsexo
        '
        Me.cmbsexo.FormattingEnabled = True
        Me.cmbsexo.Items.AddRange(New Object() {"M", "F"})
        Me.cmbsexo.Location = New System.Drawing.Point(655, 216)
        Me.cmbsexo.Name = "cmbsexo"
        Me.cmbsexo.Size = New System.Drawing.Size(100, 21)
        Me.cmbsexo.TabIndex = 21
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(510, 247)
        Me.Label44.Name = "Label44"
        Me.Label44.TabStop = False
        Me.Label44.Text = "Estado civil"
        '
        'cmbestadocivil
        '
        Me.cmbestadocivil.FormattingEnabled = True
        Me.cmbestadocivil.Items.AddRange(New Object() {"Soltero", "Casado", "Divorciado", "Viudo", ""})
        Me.cmbestadocivil.Location = New System.Drawing.Point(655, 244)
        Me.cmbestadocivil.Name = "cmbestadocivil"
        Me.cmbestadocivil.Size = New System.Drawing.Size(120, 21)
        Me.cmbestadocivil.TabIndex = 22
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(510, 275)
        Me.Label45.Name = "Label45"
        Me.Label45.TabStop = False
        Me.Label45.Text = "Cód. provincia (F1)"
        '
        'TXTCODPROVINCIA
        '
        Me.TXTCODPROVINCIA.Location = New System.Drawing.Point(655, 272)
        Me.TXTCODPROVINCIA.Name = "TXTCODPROVINCIA"
        Me.TXTCODPROVINCIA.Size = New System.Drawing.Size(80, 20)
        Me.TXTCODPROVINCIA.TabIndex = 23
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(510, 303)
        Me.Label46.Name = "Label46"
        Me.Label46.TabStop = False
        Me.Label46.Text = "Cód. cantón (F1)"
        '
        'TXTCODCANTON
        '
        Me.TXTCODCANTON.Location = New System.Drawing.Point(655, 300)
        Me.TXTCODCANTON.Name = "TXTCODCANTON"
        Me.TXTCODCANTON.Size = New System.Drawing.Size(80, 20)
        Me.TXTCODCANTON.TabIndex = 24
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(510, 331)
        Me.Label47.Name = "Label47"
        Me.Label47.TabStop = False
        Me.Label47.Text = "Cód. parroquia (F1)"
        '
        'TXTCODPARROQUIA
        '
        Me.TXTCODPARROQUIA.Location = New System.Drawing.Point(655, 328)
        Me.TXTCODPARROQUIA.Name = "TXTCODPARROQUIA"
        Me.TXTCODPARROQUIA.Size = New System.Drawing.Size(80, 20)
        Me.TXTCODPARROQUIA.TabIndex = 25
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(12, 374)
        Me.Label35.Name = "Label35"
        Me.Label35.TabStop = False
        Me.Label35.Text = "F12 guarda el registro; F1 en Cédula / RUC lista los clientes"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(420, 366)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 28)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(515, 366)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 28)
        Me.Button4.TabIndex = 27
        Me.Button4.Text = "Nuevo"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(610, 366)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 28)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "Eliminar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(705, 366)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(90, 28)
        Me.Button6.TabIndex = 29
        Me.Button6.Text = "Modificar RUC/CI"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(800, 366)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(90, 28)
        Me.Button7.TabIndex = 30
        Me.Button7.Text = "Datos de ejemplo"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(895, 366)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 28)
        Me.Button2.TabIndex = 31
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 406)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(960, 250)
        Me.DataGridView1.TabIndex = 32
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 664)
        Me.Label12.Name = "Label12"
        Me.Label12.TabStop = False
        Me.Label12.Text = "Registros:"
        '
        'lblregistros
        '
        Me.lblregistros.AutoSize = True
        Me.lblregistros.Location = New System.Drawing.Point(85, 664)
        Me.lblregistros.Name = "lblregistros"
        Me.lblregistros.TabStop = False
        Me.lblregistros.Text = "0"
        '
        'FrmCliNuevo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 691)
        Me.Controls.Add(Me.lblregistros)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.TXTCODPARROQUIA)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.TXTCODCANTON)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.TXTCODPROVINCIA)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.cmbestadocivil)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.cmbsexo)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.txtcupomaximocredito)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.txtplazo)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.cmbparterel)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.TXTIVA)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.txtRENTA)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.txtdescuentoporc)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.txtcuentacontable)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtciudad)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtprovincia)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtestado)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CMBCORREOS)
        Me.Controls.Add(Me.txtemail)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtcelular)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtfax)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txttelefono2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txttelefono)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtdireccion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtrazonsocial)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CMBTIPOID)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.txtci)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "FrmCliNuevo"
        Me.Text = "Clientes"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtcuentacontable As System.Windows.Forms.TextBox
    Friend WithEvents txtestado As System.Windows.Forms.TextBox
    Friend WithEvents txtprovincia As System.Windows.Forms.TextBox
    Friend WithEvents txtciudad As System.Windows.Forms.TextBox
    Friend WithEvents txtfax As System.Windows.Forms.TextBox
    Friend WithEvents txtcelular As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblregistros As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
