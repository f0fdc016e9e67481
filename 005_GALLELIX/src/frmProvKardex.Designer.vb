<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProvKardex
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProvKardex))
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtnombre = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtruc = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dthasta = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtdesde = New System.Windows.Forms.DateTimePicker
        Me.Button3 = New System.Windows.Forms.Button
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkabonos = New System.Windows.Forms.CheckBox
        Me.txtnfact = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.cmbmes = New System.Windows.Forms.ComboBox
        Me.chkanticipos = New System.Windows.Forms.CheckBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.chk_solo_vencidas = New System.Windows.Forms.CheckBox
        Me.Button11 = New System.Windows.Forms.Button
        Me.GRILLA = New AxMSFlexGridLib.AxMSFlexGrid
        Me.LBLPORCENTAJEATRASO = New System.Windows.Forms.Label
        Me.CHKEXCEL = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.GRILLA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(337, 84)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(160, 23)
        Me.Button2.TabIndex = 145
        Me.Button2.Text = "Cuentas por Pagar todos Doc."
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(21, 180)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(161, 23)
        Me.Button1.TabIndex = 144
        Me.Button1.Text = "Kardex por tipo Documento"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(196, 132)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(21, 13)
        Me.Label39.TabIndex = 143
        Me.Label39.Text = "F1"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(84, 154)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.ReadOnly = True
        Me.txtnombre.Size = New System.Drawing.Size(199, 20)
        Me.txtnombre.TabIndex = 140
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(18, 154)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 13)
        Me.Label40.TabIndex = 142
        Me.Label40.Text = "Nombre"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(18, 129)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(30, 13)
        Me.Label41.TabIndex = 141
        Me.Label41.Text = "Ruc"
        '
        'txtruc
        '
        Me.txtruc.Location = New System.Drawing.Point(85, 128)
        Me.txtruc.MaxLength = 15
        Me.txtruc.Name = "txtruc"
        Me.txtruc.Size = New System.Drawing.Size(108, 20)
        Me.txtruc.TabIndex = 139
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(18, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 138
        Me.Label2.Text = "Hasta"
        '
        'dthasta
        '
        Me.dthasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dthasta.Location = New System.Drawing.Point(84, 45)
        Me.dthasta.Name = "dthasta"
        Me.dthasta.Size = New System.Drawing.Size(109, 20)
        Me.dthasta.TabIndex = 137
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(18, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 136
        Me.Label1.Text = "Desde"
        '
        'dtdesde
        '
        Me.dtdesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtdesde.Location = New System.Drawing.Point(84, 19)
        Me.dtdesde.Name = "dtdesde"
        Me.dtdesde.Size = New System.Drawing.Size(109, 20)
        Me.dtdesde.TabIndex = 135
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(337, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(259, 23)
        Me.Button3.TabIndex = 146
        Me.Button3.Text = "Facturas vencidas por tipo Documento"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Items.AddRange(New Object() {"FACTURA", "NVENTA", "NENTREGA", "LCOMPRA", "NDEBITO"})
        Me.cmbtipodoc.Location = New System.Drawing.Point(84, 71)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(109, 23)
        Me.cmbtipodoc.TabIndex = 148
        Me.cmbtipodoc.Text = "FACTURA"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(18, 76)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(32, 13)
        Me.Label36.TabIndex = 147
        Me.Label36.Text = "Tipo"
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(336, 217)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(260, 25)
        Me.Button4.TabIndex = 149
        Me.Button4.Text = "Cerrar"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(9, 518)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(587, 26)
        Me.TextBox1.TabIndex = 152
        Me.TextBox1.Text = "Reportes de Cuentas por pagar y kardex de proveedor."
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.BackColor = System.Drawing.SystemColors.Control
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(337, 113)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(259, 23)
        Me.Button5.TabIndex = 153
        Me.Button5.Text = "Cuentas por Pagar Resumen todos Doc."
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.BackColor = System.Drawing.SystemColors.Control
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(336, 55)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(260, 23)
        Me.Button6.TabIndex = 155
        Me.Button6.Text = "Cuentas por pagar por Antiguedad"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkabonos)
        Me.GroupBox1.Controls.Add(Me.txtnfact)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label72)
        Me.GroupBox1.Controls.Add(Me.cmbmes)
        Me.GroupBox1.Controls.Add(Me.dtdesde)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dthasta)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtruc)
        Me.GroupBox1.Controls.Add(Me.cmbtipodoc)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.txtnombre)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(303, 225)
        Me.GroupBox1.TabIndex = 156
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Kardex"
        '
        'chkabonos
        '
        Me.chkabonos.AutoSize = True
        Me.chkabonos.ForeColor = System.Drawing.Color.Black
        Me.chkabonos.Location = New System.Drawing.Point(197, 184)
        Me.chkabonos.Name = "chkabonos"
        Me.chkabonos.Size = New System.Drawing.Size(86, 17)
        Me.chkabonos.TabIndex = 261
        Me.chkabonos.Text = "Solo Abonos"
        Me.chkabonos.UseVisualStyleBackColor = True
        '
        'txtnfact
        '
        Me.txtnfact.Location = New System.Drawing.Point(223, 129)
        Me.txtnfact.MaxLength = 15
        Me.txtnfact.Name = "txtnfact"
        Me.txtnfact.Size = New System.Drawing.Size(60, 20)
        Me.txtnfact.TabIndex = 260
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(220, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 259
        Me.Label4.Text = "N.Fact"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Black
        Me.Label72.Location = New System.Drawing.Point(18, 104)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(30, 13)
        Me.Label72.TabIndex = 258
        Me.Label72.Text = "Mes"
        '
        'cmbmes
        '
        Me.cmbmes.FormattingEnabled = True
        Me.cmbmes.Location = New System.Drawing.Point(84, 101)
        Me.cmbmes.Name = "cmbmes"
        Me.cmbmes.Size = New System.Drawing.Size(122, 21)
        Me.cmbmes.TabIndex = 257
        '
        'chkanticipos
        '
        Me.chkanticipos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkanticipos.AutoSize = True
        Me.chkanticipos.Checked = True
        Me.chkanticipos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkanticipos.ForeColor = System.Drawing.Color.Black
        Me.chkanticipos.Location = New System.Drawing.Point(406, 194)
        Me.chkanticipos.Name = "chkanticipos"
        Me.chkanticipos.Size = New System.Drawing.Size(125, 17)
        Me.chkanticipos.TabIndex = 160
        Me.chkanticipos.Text = "Anticipos Pendientes"
        Me.chkanticipos.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(337, 167)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(259, 23)
        Me.Button8.TabIndex = 159
        Me.Button8.Text = "Anticipos Proveedores"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'chk_solo_vencidas
        '
        Me.chk_solo_vencidas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_solo_vencidas.AutoSize = True
        Me.chk_solo_vencidas.ForeColor = System.Drawing.Color.Black
        Me.chk_solo_vencidas.Location = New System.Drawing.Point(503, 88)
        Me.chk_solo_vencidas.Name = "chk_solo_vencidas"
        Me.chk_solo_vencidas.Size = New System.Drawing.Size(93, 17)
        Me.chk_solo_vencidas.TabIndex = 259
        Me.chk_solo_vencidas.Text = "Solo vencidas"
        Me.chk_solo_vencidas.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Location = New System.Drawing.Point(9, 271)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(303, 24)
        Me.Button11.TabIndex = 260
        Me.Button11.Text = "Analisis de cartera cancelada"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'GRILLA
        '
        Me.GRILLA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GRILLA.Location = New System.Drawing.Point(9, 301)
        Me.GRILLA.Name = "GRILLA"
        Me.GRILLA.OcxState = CType(resources.GetObject("GRILLA.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GRILLA.Size = New System.Drawing.Size(587, 190)
        Me.GRILLA.TabIndex = 261
        '
        'LBLPORCENTAJEATRASO
        '
        Me.LBLPORCENTAJEATRASO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBLPORCENTAJEATRASO.AutoSize = True
        Me.LBLPORCENTAJEATRASO.BackColor = System.Drawing.Color.Transparent
        Me.LBLPORCENTAJEATRASO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLPORCENTAJEATRASO.ForeColor = System.Drawing.Color.Black
        Me.LBLPORCENTAJEATRASO.Location = New System.Drawing.Point(564, 494)
        Me.LBLPORCENTAJEATRASO.Name = "LBLPORCENTAJEATRASO"
        Me.LBLPORCENTAJEATRASO.Size = New System.Drawing.Size(32, 13)
        Me.LBLPORCENTAJEATRASO.TabIndex = 262
        Me.LBLPORCENTAJEATRASO.Text = "0.00"
        '
        'CHKEXCEL
        '
        Me.CHKEXCEL.AutoSize = True
        Me.CHKEXCEL.ForeColor = System.Drawing.Color.Black
        Me.CHKEXCEL.Location = New System.Drawing.Point(318, 276)
        Me.CHKEXCEL.Name = "CHKEXCEL"
        Me.CHKEXCEL.Size = New System.Drawing.Size(93, 17)
        Me.CHKEXCEL.TabIndex = 263
        Me.CHKEXCEL.Text = "Enviar a excel"
        Me.CHKEXCEL.UseVisualStyleBackColor = True
        '
        'FrmProvKardex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button4
        Me.ClientSize = New System.Drawing.Size(611, 556)
        Me.Controls.Add(Me.CHKEXCEL)
        Me.Controls.Add(Me.LBLPORCENTAJEATRASO)
        Me.Controls.Add(Me.GRILLA)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.chk_solo_vencidas)
        Me.Controls.Add(Me.chkanticipos)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmProvKardex"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Listado de Cuentas por Pagar"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GRILLA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtruc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dthasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtdesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cmbtipodoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents cmbmes As System.Windows.Forms.ComboBox
    Friend WithEvents chkanticipos As System.Windows.Forms.CheckBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents txtnfact As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chk_solo_vencidas As System.Windows.Forms.CheckBox
    Friend WithEvents chkabonos As System.Windows.Forms.CheckBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents GRILLA As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents LBLPORCENTAJEATRASO As System.Windows.Forms.Label
    Friend WithEvents CHKEXCEL As System.Windows.Forms.CheckBox
End Class
