Partial Class FrmHerrParam
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Label94.ForeColor = System.Drawing.Color.Black
        Me.Label94.Location = New System.Drawing.Point(23, 12)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(230, 13)
        Me.Label94.TabIndex = 99
        Me.Label94.Text = "Configuración de Parametros de ventas"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.ForeColor = System.Drawing.Color.Black
        Me.Label74.Location = New System.Drawing.Point(111, 241)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(112, 13)
        Me.Label74.TabIndex = 98
        Me.Label74.Text = "facturas  para terminar"
        '
        'txtnfacturas
        '
        Me.txtnfacturas.Location = New System.Drawing.Point(80, 238)
        Me.txtnfacturas.MaxLength = 15
        Me.txtnfacturas.Name = "txtnfacturas"
        Me.txtnfacturas.Size = New System.Drawing.Size(25, 20)
        Me.txtnfacturas.TabIndex = 97
        Me.txtnfacturas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.ForeColor = System.Drawing.Color.Black
        Me.Label75.Location = New System.Drawing.Point(22, 241)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(49, 13)
        Me.Label75.TabIndex = 96
        Me.Label75.Text = "Antes de"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.ForeColor = System.Drawing.Color.Black
        Me.Label73.Location = New System.Drawing.Point(111, 218)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(94, 13)
        Me.Label73.TabIndex = 95
        Me.Label73.Text = "días para caducar"
        '
        'txtndias
        '
        Me.txtndias.Location = New System.Drawing.Point(80, 215)
        Me.txtndias.MaxLength = 15
        Me.txtndias.Name = "txtndias"
        Me.txtndias.Size = New System.Drawing.Size(25, 20)
        Me.txtndias.TabIndex = 94
        Me.txtndias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.ForeColor = System.Drawing.Color.Black
        Me.Label72.Location = New System.Drawing.Point(22, 218)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(49, 13)
        Me.Label72.TabIndex = 93
        Me.Label72.Text = "Antes de"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Location = New System.Drawing.Point(22, 197)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(146, 13)
        Me.Label71.TabIndex = 92
        Me.Label71.Text = "Avisar Caducidad de facturas"
        '
        'chkstock
        '
        Me.chkstock.AutoSize = True
        Me.chkstock.ForeColor = System.Drawing.Color.Black
        Me.chkstock.Location = New System.Drawing.Point(25, 341)
        Me.chkstock.Name = "chkstock"
        Me.chkstock.Size = New System.Drawing.Size(147, 17)
        Me.chkstock.TabIndex = 91
        Me.chkstock.Text = "Controlar stock en ventas"
        Me.chkstock.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.ForeColor = System.Drawing.Color.Black
        Me.Label70.Location = New System.Drawing.Point(261, 318)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(19, 13)
        Me.Label70.TabIndex = 90
        Me.Label70.Text = "F2"
        '
        'txtclidefault
        '
        Me.txtclidefault.Location = New System.Drawing.Point(116, 314)
        Me.txtclidefault.MaxLength = 15
        Me.txtclidefault.Name = "txtclidefault"
        Me.txtclidefault.Size = New System.Drawing.Size(139, 20)
        Me.txtclidefault.TabIndex = 89
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.ForeColor = System.Drawing.Color.Black
        Me.Label69.Location = New System.Drawing.Point(21, 317)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(92, 13)
        Me.Label69.TabIndex = 88
        Me.Label69.Text = "Cliente Default CF"
        '
        'txtncautoriza
        '
        Me.txtncautoriza.Location = New System.Drawing.Point(160, 119)
        Me.txtncautoriza.MaxLength = 40
        Me.txtncautoriza.Name = "txtncautoriza"
        Me.txtncautoriza.Size = New System.Drawing.Size(118, 20)
        Me.txtncautoriza.TabIndex = 86
        Me.txtncautoriza.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(22, 126)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(119, 13)
        Me.Label54.TabIndex = 85
        Me.Label54.Text = "Autorización Nota Cred."
        Me.Label54.Visible = False
        '
        'Button3
        '
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(537, 359)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(98, 34)
        Me.Button3.TabIndex = 84
        Me.Button3.Text = "Actualizar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(222, 43)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(35, 13)
        Me.Label53.TabIndex = 83
        Me.Label53.Text = "% IVA"
        '
        'txtivav
        '
        Me.txtivav.Location = New System.Drawing.Point(263, 40)
        Me.txtivav.MaxLength = 4
        Me.txtivav.Name = "txtivav"
        Me.txtivav.Size = New System.Drawing.Size(77, 20)
        Me.txtivav.TabIndex = 82
        Me.txtivav.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtctaventasne
        '
        Me.txtctaventasne.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaventasne.Location = New System.Drawing.Point(503, 262)
        Me.txtctaventasne.Name = "txtctaventasne"
        Me.txtctaventasne.Size = New System.Drawing.Size(103, 20)
        Me.txtctaventasne.TabIndex = 80
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(407, 265)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(58, 13)
        Me.Label31.TabIndex = 79
        Me.Label31.Text = "Ventas NE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtctaventasnv
        '
        Me.txtctaventasnv.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaventasnv.Location = New System.Drawing.Point(503, 238)
        Me.txtctaventasnv.Name = "txtctaventasnv"
        Me.txtctaventasnv.Size = New System.Drawing.Size(103, 20)
        Me.txtctaventasnv.TabIndex = 77
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(407, 241)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(58, 13)
        Me.Label33.TabIndex = 76
        Me.Label33.Text = "Ventas NV" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtctadevventa
        '
        Me.txtctadevventa.BackColor = System.Drawing.SystemColors.Info
        Me.txtctadevventa.Location = New System.Drawing.Point(503, 214)
        Me.txtctadevventa.Name = "txtctadevventa"
        Me.txtctadevventa.Size = New System.Drawing.Size(103, 20)
        Me.txtctadevventa.TabIndex = 74
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(407, 217)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(61, 13)
        Me.Label35.TabIndex = 73
        Me.Label35.Text = "Dev. Venta"
        '
        'txtretivav
        '
        Me.txtretivav.Location = New System.Drawing.Point(503, 192)
        Me.txtretivav.Name = "txtretivav"
        Me.txtretivav.Size = New System.Drawing.Size(24, 20)
        Me.txtretivav.TabIndex = 72
        Me.txtretivav.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtretivav.Visible = False
        '
        'txtretrtav
        '
        Me.txtretrtav.Location = New System.Drawing.Point(503, 166)
        Me.txtretrtav.Name = "txtretrtav"
        Me.txtretrtav.Size = New System.Drawing.Size(24, 20)
        Me.txtretrtav.TabIndex = 71
        Me.txtretrtav.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtretrtav.Visible = False
        '
        'txtctaretivav
        '
        Me.txtctaretivav.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaretivav.Location = New System.Drawing.Point(533, 192)
        Me.txtctaretivav.Name = "txtctaretivav"
        Me.txtctaretivav.Size = New System.Drawing.Size(73, 20)
        Me.txtctaretivav.TabIndex = 69
        Me.txtctaretivav.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(407, 195)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(84, 13)
        Me.Label37.TabIndex = 68
        Me.Label37.Text = "%Retención IVA"
        Me.Label37.Visible = False
        '
        'txtctaretrtav
        '
        Me.txtctaretrtav.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaretrtav.Location = New System.Drawing.Point(533, 166)
        Me.txtctaretrtav.Name = "txtctaretrtav"
        Me.txtctaretrtav.Size = New System.Drawing.Size(73, 20)
        Me.txtctaretrtav.TabIndex = 66
        Me.txtctaretrtav.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(407, 169)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(87, 13)
        Me.Label39.TabIndex = 65
        Me.Label39.Text = "%Retencion Rta."
        Me.Label39.Visible = False
        '
        'txtctavaloriva
        '
        Me.txtctavaloriva.BackColor = System.Drawing.SystemColors.Info
        Me.txtctavaloriva.Location = New System.Drawing.Point(503, 142)
        Me.txtctavaloriva.Name = "txtctavaloriva"
        Me.txtctavaloriva.Size = New System.Drawing.Size(103, 20)
        Me.txtctavaloriva.TabIndex = 63
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(407, 145)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(51, 13)
        Me.Label41.TabIndex = 62
        Me.Label41.Text = "Valor IVA"
        '
        'txtctaventas0
        '
        Me.txtctaventas0.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaventas0.Location = New System.Drawing.Point(503, 118)
        Me.txtctaventas0.Name = "txtctaventas0"
        Me.txtctaventas0.Size = New System.Drawing.Size(103, 20)
        Me.txtctaventas0.TabIndex = 60
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(407, 121)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(77, 13)
        Me.Label43.TabIndex = 59
        Me.Label43.Text = "Ventas IVA 0%"
        '
        'txtctaventas12
        '
        Me.txtctaventas12.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaventas12.Location = New System.Drawing.Point(503, 94)
        Me.txtctaventas12.Name = "txtctaventas12"
        Me.txtctaventas12.Size = New System.Drawing.Size(103, 20)
        Me.txtctaventas12.TabIndex = 57
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(407, 97)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(71, 13)
        Me.Label45.TabIndex = 56
        Me.Label45.Text = "Ventas IVA %"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(608, 26)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(21, 13)
        Me.Label49.TabIndex = 52
        Me.Label49.Text = "F1"
        '
        'txtctadescuentov
        '
        Me.txtctadescuentov.BackColor = System.Drawing.SystemColors.Info
        Me.txtctadescuentov.Location = New System.Drawing.Point(503, 70)
        Me.txtctadescuentov.Name = "txtctadescuentov"
        Me.txtctadescuentov.Size = New System.Drawing.Size(103, 20)
        Me.txtctadescuentov.TabIndex = 51
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(407, 73)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(71, 13)
        Me.Label50.TabIndex = 50
        Me.Label50.Text = "Dscto.Ventas"
        '
        'txtctacreditov
        '
        Me.txtctacreditov.BackColor = System.Drawing.SystemColors.Info
        Me.txtctacreditov.Location = New System.Drawing.Point(503, 46)
        Me.txtctacreditov.Name = "txtctacreditov"
        Me.txtctacreditov.Size = New System.Drawing.Size(103, 20)
        Me.txtctacreditov.TabIndex = 49
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(407, 49)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(40, 13)
        Me.Label51.TabIndex = 48
        Me.Label51.Text = "Crédito"
        '
        'txtctacontadov
        '
        Me.txtctacontadov.BackColor = System.Drawing.SystemColors.Info
        Me.txtctacontadov.Location = New System.Drawing.Point(503, 22)
        Me.txtctacontadov.Name = "txtctacontadov"
        Me.txtctacontadov.Size = New System.Drawing.Size(103, 20)
        Me.txtctacontadov.TabIndex = 47
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(407, 25)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(47, 13)
        Me.Label52.TabIndex = 46
        Me.Label52.Text = "Contado"
        '
        'txtpuntoventane
        '
        Me.txtpuntoventane.Location = New System.Drawing.Point(116, 88)
        Me.txtpuntoventane.MaxLength = 15
        Me.txtpuntoventane.Name = "txtpuntoventane"
        Me.txtpuntoventane.Size = New System.Drawing.Size(91, 20)
        Me.txtpuntoventane.TabIndex = 45
        Me.txtpuntoventane.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtpuntoventane.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(22, 91)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(84, 13)
        Me.Label29.TabIndex = 44
        Me.Label29.Text = "Punto Venta NE"
        Me.Label29.Visible = False
        '
        'txtpuntoventanv
        '
        Me.txtpuntoventanv.Location = New System.Drawing.Point(116, 64)
        Me.txtpuntoventanv.MaxLength = 15
        Me.txtpuntoventanv.Name = "txtpuntoventanv"
        Me.txtpuntoventanv.Size = New System.Drawing.Size(91, 20)
        Me.txtpuntoventanv.TabIndex = 43
        Me.txtpuntoventanv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtpuntoventanv.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(22, 67)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(84, 13)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "Punto Venta NV"
        Me.Label28.Visible = False
        '
        'txtpuntoventafac
        '
        Me.txtpuntoventafac.Location = New System.Drawing.Point(116, 41)
        Me.txtpuntoventafac.MaxLength = 15
        Me.txtpuntoventafac.Name = "txtpuntoventafac"
        Me.txtpuntoventafac.Size = New System.Drawing.Size(91, 20)
        Me.txtpuntoventafac.TabIndex = 41
        Me.txtpuntoventafac.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtpuntoventafac.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(22, 43)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(87, 13)
        Me.Label27.TabIndex = 40
        Me.Label27.Text = "Punto Venta Fac"
        Me.Label27.Visible = False
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Button48)
        Me.TabPage6.Controls.Add(Me.Button38)
        Me.TabPage6.Controls.Add(Me.chketiquetaimpresionfactura)
        Me.TabPage6.Controls.Add(Me.chkticketcierre)
        Me.TabPage6.Controls.Add(Me.chkcopia)
        Me.TabPage6.Controls.Add(Me.Label112)
        Me.TabPage6.Controls.Add(Me.chkticketne)
        Me.TabPage6.Controls.Add(Me.chkticket)
        Me.TabPage6.Controls.Add(Me.cmbguiaremision)
        Me.TabPage6.Controls.Add(Me.Label102)
        Me.TabPage6.Controls.Add(Me.Button36)
        Me.TabPage6.Controls.Add(Me.Button21)
        Me.TabPage6.Controls.Add(Me.Button20)
        Me.TabPage6.Controls.Add(Me.cmbncredito)
        Me.TabPage6.Controls.Add(Me.Label108)
        Me.TabPage6.Controls.Add(Me.Button19)
        Me.TabPage6.Controls.Add(Me.Button18)
        Me.TabPage6.Controls.Add(Me.Button17)
        Me.TabPage6.Controls.Add(Me.Button16)
        Me.TabPage6.Controls.Add(Me.Button12)
        Me.TabPage6.Controls.Add(Me.cmbajustes)
        Me.TabPage6.Controls.Add(Me.Label89)
        Me.TabPage6.Controls.Add(Me.cmbretencion)
        Me.TabPage6.Controls.Add(Me.Label88)
        Me.TabPage6.Controls.Add(Me.cmbcierrecaja)
        Me.TabPage6.Controls.Add(Me.Label87)
        Me.TabPage6.Controls.Add(Me.cmbnentrega)
        Me.TabPage6.Controls.Add(Me.Label86)
        Me.TabPage6.Controls.Add(Me.cmbnventa)
        Me.TabPage6.Controls.Add(Me.Label85)
        Me.TabPage6.Controls.Add(Me.cmbfacturas)
        Me.TabPage6.Controls.Add(Me.Label84)
        Me.TabPage6.Controls.Add(Me.Label82)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(641, 399)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Impresión"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.ForeColor = System.Drawing.Color.Black
        Me.Button48.Location = New System.Drawing.Point(357, 22)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(180, 23)
        Me.Button48.TabIndex = 141
        Me.Button48.Text = "Carpeta de Impresoras"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.ForeColor = System.Drawing.Color.Black
        Me.Button38.Location = New System.Drawing.Point(357, 303)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(178, 23)
        Me.Button38.TabIndex = 140
        Me.Button38.Text = "Impresion de LC de compra"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'chketiquetaimpresionfactura
        '
        Me.chketiquetaimpresionfactura.AutoSize = True
        Me.chketiquetaimpresionfactura.ForeColor = System.Drawing.Color.Black
        Me.chketiquetaimpresionfactura.Location = New System.Drawing.Point(359, 51)
        Me.chketiquetaimpresionfactura.Name = "chketiquetaimpresionfactura"
        Me.chketiquetaimpresionfactura.Size = New System.Drawing.Size(140, 17)
        Me.chketiquetaimpresionfactura.TabIndex = 138
        Me.chketiquetaimpresionfactura.Text = "Incluir Etiquetas Factura"
        Me.chketiquetaimpresionfactura.UseVisualStyleBackColor = True
        '
        'chkticketcierre
        '
        Me.chkticketcierre.AutoSize = True
        Me.chkticketcierre.ForeColor = System.Drawing.Color.Black
        Me.chkticketcierre.Location = New System.Drawing.Point(358, 180)
        Me.chkticketcierre.Name = "chkticketcierre"
        Me.chkticketcierre.Size = New System.Drawing.Size(85, 17)
        Me.chkticketcierre.TabIndex = 136
        Me.chkticketcierre.Text = "ticket (TMU)"
        Me.chkticketcierre.UseVisualStyleBackColor = True
        '
        'chkcopia
        '
        Me.chkcopia.AutoSize = True
        Me.chkcopia.ForeColor = System.Drawing.Color.Black
        Me.chkcopia.Location = New System.Drawing.Point(316, 78)
        Me.chkcopia.Name = "chkcopia"
        Me.chkcopia.Size = New System.Drawing.Size(35, 17)
        Me.chkcopia.TabIndex = 135
        Me.chkcopia.Text = "Si"
        Me.chkcopia.UseVisualStyleBackColor = True
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.ForeColor = System.Drawing.Color.Black
        Me.Label112.Location = New System.Drawing.Point(313, 45)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(34, 13)
        Me.Label112.TabIndex = 134
        Me.Label112.Text = "Copia"
        '
        'chkticketne
        '
        Me.chkticketne.AutoSize = True
        Me.chkticketne.ForeColor = System.Drawing.Color.Black
        Me.chkticketne.Location = New System.Drawing.Point(543, 132)
        Me.chkticketne.Name = "chkticketne"
        Me.chkticketne.Size = New System.Drawing.Size(85, 17)
        Me.chkticketne.TabIndex = 133
        Me.chkticketne.Text = "ticket (TMU)"
        Me.chkticketne.UseVisualStyleBackColor = True
        '
        'chkticket
        '
        Me.chkticket.AutoSize = True
        Me.chkticket.ForeColor = System.Drawing.Color.Black
        Me.chkticket.Location = New System.Drawing.Point(543, 79)
        Me.chkticket.Name = "chkticket"
        Me.chkticket.Size = New System.Drawing.Size(85, 17)
        Me.chkticket.TabIndex = 132
        Me.chkticket.Text = "ticket (TMU)"
        Me.chkticket.UseVisualStyleBackColor = True
        '
        'cmbguiaremision
        '
        Me.cmbguiaremision.FormattingEnabled = True
        Me.cmbguiaremision.Location = New System.Drawing.Point(130, 258)
        Me.cmbguiaremision.Name = "cmbguiaremision"
        Me.cmbguiaremision.Size = New System.Drawing.Size(180, 21)
        Me.cmbguiaremision.TabIndex = 131
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.ForeColor = System.Drawing.Color.Black
        Me.Label102.Location = New System.Drawing.Point(24, 261)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(90, 13)
        Me.Label102.TabIndex = 130
        Me.Label102.Text = "Guia de Remisión"
        '
        'Button36
        '
        Me.Button36.ForeColor = System.Drawing.Color.Black
        Me.Button36.Location = New System.Drawing.Point(358, 256)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(178, 23)
        Me.Button36.TabIndex = 129
        Me.Button36.Text = "Formato de impresión  Guia"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.ForeColor = System.Drawing.Color.Black
        Me.Button21.Location = New System.Drawing.Point(27, 332)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(283, 23)
        Me.Button21.TabIndex = 127
        Me.Button21.Text = "Configuración de impresión de cheques"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.ForeColor = System.Drawing.Color.Black
        Me.Button20.Location = New System.Drawing.Point(358, 204)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(178, 23)
        Me.Button20.TabIndex = 126
        Me.Button20.Text = "Formato de impresión  Retención"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'cmbncredito
        '
        Me.cmbncredito.FormattingEnabled = True
        Me.cmbncredito.Location = New System.Drawing.Point(130, 154)
        Me.cmbncredito.Name = "cmbncredito"
        Me.cmbncredito.Size = New System.Drawing.Size(180, 21)
        Me.cmbncredito.TabIndex = 125
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.ForeColor = System.Drawing.Color.Black
        Me.Label108.Location = New System.Drawing.Point(24, 157)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(86, 13)
        Me.Label108.TabIndex = 124
        Me.Label108.Text = "Notas de Crédito"
        '
        'Button19
        '
        Me.Button19.ForeColor = System.Drawing.Color.Black
        Me.Button19.Location = New System.Drawing.Point(358, 152)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(178, 23)
        Me.Button19.TabIndex = 123
        Me.Button19.Text = "Formato de impresión  N.Crédito"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.ForeColor = System.Drawing.Color.Black
        Me.Button18.Location = New System.Drawing.Point(27, 303)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(283, 23)
        Me.Button18.TabIndex = 107
        Me.Button18.Text = "Fuente"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.ForeColor = System.Drawing.Color.Black
        Me.Button17.Location = New System.Drawing.Point(358, 102)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(178, 23)
        Me.Button17.TabIndex = 106
        Me.Button17.Text = "Formato de impresión  N.Venta"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.ForeColor = System.Drawing.Color.Black
        Me.Button16.Location = New System.Drawing.Point(359, 74)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(178, 23)
        Me.Button16.TabIndex = 105
        Me.Button16.Text = "Formato de impresión Factura"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.ForeColor = System.Drawing.Color.Black
        Me.Button12.Location = New System.Drawing.Point(535, 368)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(98, 23)
        Me.Button12.TabIndex = 30
        Me.Button12.Text = "Actualizar"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'cmbajustes
        '
        Me.cmbajustes.FormattingEnabled = True
        Me.cmbajustes.Location = New System.Drawing.Point(130, 232)
        Me.cmbajustes.Name = "cmbajustes"
        Me.cmbajustes.Size = New System.Drawing.Size(180, 21)
        Me.cmbajustes.TabIndex = 13
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.ForeColor = System.Drawing.Color.Black
        Me.Label89.Location = New System.Drawing.Point(24, 235)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(62, 13)
        Me.Label89.TabIndex = 12
        Me.Label89.Text = "Ajustes Inv."
        '
        'cmbretencion
        '
        Me.cmbretencion.FormattingEnabled = True
        Me.cmbretencion.Location = New System.Drawing.Point(130, 206)
        Me.cmbretencion.Name = "cmbretencion"
        Me.cmbretencion.Size = New System.Drawing.Size(180, 21)
        Me.cmbretencion.TabIndex = 11
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.ForeColor = System.Drawing.Color.Black
        Me.Label88.Location = New System.Drawing.Point(24, 209)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(56, 13)
        Me.Label88.TabIndex = 10
        Me.Label88.Text = "Retención"
        '
        'cmbcierrecaja
        '
        Me.cmbcierrecaja.FormattingEnabled = True
        Me.cmbcierrecaja.Location = New System.Drawing.Point(130, 180)
        Me.cmbcierrecaja.Name = "cmbcierrecaja"
        Me.cmbcierrecaja.Size = New System.Drawing.Size(180, 21)
        Me.cmbcierrecaja.TabIndex = 9
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.ForeColor = System.Drawing.Color.Black
        Me.Label87.Location = New System.Drawing.Point(24, 183)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(72, 13)
        Me.Label87.TabIndex = 8
        Me.Label87.Text = "Cierre de caja"
        '
        'cmbnentrega
        '
        Me.cmbnentrega.FormattingEnabled = True
        Me.cmbnentrega.Location = New System.Drawing.Point(130, 128)
        Me.cmbnentrega.Name = "cmbnentrega"
        Me.cmbnentrega.Size = New System.Drawing.Size(180, 21)
        Me.cmbnentrega.TabIndex = 7
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.ForeColor = System.Drawing.Color.Black
        Me.Label86.Location = New System.Drawing.Point(24, 131)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(90, 13)
        Me.Label86.TabIndex = 6
        Me.Label86.Text = "Notas de Entrega"
        '
        'cmbnventa
        '
        Me.cmbnventa.FormattingEnabled = True
        Me.cmbnventa.Location = New System.Drawing.Point(130, 102)
        Me.cmbnventa.Name = "cmbnventa"
        Me.cmbnventa.Size = New System.Drawing.Size(180, 21)
        Me.cmbnventa.TabIndex = 5
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.ForeColor = System.Drawing.Color.Black
        Me.Label85.Location = New System.Drawing.Point(24, 105)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(81, 13)
        Me.Label85.TabIndex = 4
        Me.Label85.Text = "Notas de Venta"
        '
        'cmbfacturas
        '
        Me.cmbfacturas.FormattingEnabled = True
        Me.cmbfacturas.Location = New System.Drawing.Point(130, 76)
        Me.cmbfacturas.Name = "cmbfacturas"
        Me.cmbfacturas.Size = New System.Drawing.Size(180, 21)
        Me.cmbfacturas.TabIndex = 3
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.ForeColor = System.Drawing.Color.Black
        Me.Label84.Location = New System.Drawing.Point(24, 79)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(48, 13)
        Me.Label84.TabIndex = 2
        Me.Label84.Text = "Facturas"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.Location = New System.Drawing.Point(31, 24)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(234, 13)
        Me.Label82.TabIndex = 0
        Me.Label82.Text = "Asignación de documentos a impresoras"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Button33)
        Me.TabPage9.Controls.Add(Me.CheckBox1)
        Me.TabPage9.Controls.Add(Me.grpfomrulasrol)
        Me.TabPage9.Controls.Add(Me.txtcuentaaportepatronal)
        Me.TabPage9.Controls.Add(Me.Label131)
        Me.TabPage9.Controls.Add(Me.txtctavacacionporpagar)
        Me.TabPage9.Controls.Add(Me.Label125)
        Me.TabPage9.Controls.Add(Me.txtctaxivporpagar)
        Me.TabPage9.Controls.Add(Me.Label124)
        Me.TabPage9.Controls.Add(Me.txtctaxiiiporpagar)
        Me.TabPage9.Controls.Add(Me.Label123)
        Me.TabPage9.Controls.Add(Me.txtctafreservaporpagar)
        Me.TabPage9.Controls.Add(Me.Label113)
        Me.TabPage9.Controls.Add(Me.txtctasueldoporpagar)
        Me.TabPage9.Controls.Add(Me.Label40)
        Me.TabPage9.Controls.Add(Me.txtctafreserva)
        Me.TabPage9.Controls.Add(Me.Label42)
        Me.TabPage9.Controls.Add(Me.txtctavacacion)
        Me.TabPage9.Controls.Add(Me.Label36)
        Me.TabPage9.Controls.Add(Me.Label34)
        Me.TabPage9.Controls.Add(Me.cmbmespagoxiv)
        Me.TabPage9.Controls.Add(Me.Label32)
        Me.TabPage9.Controls.Add(Me.cmbmespagoxiii)
        Me.TabPage9.Controls.Add(Me.Label30)
        Me.TabPage9.Controls.Add(Me.Label25)
        Me.TabPage9.Controls.Add(Me.txtctaanticipos)
        Me.TabPage9.Controls.Add(Me.Label16)
        Me.TabPage9.Controls.Add(Me.txtctaimpuestorenta)
        Me.TabPage9.Controls.Add(Me.Label19)
        Me.TabPage9.Controls.Add(Me.txtctaaporteiess)
        Me.TabPage9.Controls.Add(Me.Label21)
        Me.TabPage9.Controls.Add(Me.txtctacomision)
        Me.TabPage9.Controls.Add(Me.Label14)
        Me.TabPage9.Controls.Add(Me.txtctaxiv)
        Me.TabPage9.Controls.Add(Me.Label12)
        Me.TabPage9.Controls.Add(Me.txtctaxiii)
        Me.TabPage9.Controls.Add(Me.Label10)
        Me.TabPage9.Controls.Add(Me.txtctahorasextras)
        Me.TabPage9.Controls.Add(Me.Label8)
        Me.TabPage9.Controls.Add(Me.txtctasueldo)
        Me.TabPage9.Controls.Add(Me.Label7)
        Me.TabPage9.Controls.Add(Me.Button14)
        Me.TabPage9.Controls.Add(Me.Label99)
        Me.TabPage9.Controls.Add(Me.g)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(641, 399)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Roles"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button33.ForeColor = System.Drawing.Color.Black
        Me.Button33.Location = New System.Drawing.Point(427, 363)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(98, 23)
        Me.Button33.TabIndex = 181
        Me.Button33.Text = "Activar"
        Me.Button33.UseVisualStyleBackColor = False
        Me.Button33.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(331, 11)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox1.TabIndex = 180
        Me.CheckBox1.Text = "Formulas usadas"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'grpfomrulasrol
        '
        Me.grpfomrulasrol.Controls.Add(Me.Label134)
        Me.grpfomrulasrol.Controls.Add(Me.Label133)
        Me.grpfomrulasrol.Controls.Add(Me.Label132)
        Me.grpfomrulasrol.Controls.Add(Me.Label130)
        Me.grpfomrulasrol.Controls.Add(Me.Label129)
        Me.grpfomrulasrol.Controls.Add(Me.Label128)
        Me.grpfomrulasrol.Controls.Add(Me.Label127)
        Me.grpfomrulasrol.Controls.Add(Me.Label126)
        Me.grpfomrulasrol.Location = New System.Drawing.Point(235, 28)
        Me.grpfomrulasrol.Name = "grpfomrulasrol"
        Me.grpfomrulasrol.Size = New System.Drawing.Size(360, 165)
        Me.grpfomrulasrol.TabIndex = 179
        Me.grpfomrulasrol.TabStop = False
        Me.grpfomrulasrol.Visible = False
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.ForeColor = System.Drawing.Color.Black
        Me.Label134.Location = New System.Drawing.Point(19, 145)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(134, 13)
        Me.Label134.TabIndex = 143
        Me.Label134.Text = "H100= (numhoras/240) x 2"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.ForeColor = System.Drawing.Color.Black
        Me.Label133.Location = New System.Drawing.Point(19, 125)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(137, 13)
        Me.Label133.TabIndex = 142
        Me.Label133.Text = "H50= (numhoras/240) x 1.5"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.ForeColor = System.Drawing.Color.Black
        Me.Label132.Location = New System.Drawing.Point(19, 66)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(214, 13)
        Me.Label132.TabIndex = 141
        Me.Label132.Text = "Vacaciones = (SUELDO + h50 + h100) / 24"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.ForeColor = System.Drawing.Color.Black
        Me.Label130.Location = New System.Drawing.Point(19, 104)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(283, 13)
        Me.Label130.TabIndex = 140
        Me.Label130.Text = "Aporte Patronal = (SUELDO + h50 + h100) x % ap patronal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.ForeColor = System.Drawing.Color.Black
        Me.Label129.Location = New System.Drawing.Point(19, 84)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(287, 13)
        Me.Label129.TabIndex = 139
        Me.Label129.Text = "Aporte Personal = (SUELDO + h50 + h100) x % ap personal"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.ForeColor = System.Drawing.Color.Black
        Me.Label128.Location = New System.Drawing.Point(18, 48)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(228, 13)
        Me.Label128.TabIndex = 138
        Me.Label128.Text = "Fondo Reserva= (SUELDO + h50 + h100) / 12"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.ForeColor = System.Drawing.Color.Black
        Me.Label127.Location = New System.Drawing.Point(18, 31)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(104, 13)
        Me.Label127.TabIndex = 137
        Me.Label127.Text = "XIV = (BASICO) / 12"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.ForeColor = System.Drawing.Color.Black
        Me.Label126.Location = New System.Drawing.Point(18, 14)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(174, 13)
        Me.Label126.TabIndex = 136
        Me.Label126.Text = "XIII = (SUELDO + h50 + h100) / 12"
        '
        'txtcuentaaportepatronal
        '
        Me.txtcuentaaportepatronal.BackColor = System.Drawing.SystemColors.Info
        Me.txtcuentaaportepatronal.Location = New System.Drawing.Point(256, 349)
        Me.txtcuentaaportepatronal.Name = "txtcuentaaportepatronal"
        Me.txtcuentaaportepatronal.Size = New System.Drawing.Size(103, 20)
        Me.txtcuentaaportepatronal.TabIndex = 178
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.ForeColor = System.Drawing.Color.Black
        Me.Label131.Location = New System.Drawing.Point(154, 352)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(80, 13)
        Me.Label131.TabIndex = 177
        Me.Label131.Text = "Aporte Patronal"
        '
        'txtctavacacionporpagar
        '
        Me.txtctavacacionporpagar.BackColor = System.Drawing.SystemColors.Info
        Me.txtctavacacionporpagar.Location = New System.Drawing.Point(492, 337)
        Me.txtctavacacionporpagar.Name = "txtctavacacionporpagar"
        Me.txtctavacacionporpagar.Size = New System.Drawing.Size(103, 20)
        Me.txtctavacacionporpagar.TabIndex = 164
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.ForeColor = System.Drawing.Color.Black
        Me.Label125.Location = New System.Drawing.Point(393, 341)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(89, 13)
        Me.Label125.TabIndex = 163
        Me.Label125.Text = "Vacac. por pagar"
        '
        'txtctaxivporpagar
        '
        Me.txtctaxivporpagar.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaxivporpagar.Location = New System.Drawing.Point(492, 319)
        Me.txtctaxivporpagar.Name = "txtctaxivporpagar"
        Me.txtctaxivporpagar.Size = New System.Drawing.Size(103, 20)
        Me.txtctaxivporpagar.TabIndex = 162
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.ForeColor = System.Drawing.Color.Black
        Me.Label124.Location = New System.Drawing.Point(393, 323)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(72, 13)
        Me.Label124.TabIndex = 161
        Me.Label124.Text = "XIV por pagar"
        '
        'txtctaxiiiporpagar
        '
        Me.txtctaxiiiporpagar.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaxiiiporpagar.Location = New System.Drawing.Point(492, 302)
        Me.txtctaxiiiporpagar.Name = "txtctaxiiiporpagar"
        Me.txtctaxiiiporpagar.Size = New System.Drawing.Size(103, 20)
        Me.txtctaxiiiporpagar.TabIndex = 160
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.ForeColor = System.Drawing.Color.Black
        Me.Label123.Location = New System.Drawing.Point(393, 306)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(71, 13)
        Me.Label123.TabIndex = 159
        Me.Label123.Text = "XIII por pagar"
        '
        'txtctafreservaporpagar
        '
        Me.txtctafreservaporpagar.BackColor = System.Drawing.SystemColors.Info
        Me.txtctafreservaporpagar.Location = New System.Drawing.Point(492, 284)
        Me.txtctafreservaporpagar.Name = "txtctafreservaporpagar"
        Me.txtctafreservaporpagar.Size = New System.Drawing.Size(103, 20)
        Me.txtctafreservaporpagar.TabIndex = 158
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.ForeColor = System.Drawing.Color.Black
        Me.Label113.Location = New System.Drawing.Point(393, 288)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(101, 13)
        Me.Label113.TabIndex = 157
        Me.Label113.Text = "FReserva por pagar"
        '
        'txtctasueldoporpagar
        '
        Me.txtctasueldoporpagar.BackColor = System.Drawing.SystemColors.Info
        Me.txtctasueldoporpagar.Location = New System.Drawing.Point(492, 258)
        Me.txtctasueldoporpagar.Name = "txtctasueldoporpagar"
        Me.txtctasueldoporpagar.Size = New System.Drawing.Size(103, 20)
        Me.txtctasueldoporpagar.TabIndex = 156
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(393, 262)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(93, 13)
        Me.Label40.TabIndex = 155
        Me.Label40.Text = "Sueldos por pagar"
        '
        'txtctafreserva
        '
        Me.txtctafreserva.BackColor = System.Drawing.SystemColors.Info
        Me.txtctafreserva.Location = New System.Drawing.Point(256, 218)
        Me.txtctafreserva.Name = "txtctafreserva"
        Me.txtctafreserva.Size = New System.Drawing.Size(103, 20)
        Me.txtctafreserva.TabIndex = 154
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(172, 221)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(56, 13)
        Me.Label42.TabIndex = 153
        Me.Label42.Text = "F.Reserva"
        '
        'txtctavacacion
        '
        Me.txtctavacacion.BackColor = System.Drawing.SystemColors.Info
        Me.txtctavacacion.Location = New System.Drawing.Point(256, 323)
        Me.txtctavacacion.Name = "txtctavacacion"
        Me.txtctavacacion.Size = New System.Drawing.Size(103, 20)
        Me.txtctavacacion.TabIndex = 148
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(172, 326)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(63, 13)
        Me.Label36.TabIndex = 147
        Me.Label36.Text = "Vacaciones"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(13, 258)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(124, 13)
        Me.Label34.TabIndex = 146
        Me.Label34.Text = "Mes de Pago XIV sueldo"
        Me.Label34.Visible = False
        '
        'cmbmespagoxiv
        '
        Me.cmbmespagoxiv.FormattingEnabled = True
        Me.cmbmespagoxiv.Items.AddRange(New Object() {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE", Global.Microsoft.VisualBasic.ChrW(9)})
        Me.cmbmespagoxiv.Location = New System.Drawing.Point(16, 274)
        Me.cmbmespagoxiv.Name = "cmbmespagoxiv"
        Me.cmbmespagoxiv.Size = New System.Drawing.Size(117, 21)
        Me.cmbmespagoxiv.TabIndex = 145
        Me.cmbmespagoxiv.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(13, 200)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(123, 13)
        Me.Label32.TabIndex = 144
        Me.Label32.Text = "Mes de Pago XIII sueldo"
        Me.Label32.Visible = False
        '
        'cmbmespagoxiii
        '
        Me.cmbmespagoxiii.FormattingEnabled = True
        Me.cmbmespagoxiii.Items.AddRange(New Object() {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE", Global.Microsoft.VisualBasic.ChrW(9)})
        Me.cmbmespagoxiii.Location = New System.Drawing.Point(16, 217)
        Me.cmbmespagoxiii.Name = "cmbmespagoxiii"
        Me.cmbmespagoxiii.Size = New System.Drawing.Size(117, 21)
        Me.cmbmespagoxiii.TabIndex = 143
        Me.cmbmespagoxiii.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(598, 201)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(21, 13)
        Me.Label30.TabIndex = 142
        Me.Label30.Text = "F1"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(361, 201)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 13)
        Me.Label25.TabIndex = 141
        Me.Label25.Text = "F1"
        '
        'txtctaanticipos
        '
        Me.txtctaanticipos.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaanticipos.Location = New System.Drawing.Point(492, 239)
        Me.txtctaanticipos.Name = "txtctaanticipos"
        Me.txtctaanticipos.Size = New System.Drawing.Size(103, 20)
        Me.txtctaanticipos.TabIndex = 140
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(393, 242)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 13)
        Me.Label16.TabIndex = 139
        Me.Label16.Text = "Descuentos/Antic."
        '
        'txtctaimpuestorenta
        '
        Me.txtctaimpuestorenta.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaimpuestorenta.Location = New System.Drawing.Point(492, 218)
        Me.txtctaimpuestorenta.Name = "txtctaimpuestorenta"
        Me.txtctaimpuestorenta.Size = New System.Drawing.Size(103, 20)
        Me.txtctaimpuestorenta.TabIndex = 138
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(393, 221)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(82, 13)
        Me.Label19.TabIndex = 137
        Me.Label19.Text = "Impuesto Renta"
        '
        'txtctaaporteiess
        '
        Me.txtctaaporteiess.BackColor = System.Drawing.SystemColors.Info
        Me.txtctaaporteiess.Location = New System.Drawing.Point(492, 197)
        Me.txtctaaporteiess.Name = "txtctaaporteiess"
        Me.txtctaaporteiess.Size = New System.Drawing.Size(103, 20)
        Me.txtctaaporteiess.TabIndex = 136
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(393, 200)
        Me.Label21.Name = "Label21"

    End Sub

End Class
