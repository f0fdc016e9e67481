<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCBReportes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCBReportes))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbreportes = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtdesde = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dthasta = New System.Windows.Forms.DateTimePicker()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.grilla2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.option1 = New System.Windows.Forms.RadioButton()
        Me.option2 = New System.Windows.Forms.RadioButton()
        Me.option3 = New System.Windows.Forms.RadioButton()
        Me.grilla3 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.grilla1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.CHKEXCEL = New System.Windows.Forms.CheckBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GRILLASALDOS = New AxMSFlexGridLib.AxMSFlexGrid()
        CType(Me.grilla2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grilla3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grilla1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GRILLASALDOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(384, 76)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(123, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Reporte"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(20, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Reporte de Cheques"
        Me.Label1.Visible = False
        '
        'cmbreportes
        '
        Me.cmbreportes.FormattingEnabled = True
        Me.cmbreportes.Items.AddRange(New Object() {"Todos los cheques", "Cheques recibidos que no estan acreditados", "Cheques recibidos que ya estan acreditados", "Cheques emitidos que no estan debitados", "Cheques emitidos que estan debitados", "Cheques emitidos y no anulados", "Cheques anulados"})
        Me.cmbreportes.Location = New System.Drawing.Point(153, 78)
        Me.cmbreportes.Name = "cmbreportes"
        Me.cmbreportes.Size = New System.Drawing.Size(225, 21)
        Me.cmbreportes.TabIndex = 2
        Me.cmbreportes.Text = "Todos los cheques"
        Me.cmbreportes.Visible = False
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(644, 23)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(188, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Histórico de Saldos Bancarios"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(700, 184)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(144, 23)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Presentar entre fechas"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(23, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Desde"
        '
        'dtdesde
        '
        Me.dtdesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtdesde.Location = New System.Drawing.Point(68, 23)
        Me.dtdesde.Name = "dtdesde"
        Me.dtdesde.Size = New System.Drawing.Size(89, 20)
        Me.dtdesde.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(168, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Hasta"
        '
        'dthasta
        '
        Me.dthasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dthasta.Location = New System.Drawing.Point(209, 23)
        Me.dthasta.Name = "dthasta"
        Me.dthasta.Size = New System.Drawing.Size(88, 20)
        Me.dthasta.TabIndex = 8
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(725, 409)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(121, 23)
        Me.Button4.TabIndex = 123
        Me.Button4.Text = "Cerrar"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'grilla2
        '
        Me.grilla2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grilla2.Location = New System.Drawing.Point(8, 105)
        Me.grilla2.Name = "grilla2"
        Me.grilla2.OcxState = CType(resources.GetObject("grilla2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grilla2.Size = New System.Drawing.Size(484, 131)
        Me.grilla2.TabIndex = 124
        '
        'option1
        '
        Me.option1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.option1.AutoSize = True
        Me.option1.Checked = True
        Me.option1.ForeColor = System.Drawing.Color.Black
        Me.option1.Location = New System.Drawing.Point(704, 109)
        Me.option1.Name = "option1"
        Me.option1.Size = New System.Drawing.Size(108, 17)
        Me.option1.TabIndex = 125
        Me.option1.TabStop = True
        Me.option1.Text = "Cheques emitidos"
        Me.option1.UseVisualStyleBackColor = True
        '
        'option2
        '
        Me.option2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.option2.AutoSize = True
        Me.option2.ForeColor = System.Drawing.Color.Black
        Me.option2.Location = New System.Drawing.Point(704, 132)
        Me.option2.Name = "option2"
        Me.option2.Size = New System.Drawing.Size(112, 17)
        Me.option2.TabIndex = 126
        Me.option2.Text = "Cheques recibidos"
        Me.option2.UseVisualStyleBackColor = True
        '
        'option3
        '
        Me.option3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.option3.AutoSize = True
        Me.option3.ForeColor = System.Drawing.Color.Black
        Me.option3.Location = New System.Drawing.Point(704, 155)
        Me.option3.Name = "option3"
        Me.option3.Size = New System.Drawing.Size(85, 17)
        Me.option3.TabIndex = 127
        Me.option3.Text = "Documentos"
        Me.option3.UseVisualStyleBackColor = True
        '
        'grilla3
        '
        Me.grilla3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grilla3.Location = New System.Drawing.Point(12, 246)
        Me.grilla3.Name = "grilla3"
        Me.grilla3.OcxState = CType(resources.GetObject("grilla3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grilla3.Size = New System.Drawing.Size(836, 157)
        Me.grilla3.TabIndex = 128
        '
        'grilla1
        '
        Me.grilla1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grilla1.Location = New System.Drawing.Point(10, 245)
        Me.grilla1.Name = "grilla1"
        Me.grilla1.OcxState = CType(resources.GetObject("grilla1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grilla1.Size = New System.Drawing.Size(837, 158)
        Me.grilla1.TabIndex = 129
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(71, 409)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 130
        Me.Label4.Text = "....."
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(7, 409)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 131
        Me.Label5.Text = "Total"
        '
        'Button5
        '
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(498, 23)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(140, 23)
        Me.Button5.TabIndex = 132
        Me.Button5.Text = "Listado de Bancos"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'CHKEXCEL
        '
        Me.CHKEXCEL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHKEXCEL.AutoSize = True
        Me.CHKEXCEL.ForeColor = System.Drawing.Color.Black
        Me.CHKEXCEL.Location = New System.Drawing.Point(719, 86)
        Me.CHKEXCEL.Name = "CHKEXCEL"
        Me.CHKEXCEL.Size = New System.Drawing.Size(93, 17)
        Me.CHKEXCEL.TabIndex = 133
        Me.CHKEXCEL.Text = "Enviar a excel"
        Me.CHKEXCEL.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(699, 213)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(145, 23)
        Me.Button6.TabIndex = 136
        Me.Button6.Text = "Enviar excel todos mov."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GRILLASALDOS
        '
        Me.GRILLASALDOS.Location = New System.Drawing.Point(498, 109)
        Me.GRILLASALDOS.Name = "GRILLASALDOS"
        Me.GRILLASALDOS.OcxState = CType(resources.GetObject("GRILLASALDOS.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GRILLASALDOS.Size = New System.Drawing.Size(200, 89)
        Me.GRILLASALDOS.TabIndex = 137
        '
        'FrmCBReportes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 477)
        Me.Controls.Add(Me.GRILLASALDOS)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.CHKEXCEL)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grilla3)
        Me.Controls.Add(Me.option3)
        Me.Controls.Add(Me.option2)
        Me.Controls.Add(Me.option1)
        Me.Controls.Add(Me.grilla2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.dthasta)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtdesde)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cmbreportes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.grilla1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCBReportes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Reportes de Conciliación Bancaria..."
        CType(Me.grilla2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grilla3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grilla1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GRILLASALDOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbreportes As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtdesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dthasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents grilla2 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents option1 As System.Windows.Forms.RadioButton
    Friend WithEvents option2 As System.Windows.Forms.RadioButton
    Friend WithEvents option3 As System.Windows.Forms.RadioButton
    Friend WithEvents grilla3 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents grilla1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents CHKEXCEL As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GRILLASALDOS As AxMSFlexGridLib.AxMSFlexGrid
End Class
