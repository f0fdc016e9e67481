Partial Class FrmHerrParam
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.Label145.Location = New System.Drawing.Point(456, 265)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(21, 13)
        Me.Label145.TabIndex = 113
        Me.Label145.Text = "F1"
        '
        'txtctacostomanoobra
        '
        Me.txtctacostomanoobra.BackColor = System.Drawing.SystemColors.Info
        Me.txtctacostomanoobra.Location = New System.Drawing.Point(347, 262)
        Me.txtctacostomanoobra.Name = "txtctacostomanoobra"
        Me.txtctacostomanoobra.Size = New System.Drawing.Size(103, 20)
        Me.txtctacostomanoobra.TabIndex = 112
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.ForeColor = System.Drawing.Color.Black
        Me.Label146.Location = New System.Drawing.Point(123, 265)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(130, 13)
        Me.Label146.TabIndex = 111
        Me.Label146.Text = "Gastos Mano de Obra"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.ForeColor = System.Drawing.Color.Black
        Me.Label144.Location = New System.Drawing.Point(456, 239)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(21, 13)
        Me.Label144.TabIndex = 110
        Me.Label144.Text = "F1"
        '
        'txtctaproductosenproceso
        '
        Me.txtctaproductosenproceso.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaproductosenproceso.Location = New System.Drawing.Point(347, 236)
        Me.txtctaproductosenproceso.Name = "txtctaproductosenproceso"
        Me.txtctaproductosenproceso.Size = New System.Drawing.Size(103, 20)
        Me.txtctaproductosenproceso.TabIndex = 109
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.ForeColor = System.Drawing.Color.Black
        Me.Label143.Location = New System.Drawing.Point(123, 239)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(176, 13)
        Me.Label143.TabIndex = 108
        Me.Label143.Text = "Cuenta Productos en Proceso"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Black
        Me.Label106.Location = New System.Drawing.Point(456, 148)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(21, 13)
        Me.Label106.TabIndex = 107
        Me.Label106.Text = "F1"
        '
        'lblf1
        '
        Me.lblf1.AutoSize = True
        Me.lblf1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblf1.ForeColor = System.Drawing.Color.Black
        Me.lblf1.Location = New System.Drawing.Point(456, 122)
        Me.lblf1.Name = "lblf1"
        Me.lblf1.Size = New System.Drawing.Size(21, 13)
        Me.lblf1.TabIndex = 106
        Me.lblf1.Text = "F1"
        '
        'txtctafaltantmerc
        '
        Me.txtctafaltantmerc.BackColor = System.Drawing.SystemColors.Info
        Me.txtctafaltantmerc.Location = New System.Drawing.Point(347, 197)
        Me.txtctafaltantmerc.Name = "txtctafaltantmerc"
        Me.txtctafaltantmerc.Size = New System.Drawing.Size(103, 20)
        Me.txtctafaltantmerc.TabIndex = 105
        Me.txtctafaltantmerc.Visible = False
        '
        'lblctafaltmerc
        '
        Me.lblctafaltmerc.AutoSize = True
        Me.lblctafaltmerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblctafaltmerc.ForeColor = System.Drawing.Color.Black
        Me.lblctafaltmerc.Location = New System.Drawing.Point(123, 197)
        Me.lblctafaltmerc.Name = "lblctafaltmerc"
        Me.lblctafaltmerc.Size = New System.Drawing.Size(188, 13)
        Me.lblctafaltmerc.TabIndex = 104
        Me.lblctafaltmerc.Text = "Cuenta Faltante de Mercaderias"
        Me.lblctafaltmerc.Visible = False
        '
        'txtctasobrantemerc
        '
        Me.txtctasobrantemerc.BackColor = System.Drawing.SystemColors.Info
        Me.txtctasobrantemerc.Location = New System.Drawing.Point(347, 171)
        Me.txtctasobrantemerc.Name = "txtctasobrantemerc"
        Me.txtctasobrantemerc.Size = New System.Drawing.Size(103, 20)
        Me.txtctasobrantemerc.TabIndex = 103
        Me.txtctasobrantemerc.Visible = False
        '
        'lblctasobrmerc
        '
        Me.lblctasobrmerc.AutoSize = True
        Me.lblctasobrmerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblctasobrmerc.ForeColor = System.Drawing.Color.Black
        Me.lblctasobrmerc.Location = New System.Drawing.Point(123, 171)
        Me.lblctasobrmerc.Name = "lblctasobrmerc"
        Me.lblctasobrmerc.Size = New System.Drawing.Size(175, 13)
        Me.lblctasobrmerc.TabIndex = 102
        Me.lblctasobrmerc.Text = "Cuenta Sobrante Mercaderias"
        Me.lblctasobrmerc.Visible = False
        '
        'txtctacostoventas
        '
        Me.txtctacostoventas.BackColor = System.Drawing.SystemColors.Info
        Me.txtctacostoventas.Location = New System.Drawing.Point(347, 145)
        Me.txtctacostoventas.Name = "txtctacostoventas"
        Me.txtctacostoventas.Size = New System.Drawing.Size(103, 20)
        Me.txtctacostoventas.TabIndex = 101
        '
        'lblctacostvtas
        '
        Me.lblctacostvtas.AutoSize = True
        Me.lblctacostvtas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblctacostvtas.ForeColor = System.Drawing.Color.Black
        Me.lblctacostvtas.Location = New System.Drawing.Point(123, 145)
        Me.lblctacostvtas.Name = "lblctacostvtas"
        Me.lblctacostvtas.Size = New System.Drawing.Size(126, 13)
        Me.lblctacostvtas.TabIndex = 100
        Me.lblctacostvtas.Text = "Cuenta Costo Ventas"
        '
        'txtctainvmerc
        '
        Me.txtctainvmerc.BackColor = System.Drawing.SystemColors.Info
        Me.txtctainvmerc.Location = New System.Drawing.Point(347, 119)
        Me.txtctainvmerc.Name = "txtctainvmerc"
        Me.txtctainvmerc.Size = New System.Drawing.Size(103, 20)
        Me.txtctainvmerc.TabIndex = 99
        '
        'lblctainvmerc
        '
        Me.lblctainvmerc.AutoSize = True
        Me.lblctainvmerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblctainvmerc.ForeColor = System.Drawing.Color.Black
        Me.lblctainvmerc.Location = New System.Drawing.Point(123, 119)
        Me.lblctainvmerc.Name = "lblctainvmerc"
        Me.lblctainvmerc.Size = New System.Drawing.Size(146, 13)
        Me.lblctainvmerc.TabIndex = 98
        Me.lblctainvmerc.Text = "Cuenta Inv. Mercaderias"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(231, 12)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(128, 13)
        Me.Label81.TabIndex = 88
        Me.Label81.Text = "Costeo del Inventario"
        '
        'OptUltPre
        '
        Me.OptUltPre.AutoSize = True
        Me.OptUltPre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptUltPre.ForeColor = System.Drawing.Color.Black
        Me.OptUltPre.Location = New System.Drawing.Point(234, 40)
        Me.OptUltPre.Name = "OptUltPre"
        Me.OptUltPre.Size = New System.Drawing.Size(100, 17)
        Me.OptUltPre.TabIndex = 87
        Me.OptUltPre.Text = "Ultimo Precio"
        Me.OptUltPre.UseVisualStyleBackColor = True
        '
        'OptPrePro
        '
        Me.OptPrePro.AutoSize = True
        Me.OptPrePro.Checked = True
        Me.OptPrePro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPrePro.ForeColor = System.Drawing.Color.Black
        Me.OptPrePro.Location = New System.Drawing.Point(234, 63)
        Me.OptPrePro.Name = "OptPrePro"
        Me.OptPrePro.Size = New System.Drawing.Size(117, 17)
        Me.OptPrePro.TabIndex = 86
        Me.OptPrePro.TabStop = True
        Me.OptPrePro.Text = "Precio Promedio"
        Me.OptPrePro.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Location = New System.Drawing.Point(536, 370)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(98, 23)
        Me.Button11.TabIndex = 85
        Me.Button11.Text = "Actualizar"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button31)
        Me.TabPage4.Controls.Add(Me.txtice)
        Me.TabPage4.Controls.Add(Me.Label122)
        Me.TabPage4.Controls.Add(Me.txtanticipoprov)
        Me.TabPage4.Controls.Add(Me.Label111)
        Me.TabPage4.Controls.Add(Me.txtcodigoretdefault)
        Me.TabPage4.Controls.Add(Me.Label100)
        Me.TabPage4.Controls.Add(Me.Label64)
        Me.TabPage4.Controls.Add(Me.txttipoflujocompra)
        Me.TabPage4.Controls.Add(Me.Label44)
        Me.TabPage4.Controls.Add(Me.Button6)
        Me.TabPage4.Controls.Add(Me.txttransporte)
        Me.TabPage4.Controls.Add(Me.Label101)
        Me.TabPage4.Controls.Add(Me.txtnumcompraLC)
        Me.TabPage4.Controls.Add(Me.Label97)
        Me.TabPage4.Controls.Add(Me.Label93)
        Me.TabPage4.Controls.Add(Me.txtctacompralc)
        Me.TabPage4.Controls.Add(Me.Label91)
        Me.TabPage4.Controls.Add(Me.Button5)
        Me.TabPage4.Controls.Add(Me.txtnumcomprane)
        Me.TabPage4.Controls.Add(Me.Label68)
        Me.TabPage4.Controls.Add(Me.txtnumcompranv)
        Me.TabPage4.Controls.Add(Me.Label67)
        Me.TabPage4.Controls.Add(Me.txtnumcomprafac)
        Me.TabPage4.Controls.Add(Me.Label66)
        Me.TabPage4.Controls.Add(Me.Txtctagastos)
        Me.TabPage4.Controls.Add(Me.Label65)
        Me.TabPage4.Controls.Add(Me.txtctacomprane)
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.txtnumeroserieret)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.txtautorizaretencion)
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.txtctacompranv)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.txtctadevcompra)
        Me.TabPage4.Controls.Add(Me.Label20)
        Me.TabPage4.Controls.Add(Me.Button1)
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.txtiva)
        Me.TabPage4.Controls.Add(Me.txtretiva)
        Me.TabPage4.Controls.Add(Me.txtretrta)
        Me.TabPage4.Controls.Add(Me.txtctaretiva)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.txtctaretrta)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.txtctavaliva)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.txtctaiva0)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.txtctaiva)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.txtctadescuento)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.txtctacredito)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.txtctacontado)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(641, 399)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Compras"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button31.ForeColor = System.Drawing.Color.Black
        Me.Button31.Location = New System.Drawing.Point(554, 312)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(81, 51)
        Me.Button31.TabIndex = 134
        Me.Button31.Text = "Activar Casilleros Cuentas"
        Me.Button31.UseVisualStyleBackColor = False
        Me.Button31.Visible = False
        '
        'txtice
        '
        Me.txtice.BackColor = System.Drawing.SystemColors.Info
        Me.txtice.Location = New System.Drawing.Point(438, 366)
        Me.txtice.Name = "txtice"
        Me.txtice.Size = New System.Drawing.Size(103, 20)
        Me.txtice.TabIndex = 133
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.ForeColor = System.Drawing.Color.Black
        Me.Label122.Location = New System.Drawing.Point(347, 369)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(24, 13)
        Me.Label122.TabIndex = 132
        Me.Label122.Text = "ICE"
        '
        'txtanticipoprov
        '
        Me.txtanticipoprov.BackColor = System.Drawing.SystemColors.Info
        Me.txtanticipoprov.Location = New System.Drawing.Point(210, 178)
        Me.txtanticipoprov.Name = "txtanticipoprov"
        Me.txtanticipoprov.Size = New System.Drawing.Size(103, 20)
        Me.txtanticipoprov.TabIndex = 129
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.ForeColor = System.Drawing.Color.Black
        Me.Label111.Location = New System.Drawing.Point(114, 181)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(45, 13)
        Me.Label111.TabIndex = 128
        Me.Label111.Text = "Anticipo"
        '
        'txtcodigoretdefault
        '
        Me.txtcodigoretdefault.Location = New System.Drawing.Point(189, 218)
        Me.txtcodigoretdefault.MaxLength = 9
        Me.txtcodigoretdefault.Name = "txtcodigoretdefault"
        Me.txtcodigoretdefault.Size = New System.Drawing.Size(124, 20)
        Me.txtcodigoretdefault.TabIndex = 123
        Me.txtcodigoretdefault.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.ForeColor = System.Drawing.Color.Black
        Me.Label100.Location = New System.Drawing.Point(22, 220)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(129, 13)
        Me.Label100.TabIndex = 122
        Me.Label100.Text = "Codigo Retención Default"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.ForeColor = System.Drawing.Color.Black
        Me.Label64.Location = New System.Drawing.Point(315, 247)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(19, 13)
        Me.Label64.TabIndex = 121
        Me.Label64.Text = "F7"
        '
        'txttipoflujocompra
        '
        Me.txttipoflujocompra.Location = New System.Drawing.Point(189, 243)
        Me.txttipoflujocompra.MaxLength = 9
        Me.txttipoflujocompra.Name = "txttipoflujocompra"
        Me.txttipoflujocompra.Size = New System.Drawing.Size(124, 20)
        Me.txttipoflujocompra.TabIndex = 67
        Me.txttipoflujocompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(22, 244)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(90, 13)
        Me.Label44.TabIndex = 66
        Me.Label44.Text = "Tipo Flujo Default"
        '
        'Button6
        '
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(24, 116)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(289, 23)
        Me.Button6.TabIndex = 65
        Me.Button6.Text = "Configuración de Ctas. para tipos de Compras/Gastos"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'txttransporte
        '
        Me.txttransporte.BackColor = System.Drawing.SystemColors.Info
        Me.txttransporte.Location = New System.Drawing.Point(438, 343)
        Me.txttransporte.Name = "txttransporte"
        Me.txttransporte.Size = New System.Drawing.Size(103, 20)
        Me.txttransporte.TabIndex = 63
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.ForeColor = System.Drawing.Color.Black
        Me.Label101.Location = New System.Drawing.Point(347, 346)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(58, 13)
        Me.Label101.TabIndex = 62
        Me.Label101.Text = "Transporte"
        '
        'txtnumcompraLC
        '
        Me.txtnumcompraLC.Location = New System.Drawing.Point(189, 343)
        Me.txtnumcompraLC.MaxLength = 9
        Me.txtnumcompraLC.Name = "txtnumcompraLC"
        Me.txtnumcompraLC.Size = New System.Drawing.Size(124, 20)
        Me.txtnumcompraLC.TabIndex = 61
        Me.txtnumcompraLC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.ForeColor = System.Drawing.Color.Black
        Me.Label97.Location = New System.Drawing.Point(22, 346)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(155, 13)
        Me.Label97.TabIndex = 60
        Me.Label97.Text = "Número de Liquidación Compra"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.Black
        Me.Label93.Location = New System.Drawing.Point(20, 18)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(239, 13)
        Me.Label93.TabIndex = 59
        Me.Label93.Text = "Configuración de Parametros de compras"
        '
        'txtctacompralc
        '
        Me.txtctacompralc.BackColor = System.Drawing.SystemColors.Info
        Me.txtctacompralc.Location = New System.Drawing.Point(438, 295)
        Me.txtctacompralc.Name = "txtctacompralc"
        Me.txtctacompralc.Size = New System.Drawing.Size(103, 20)
        Me.txtctacompralc.TabIndex = 57
        Me.txtctacompralc.Visible = False
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.ForeColor = System.Drawing.Color.Black
        Me.Label91.Location = New System.Drawing.Point(347, 298)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(52, 13)
        Me.Label91.TabIndex = 56
        Me.Label91.Text = "L.Compra"
        Me.Label91.Visible = False
        '
        'Button5
        '
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(25, 144)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(288, 23)
        Me.Button5.TabIndex = 54
        Me.Button5.Text = "Establecer % Renta/IVA"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'txtnumcomprane
        '
        Me.txtnumcomprane.Location = New System.Drawing.Point(189, 318)
        Me.txtnumcomprane.MaxLength = 9
        Me.txtnumcomprane.Name = "txtnumcomprane"
        Me.txtnumcomprane.Size = New System.Drawing.Size(124, 20)
        Me.txtnumcomprane.TabIndex = 53
        Me.txtnumcomprane.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.ForeColor = System.Drawing.Color.Black
        Me.Label68.Location = New System.Drawing.Point(22, 321)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(125, 13)
        Me.Label68.TabIndex = 52
        Me.Label68.Text = "Número de Nota Entrega"
        '
        'txtnumcompranv
        '
        Me.txtnumcompranv.Location = New System.Drawing.Point(189, 293)
        Me.txtnumcompranv.MaxLength = 9
        Me.txtnumcompranv.Name = "txtnumcompranv"
        Me.txtnumcompranv.Size = New System.Drawing.Size(124, 20)
        Me.txtnumcompranv.TabIndex = 51
        Me.txtnumcompranv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.ForeColor = System.Drawing.Color.Black
        Me.Label67.Location = New System.Drawing.Point(22, 296)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(116, 13)
        Me.Label67.TabIndex = 50
        Me.Label67.Text = "Número de Nota Venta"
        '
        'txtnumcomprafac
        '
        Me.txtnumcomprafac.Location = New System.Drawing.Point(189, 268)
        Me.txtnumcomprafac.MaxLength = 9
        Me.txtnumcomprafac.Name = "txtnumcomprafac"
        Me.txtnumcomprafac.Size = New System.Drawing.Size(124, 20)
        Me.txtnumcomprafac.TabIndex = 49
        Me.txtnumcomprafac.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.ForeColor = System.Drawing.Color.Black
        Me.Label66.Location = New System.Drawing.Point(22, 270)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(98, 13)
        Me.Label66.TabIndex = 48
        Me.Label66.Text = "Número de Factura"
        '
        'Txtctagastos
        '
        Me.Txtctagastos.BackColor = System.Drawing.SystemColors.Info
        Me.Txtctagastos.Location = New System.Drawing.Point(438, 319)
        Me.Txtctagastos.Name = "Txtctagastos"
        Me.Txtctagastos.Size = New System.Drawing.Size(103, 20)
        Me.Txtctagastos.TabIndex = 46
        Me.Txtctagastos.Visible = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(347, 322)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(40, 13)
        Me.Label65.TabIndex = 45
        Me.Label65.Text = "Gastos"
        Me.Label65.Visible = False
        '
        'txtctacomprane
        '
        Me.txtctacomprane.BackColor = System.Drawing.SystemColors.Info
        Me.txtctacomprane.Location = New System.Drawing.Point(438, 271)
        Me.txtctacomprane.Name = "txtctacomprane"
        Me.txtctacomprane.Size = New System.Drawing.Size(103, 20)
        Me.txtctacomprane.TabIndex = 43
        Me.txtctacomprane.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(347, 274)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(66, 13)
        Me.Label26.TabIndex = 42
        Me.Label26.Text = "Compras NE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label26.Visible = False
        '
        'txtnumeroserieret
        '
        Me.txtnumeroserieret.Location = New System.Drawing.Point(222, 85)
        Me.txtnumeroserieret.MaxLength = 9
        Me.txtnumeroserieret.Name = "txtnumeroserieret"
        Me.txtnumeroserieret.Size = New System.Drawing.Size(91, 20)
        Me.txtnumeroserieret.TabIndex = 41
        Me.txtnumeroserieret.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtnumeroserieret.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(21, 89)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(93, 13)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = "# Serie Retención"
        Me.Label24.Visible = False
        '
        'txtautorizaretencion
        '
        Me.txtautorizaretencion.Location = New System.Drawing.Point(222, 62)
        Me.txtautorizaretencion.MaxLength = 40
        Me.txtautorizaretencion.Name = "txtautorizaretencion"
        Me.txtautorizaretencion.Size = New System.Drawing.Size(91, 20)
        Me.txtautorizaretencion.TabIndex = 39
        Me.txtautorizaretencion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtautorizaretencion.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(21, 65)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(187, 13)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "# Autorización comprobante retención"
        Me.Label23.Visible = False
        '
        'txtctacompranv
        '
        Me.txtctacompranv.BackColor = System.Drawing.SystemColors.Info
        Me.txtctacompranv.Location = New System.Drawing.Point(438, 247)
        Me.txtctacompranv.Name = "txtctacompranv"
        Me.txtctacompranv.Size = New System.Drawing.Size(103, 20)
        Me.txtctacompranv.TabIndex = 35
        Me.txtctacompranv.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(348, 250)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(66, 13)
        Me.Label22.TabIndex = 34
        Me.Label22.Text = "Compras NV" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label22.Visible = False
        '
        'txtctadevcompra
        '
        Me.txtctadevcompra.BackColor = System.Drawing.SystemColors.Info
        Me.txtctadevcompra.Location = New System.Drawing.Point(438, 223)
        Me.txtctadevcompra.Name = "txtctadevcompra"
        Me.txtctadevcompra.Size = New System.Drawing.Size(103, 20)
        Me.txtctadevcompra.TabIndex = 31
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(348, 226)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 13)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "Dev. Compra"
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(554, 370)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 23)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "Actualizar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(21, 42)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "% IVA"
        '
        'txtiva
        '
        Me.txtiva.Location = New System.Drawing.Point(222, 39)
        Me.txtiva.MaxLength = 4
        Me.txtiva.Name = "txtiva"
        Me.txtiva.Size = New System.Drawing.Size(59, 20)
        Me.txtiva.TabIndex = 27
        Me.txtiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtretiva
        '
        Me.txtretiva.Location = New System.Drawing.Point(438, 200)
        Me.txtretiva.Name = "txtretiva"
        Me.txtretiva.Size = New System.Drawing.Size(21, 20)
        Me.txtretiva.TabIndex = 26
        Me.txtretiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtretiva.Visible = False
        '
        'txtretrta
        '
        Me.txtretrta.Location = New System.Drawing.Point(438, 174)
        Me.txtretrta.Name = "txtretrta"
        Me.txtretrta.Size = New System.Drawing.Size(21, 20)
        Me.txtretrta.TabIndex = 25
        Me.txtretrta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtretrta.Visible = False
        '
        'txtctaretiva
        '
        Me.txtctaretiva.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaretiva.Location = New System.Drawing.Point(463, 199)
        Me.txtctaretiva.Name = "txtctaretiva"
        Me.txtctaretiva.Size = New System.Drawing.Size(78, 20)
        Me.txtctaretiva.TabIndex = 23
        Me.txtctaretiva.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(347, 202)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(84, 13)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "%Retención IVA"
        Me.Label17.Visible = False
        '
        'txtctaretrta
        '
        Me.txtctaretrta.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaretrta.Location = New System.Drawing.Point(463, 175)
        Me.txtctaretrta.Name = "txtctaretrta"
        Me.txtctaretrta.Size = New System.Drawing.Size(78, 20)
        Me.txtctaretrta.TabIndex = 20
        Me.txtctaretrta.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(347, 178)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(87, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "%Retención Rta."
        Me.Label15.Visible = False
        '
        'txtctavaliva
        '
        Me.txtctavaliva.BackColor = System.Drawing.SystemColors.Info
        Me.txtctavaliva.Location = New System.Drawing.Point(438, 151)
        Me.txtctavaliva.Name = "txtctavaliva"
        Me.txtctavaliva.Size = New System.Drawing.Size(103, 20)
        Me.txtctavaliva.TabIndex = 17
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(348, 154)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Valor IVA"
        '
        'txtctaiva0
        '
        Me.txtctaiva0.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaiva0.Location = New System.Drawing.Point(438, 127)
        Me.txtctaiva0.Name = "txtctaiva0"
        Me.txtctaiva0.Size = New System.Drawing.Size(103, 20)
        Me.txtctaiva0.TabIndex = 14
        Me.txtctaiva0.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(347, 130)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Compras IVA 0%"
        Me.Label11.Visible = False
        '
        'txtctaiva
        '
        Me.txtctaiva.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaiva.Location = New System.Drawing.Point(438, 103)
        Me.txtctaiva.Name = "txtctaiva"
        Me.txtctaiva.Size = New System.Drawing.Size(103, 20)
        Me.txtctaiva.TabIndex = 11
        Me.txtctaiva.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(347, 107)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Compras IVA %"
        Me.Label9.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(543, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "F1"
        '
        'txtctadescuento
        '
        Me.txtctadescuento.BackColor = System.Drawing.SystemColors.Info
        Me.txtctadescuento.Location = New System.Drawing.Point(438, 79)
        Me.txtctadescuento.Name = "txtctadescuento"
        Me.txtctadescuento.Size = New System.Drawing.Size(103, 20)
        Me.txtctadescuento.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(347, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Dscto.Compras"
        '
        'txtctacredito
        '
        Me.txtctacredito.BackColor = System.Drawing.SystemColors.Info
        Me.txtctacredito.Location = New System.Drawing.Point(438, 55)
        Me.txtctacredito.Name = "txtctacredito"
        Me.txtctacredito.Size = New System.Drawing.Size(103, 20)
        Me.txtctacredito.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(347, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Crédito"
        '
        'txtctacontado
        '
        Me.txtctacontado.BackColor = System.Drawing.SystemColors.Info
        Me.txtctacontado.Location = New System.Drawing.Point(438, 31)
        Me.txtctacontado.Name = "txtctacontado"
        Me.txtctacontado.Size = New System.Drawing.Size(103, 20)
        Me.txtctacontado.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(347, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Contado"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.txtpropina)
        Me.TabPage5.Controls.Add(Me.Label152)
        Me.TabPage5.Controls.Add(Me.Label150)
        Me.TabPage5.Controls.Add(Me.cmb_preguntar_destino_imp)
        Me.TabPage5.Controls.Add(Me.chkelegirvendedor)
        Me.TabPage5.Controls.Add(Me.Label141)
        Me.TabPage5.Controls.Add(Me.txtmaximoventaconsumidorfinal)
        Me.TabPage5.Controls.Add(Me.Button32)
        Me.TabPage5.Controls.Add(Me.Label136)
        Me.TabPage5.Controls.Add(Me.optprecio3)
        Me.TabPage5.Controls.Add(Me.optpreciomay)
        Me.TabPage5.Controls.Add(Me.optpvp)
        Me.TabPage5.Controls.Add(Me.txtcomisiontarjeta)
        Me.TabPage5.Controls.Add(Me.Label96)
        Me.TabPage5.Controls.Add(Me.CMBTIPODOCDEFAULT)
        Me.TabPage5.Controls.Add(Me.Label90)
        Me.TabPage5.Controls.Add(Me.Label48)
        Me.TabPage5.Controls.Add(Me.txttipoflujoventa)
        Me.TabPage5.Controls.Add(Me.Label46)
        Me.TabPage5.Controls.Add(Me.txtanticipo)
        Me.TabPage5.Controls.Add(Me.Label47)
        Me.TabPage5.Controls.Add(Me.chkdefault1)
        Me.TabPage5.Controls.Add(Me.txtmaxitemsnv)
        Me.TabPage5.Controls.Add(Me.Label6)
        Me.TabPage5.Controls.Add(Me.txtmaxitemsvta)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.Button22)
        Me.TabPage5.Controls.Add(Me.txttransportevtas)
        Me.TabPage5.Controls.Add(Me.Label103)
        Me.TabPage5.Controls.Add(Me.Label94)
        Me.TabPage5.Controls.Add(Me.Label74)
        Me.TabPage5.Controls.Add(Me.txtnfacturas)
        Me.TabPage5.Controls.Add(Me.Label75)
        Me.TabPage5.Controls.Add(Me.Label73)
        Me.TabPage5.Controls.Add(Me.txtndias)
        Me.TabPage5.Controls.Add(Me.Label72)
        Me.TabPage5.Controls.Add(Me.Label71)
        Me.TabPage5.Controls.Add(Me.chkstock)
        Me.TabPage5.Controls.Add(Me.Label70)
        Me.TabPage5.Controls.Add(Me.txtclidefault)
        Me.TabPage5.Controls.Add(Me.Label69)
        Me.TabPage5.Controls.Add(Me.txtncautoriza)
        Me.TabPage5.Controls.Add(Me.Label54)
        Me.TabPage5.Controls.Add(Me.Button3)
        Me.TabPage5.Controls.Add(Me.Label53)
        Me.TabPage5.Controls.Add(Me.txtivav)
        Me.TabPage5.Controls.Add(Me.txtctaventasne)
        Me.TabPage5.Controls.Add(Me.Label31)
        Me.TabPage5.Controls.Add(Me.txtctaventasnv)
        Me.TabPage5.Controls.Add(Me.Label33)
        Me.TabPage5.Controls.Add(Me.txtctadevventa)
        Me.TabPage5.Controls.Add(Me.Label35)
        Me.TabPage5.Controls.Add(Me.txtretivav)
        Me.TabPage5.Controls.Add(Me.txtretrtav)
        Me.TabPage5.Controls.Add(Me.txtctaretivav)
        Me.TabPage5.Controls.Add(Me.Label37)
        Me.TabPage5.Controls.Add(Me.txtctaretrtav)
        Me.TabPage5.Controls.Add(Me.Label39)
        Me.TabPage5.Controls.Add(Me.txtctavaloriva)
        Me.TabPage5.Controls.Add(Me.Label41)
        Me.TabPage5.Controls.Add(Me.txtctaventas0)
        Me.TabPage5.Controls.Add(Me.Label43)
        Me.TabPage5.Controls.Add(Me.txtctaventas12)
        Me.TabPage5.Controls.Add(Me.Label45)
        Me.TabPage5.Controls.Add(Me.Label49)
        Me.TabPage5.Controls.Add(Me.txtctadescuentov)
        Me.TabPage5.Controls.Add(Me.Label50)
        Me.TabPage5.Controls.Add(Me.txtctacreditov)
        Me.TabPage5.Controls.Add(Me.Label51)
        Me.TabPage5.Controls.Add(Me.txtctacontadov)
        Me.TabPage5.Controls.Add(Me.Label52)
        Me.TabPage5.Controls.Add(Me.txtpuntoventane)
        Me.TabPage5.Controls.Add(Me.Label29)
        Me.TabPage5.Controls.Add(Me.txtpuntoventanv)
        Me.TabPage5.Controls.Add(Me.Label28)
        Me.TabPage5.Controls.Add(Me.txtpuntoventafac)
        Me.TabPage5.Controls.Add(Me.Label27)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(641, 399)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Ventas"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(202, 370)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(111, 13)
        Me.Label150.TabIndex = 187
        Me.Label150.Text = "Destino impresion fact"
        '
        'cmb_preguntar_destino_imp
        '
        Me.cmb_preguntar_destino_imp.FormattingEnabled = True
        Me.cmb_preguntar_destino_imp.Items.AddRange(New Object() {"Preguntar", "Pdf", "Tck"})
        Me.cmb_preguntar_destino_imp.Location = New System.Drawing.Point(319, 367)
        Me.cmb_preguntar_destino_imp.Name = "cmb_preguntar_destino_imp"
        Me.cmb_preguntar_destino_imp.Size = New System.Drawing.Size(93, 21)
        Me.cmb_preguntar_destino_imp.TabIndex = 186
        Me.cmb_preguntar_destino_imp.Text = "Preguntar"
        '
        'chkelegirvendedor
        '
        Me.chkelegirvendedor.AutoSize = True
        Me.chkelegirvendedor.ForeColor = System.Drawing.Color.Black
        Me.chkelegirvendedor.Location = New System.Drawing.Point(24, 364)
        Me.chkelegirvendedor.Name = "chkelegirvendedor"
        Me.chkelegirvendedor.Size = New System.Drawing.Size(150, 17)
        Me.chkelegirvendedor.TabIndex = 185
        Me.chkelegirvendedor.Text = "Elegir vendedor al facturar"
        Me.chkelegirvendedor.UseVisualStyleBackColor = True
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.ForeColor = System.Drawing.Color.Black
        Me.Label141.Location = New System.Drawing.Point(286, 317)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(46, 13)
        Me.Label141.TabIndex = 184
        Me.Label141.Text = "Max Vta"
        '
        'txtmaximoventaconsumidorfinal
        '
        Me.txtmaximoventaconsumidorfinal.Location = New System.Drawing.Point(336, 315)
        Me.txtmaximoventaconsumidorfinal.MaxLength = 15
        Me.txtmaximoventaconsumidorfinal.Name = "txtmaximoventaconsumidorfinal"
        Me.txtmaximoventaconsumidorfinal.Size = New System.Drawing.Size(36, 20)
        Me.txtmaximoventaconsumidorfinal.TabIndex = 183
        Me.txtmaximoventaconsumidorfinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button32
        '
        Me.Button32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button32.ForeColor = System.Drawing.Color.Black
        Me.Button32.Location = New System.Drawing.Point(437, 359)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(98, 34)
        Me.Button32.TabIndex = 182
        Me.Button32.Text = "Activar Casilleros Cuentas"
        Me.Button32.UseVisualStyleBackColor = False
        Me.Button32.Visible = False
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.ForeColor = System.Drawing.Color.Black
        Me.Label136.Location = New System.Drawing.Point(300, 201)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(90, 13)
        Me.Label136.TabIndex = 181
        Me.Label136.Text = "Precio por default"
        '
        'optprecio3
        '
        Me.optprecio3.AutoSize = True
        Me.optprecio3.ForeColor = System.Drawing.Color.Black
        Me.optprecio3.Location = New System.Drawing.Point(303, 249)
        Me.optprecio3.Name = "optprecio3"
        Me.optprecio3.Size = New System.Drawing.Size(64, 17)
        Me.optprecio3.TabIndex = 180
        Me.optprecio3.Text = "Precio 3"
        Me.optprecio3.UseVisualStyleBackColor = True
        '
        'optpreciomay
        '
        Me.optpreciomay.AutoSize = True
        Me.optpreciomay.ForeColor = System.Drawing.Color.Black
        Me.optpreciomay.Location = New System.Drawing.Point(303, 217)
        Me.optpreciomay.Name = "optpreciomay"
        Me.optpreciomay.Size = New System.Drawing.Size(70, 17)
        Me.optpreciomay.TabIndex = 179
        Me.optpreciomay.Text = "Mayorista"
        Me.optpreciomay.UseVisualStyleBackColor = True
        '
        'optpvp
        '
        Me.optpvp.AutoSize = True
        Me.optpvp.Checked = True
        Me.optpvp.ForeColor = System.Drawing.Color.Black
        Me.optpvp.Location = New System.Drawing.Point(303, 233)
        Me.optpvp.Name = "optpvp"
        Me.optpvp.Size = New System.Drawing.Size(46, 17)
        Me.optpvp.TabIndex = 178
        Me.optpvp.TabStop = True
        Me.optpvp.Text = "PVP"
        Me.optpvp.UseVisualStyleBackColor = True
        '
        'txtcomisiontarjeta
        '
        Me.txtcomisiontarjeta.BackColor = System.Drawing.SystemColors.Info
        Me.txtcomisiontarjeta.Location = New System.Drawing.Point(503, 333)
        Me.txtcomisiontarjeta.Name = "txtcomisiontarjeta"
        Me.txtcomisiontarjeta.Size = New System.Drawing.Size(103, 20)
        Me.txtcomisiontarjeta.TabIndex = 124
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.ForeColor = System.Drawing.Color.Black
        Me.Label96.Location = New System.Drawing.Point(407, 336)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(90, 13)
        Me.Label96.TabIndex = 123
        Me.Label96.Text = "Comision Tarjetas"
        '
        'CMBTIPODOCDEFAULT
        '
        Me.CMBTIPODOCDEFAULT.FormattingEnabled = True
        Me.CMBTIPODOCDEFAULT.Items.AddRange(New Object() {"FACTURA", "NVENTA", "NENTREGA"})
        Me.CMBTIPODOCDEFAULT.Location = New System.Drawing.Point(116, 265)
        Me.CMBTIPODOCDEFAULT.Name = "CMBTIPODOCDEFAULT"
        Me.CMBTIPODOCDEFAULT.Size = New System.Drawing.Size(164, 21)
        Me.CMBTIPODOCDEFAULT.TabIndex = 122
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.ForeColor = System.Drawing.Color.Black
        Me.Label90.Location = New System.Drawing.Point(21, 268)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(88, 13)
        Me.Label90.TabIndex = 121
        Me.Label90.Text = "Tipo Doc Default"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(261, 294)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(19, 13)
        Me.Label48.TabIndex = 120
        Me.Label48.Text = "F7"
        '
        'txttipoflujoventa
        '
        Me.txttipoflujoventa.Location = New System.Drawing.Point(116, 290)
        Me.txttipoflujoventa.MaxLength = 9
        Me.txttipoflujoventa.Name = "txttipoflujoventa"
        Me.txttipoflujoventa.Size = New System.Drawing.Size(139, 20)
        Me.txttipoflujoventa.TabIndex = 119
        Me.txttipoflujoventa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(21, 293)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(90, 13)
        Me.Label46.TabIndex = 118
        Me.Label46.Text = "Tipo Flujo Default"
        '
        'txtanticipo
        '
        Me.txtanticipo.BackColor = System.Drawing.SystemColors.Info
        Me.txtanticipo.Location = New System.Drawing.Point(503, 310)
        Me.txtanticipo.Name = "txtanticipo"
        Me.txtanticipo.Size = New System.Drawing.Size(103, 20)
        Me.txtanticipo.TabIndex = 117
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(407, 313)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(45, 13)
        Me.Label47.TabIndex = 116
        Me.Label47.Text = "Anticipo"
        '
        'chkdefault1
        '
        Me.chkdefault1.AutoSize = True
        Me.chkdefault1.ForeColor = System.Drawing.Color.Black
        Me.chkdefault1.Location = New System.Drawing.Point(187, 341)
        Me.chkdefault1.Name = "chkdefault1"
        Me.chkdefault1.Size = New System.Drawing.Size(225, 17)
        Me.chkdefault1.TabIndex = 112
        Me.chkdefault1.Text = "Poner por default 1 en cantidad en ventas"
        Me.chkdefault1.UseVisualStyleBackColor = True
        '
        'txtmaxitemsnv
        '
        Me.txtmaxitemsnv.Location = New System.Drawing.Point(242, 166)
        Me.txtmaxitemsnv.MaxLength = 15
        Me.txtmaxitemsnv.Name = "txtmaxitemsnv"
        Me.txtmaxitemsnv.Size = New System.Drawing.Size(36, 20)
        Me.txtmaxitemsnv.TabIndex = 111
        Me.txtmaxitemsnv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(22, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(212, 13)
        Me.Label6.TabIndex = 110
        Me.Label6.Text = "Máximo filas de ítems para impresión N.Vta."
        '
        'txtmaxitemsvta
        '
        Me.txtmaxitemsvta.Location = New System.Drawing.Point(242, 142)
        Me.txtmaxitemsvta.MaxLength = 15
        Me.txtmaxitemsvta.Name = "txtmaxitemsvta"
        Me.txtmaxitemsvta.Size = New System.Drawing.Size(36, 20)
        Me.txtmaxitemsvta.TabIndex = 109
        Me.txtmaxitemsvta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(22, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(218, 13)
        Me.Label5.TabIndex = 108
        Me.Label5.Text = "Máximo filas de ítems para impresión factura."
        '
        'Button22
        '
        Me.Button22.ForeColor = System.Drawing.Color.Black
        Me.Button22.Location = New System.Drawing.Point(410, 178)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(196, 23)
        Me.Button22.TabIndex = 103
        Me.Button22.Text = "Establecer % Renta/IVA"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'txttransportevtas
        '
        Me.txttransportevtas.BackColor = System.Drawing.SystemColors.Info
        Me.txttransportevtas.Location = New System.Drawing.Point(503, 286)
        Me.txttransportevtas.Name = "txttransportevtas"
        Me.txttransportevtas.Size = New System.Drawing.Size(103, 20)
        Me.txttransportevtas.TabIndex = 101
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.ForeColor = System.Drawing.Color.Black
        Me.Label103.Location = New System.Drawing.Point(407, 289)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(58, 13)
        Me.Label103.TabIndex = 100
        Me.Label103.Text = "Transporte"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
