<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRolReportes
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRolReportes))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.OPTGENERAL = New System.Windows.Forms.RadioButton
        Me.OPTINDIVIDUAL = New System.Windows.Forms.RadioButton
        Me.OPTPLANILLAS = New System.Windows.Forms.RadioButton
        Me.OPTXIII = New System.Windows.Forms.RadioButton
        Me.OPTXIV = New System.Windows.Forms.RadioButton
        Me.OPTANTICIPOS = New System.Windows.Forms.RadioButton
        Me.OPTFONDOSRESERVA = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtcodigo = New System.Windows.Forms.TextBox
        Me.txtnombre = New System.Windows.Forms.TextBox
        Me.DTDESDE = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.DTHASTA = New System.Windows.Forms.DateTimePicker
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.GRILLA = New AxMSFlexGridLib.AxMSFlexGrid
        Me.lbltotalhoras = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label72 = New System.Windows.Forms.Label
        Me.cmbmes = New System.Windows.Forms.ComboBox
        CType(Me.GRILLA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(9, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(157, 23)
        Me.Button1.TabIndex = 123
        Me.Button1.Text = "Listado de Empleados"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(558, 405)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(150, 23)
        Me.Button3.TabIndex = 127
        Me.Button3.Text = "Cerrar"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'OPTGENERAL
        '
        Me.OPTGENERAL.AutoSize = True
        Me.OPTGENERAL.Checked = True
        Me.OPTGENERAL.ForeColor = System.Drawing.Color.Black
        Me.OPTGENERAL.Location = New System.Drawing.Point(220, 53)
        Me.OPTGENERAL.Name = "OPTGENERAL"
        Me.OPTGENERAL.Size = New System.Drawing.Size(81, 17)
        Me.OPTGENERAL.TabIndex = 133
        Me.OPTGENERAL.TabStop = True
        Me.OPTGENERAL.Text = "Rol General"
        Me.OPTGENERAL.UseVisualStyleBackColor = True
        '
        'OPTINDIVIDUAL
        '
        Me.OPTINDIVIDUAL.AutoSize = True
        Me.OPTINDIVIDUAL.ForeColor = System.Drawing.Color.Black
        Me.OPTINDIVIDUAL.Location = New System.Drawing.Point(220, 76)
        Me.OPTINDIVIDUAL.Name = "OPTINDIVIDUAL"
        Me.OPTINDIVIDUAL.Size = New System.Drawing.Size(89, 17)
        Me.OPTINDIVIDUAL.TabIndex = 134
        Me.OPTINDIVIDUAL.Text = "Rol Individual"
        Me.OPTINDIVIDUAL.UseVisualStyleBackColor = True
        '
        'OPTPLANILLAS
        '
        Me.OPTPLANILLAS.AutoSize = True
        Me.OPTPLANILLAS.ForeColor = System.Drawing.Color.Black
        Me.OPTPLANILLAS.Location = New System.Drawing.Point(220, 122)
        Me.OPTPLANILLAS.Name = "OPTPLANILLAS"
        Me.OPTPLANILLAS.Size = New System.Drawing.Size(85, 17)
        Me.OPTPLANILLAS.TabIndex = 135
        Me.OPTPLANILLAS.Text = "Planilla IESS"
        Me.OPTPLANILLAS.UseVisualStyleBackColor = True
        '
        'OPTXIII
        '
        Me.OPTXIII.AutoSize = True
        Me.OPTXIII.ForeColor = System.Drawing.Color.Black
        Me.OPTXIII.Location = New System.Drawing.Point(326, 76)
        Me.OPTXIII.Name = "OPTXIII"
        Me.OPTXIII.Size = New System.Drawing.Size(95, 17)
        Me.OPTXIII.TabIndex = 136
        Me.OPTXIII.Text = "Decimo Tercer"
        Me.OPTXIII.UseVisualStyleBackColor = True
        Me.OPTXIII.Visible = False
        '
        'OPTXIV
        '
        Me.OPTXIV.AutoSize = True
        Me.OPTXIV.ForeColor = System.Drawing.Color.Black
        Me.OPTXIV.Location = New System.Drawing.Point(326, 99)
        Me.OPTXIV.Name = "OPTXIV"
        Me.OPTXIV.Size = New System.Drawing.Size(95, 17)
        Me.OPTXIV.TabIndex = 137
        Me.OPTXIV.Text = "Decimo Cuarto"
        Me.OPTXIV.UseVisualStyleBackColor = True
        Me.OPTXIV.Visible = False
        '
        'OPTANTICIPOS
        '
        Me.OPTANTICIPOS.AutoSize = True
        Me.OPTANTICIPOS.ForeColor = System.Drawing.Color.Black
        Me.OPTANTICIPOS.Location = New System.Drawing.Point(220, 99)
        Me.OPTANTICIPOS.Name = "OPTANTICIPOS"
        Me.OPTANTICIPOS.Size = New System.Drawing.Size(82, 17)
        Me.OPTANTICIPOS.TabIndex = 138
        Me.OPTANTICIPOS.Text = "Descuentos"
        Me.OPTANTICIPOS.UseVisualStyleBackColor = True
        '
        'OPTFONDOSRESERVA
        '
        Me.OPTFONDOSRESERVA.AutoSize = True
        Me.OPTFONDOSRESERVA.ForeColor = System.Drawing.Color.Black
        Me.OPTFONDOSRESERVA.Location = New System.Drawing.Point(326, 122)
        Me.OPTFONDOSRESERVA.Name = "OPTFONDOSRESERVA"
        Me.OPTFONDOSRESERVA.Size = New System.Drawing.Size(113, 17)
        Me.OPTFONDOSRESERVA.TabIndex = 139
        Me.OPTFONDOSRESERVA.Text = "Fondo de Reserva"
        Me.OPTFONDOSRESERVA.UseVisualStyleBackColor = True
        Me.OPTFONDOSRESERVA.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(184, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 140
        Me.Label3.Text = "Empleado"
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(250, 21)
        Me.txtcodigo.Name = "txtcodigo"
        Me.txtcodigo.Size = New System.Drawing.Size(100, 20)
        Me.txtcodigo.TabIndex = 141
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(381, 21)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.ReadOnly = True
        Me.txtnombre.Size = New System.Drawing.Size(327, 20)
        Me.txtnombre.TabIndex = 142
        '
        'DTDESDE
        '
        Me.DTDESDE.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTDESDE.Location = New System.Drawing.Point(66, 48)
        Me.DTDESDE.Name = "DTDESDE"
        Me.DTDESDE.Size = New System.Drawing.Size(100, 20)
        Me.DTDESDE.TabIndex = 143
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(9, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 144
        Me.Label4.Text = "Desde"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(9, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 146
        Me.Label5.Text = "Hasta"
        '
        'DTHASTA
        '
        Me.DTHASTA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTHASTA.Location = New System.Drawing.Point(66, 73)
        Me.DTHASTA.Name = "DTHASTA"
        Me.DTHASTA.Size = New System.Drawing.Size(100, 20)
        Me.DTHASTA.TabIndex = 145
        '
        'Button4
        '
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(9, 127)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(157, 23)
        Me.Button4.TabIndex = 147
        Me.Button4.Text = "Reporte Detalle"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(9, 155)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(157, 23)
        Me.Button5.TabIndex = 148
        Me.Button5.Text = "Reporte Totales x Empl."
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(354, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 13)
        Me.Label19.TabIndex = 149
        Me.Label19.Text = "F1"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(187, 155)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(163, 23)
        Me.Button2.TabIndex = 150
        Me.Button2.Text = "Reporte"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(553, 155)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(150, 23)
        Me.Button6.TabIndex = 153
        Me.Button6.Text = "Presentar horas trabajadas"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GRILLA
        '
        Me.GRILLA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GRILLA.Location = New System.Drawing.Point(9, 188)
        Me.GRILLA.Name = "GRILLA"
        Me.GRILLA.OcxState = CType(resources.GetObject("GRILLA.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GRILLA.Size = New System.Drawing.Size(699, 208)
        Me.GRILLA.TabIndex = 154
        '
        'lbltotalhoras
        '
        Me.lbltotalhoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltotalhoras.AutoSize = True
        Me.lbltotalhoras.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalhoras.ForeColor = System.Drawing.Color.Black
        Me.lbltotalhoras.Location = New System.Drawing.Point(471, 402)
        Me.lbltotalhoras.Name = "lbltotalhoras"
        Me.lbltotalhoras.Size = New System.Drawing.Size(33, 20)
        Me.lbltotalhoras.TabIndex = 156
        Me.lbltotalhoras.Text = "......"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(378, 405)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 16)
        Me.Label1.TabIndex = 155
        Me.Label1.Text = "Total horas"
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(356, 156)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(181, 22)
        Me.Button7.TabIndex = 158
        Me.Button7.Text = "Reporte Rol por tipo Pago"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(475, 76)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(228, 23)
        Me.Button8.TabIndex = 159
        Me.Button8.Text = "Reporte Totales rubros Anual Empleados"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Black
        Me.Label72.Location = New System.Drawing.Point(12, 98)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(30, 13)
        Me.Label72.TabIndex = 258
        Me.Label72.Text = "Mes"
        '
        'cmbmes
        '
        Me.cmbmes.FormattingEnabled = True
        Me.cmbmes.Location = New System.Drawing.Point(66, 95)
        Me.cmbmes.Name = "cmbmes"
        Me.cmbmes.Size = New System.Drawing.Size(122, 21)
        Me.cmbmes.TabIndex = 257
        '
        'FrmRolReportes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(715, 480)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.cmbmes)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.lbltotalhoras)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GRILLA)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DTHASTA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DTDESDE)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.txtcodigo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.OPTFONDOSRESERVA)
        Me.Controls.Add(Me.OPTANTICIPOS)
        Me.Controls.Add(Me.OPTXIV)
        Me.Controls.Add(Me.OPTXIII)
        Me.Controls.Add(Me.OPTPLANILLAS)
        Me.Controls.Add(Me.OPTINDIVIDUAL)
        Me.Controls.Add(Me.OPTGENERAL)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRolReportes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "  Reportes de Empleados..."
        CType(Me.GRILLA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents OPTGENERAL As System.Windows.Forms.RadioButton
    Friend WithEvents OPTINDIVIDUAL As System.Windows.Forms.RadioButton
    Friend WithEvents OPTPLANILLAS As System.Windows.Forms.RadioButton
    Friend WithEvents OPTXIII As System.Windows.Forms.RadioButton
    Friend WithEvents OPTXIV As System.Windows.Forms.RadioButton
    Friend WithEvents OPTANTICIPOS As System.Windows.Forms.RadioButton
    Friend WithEvents OPTFONDOSRESERVA As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcodigo As System.Windows.Forms.TextBox
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents DTDESDE As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DTHASTA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GRILLA As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents lbltotalhoras As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents cmbmes As System.Windows.Forms.ComboBox
End Class
