<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProdTraspasoentrelocal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProdTraspasoentrelocal))
        Me.GRILLA = New AxMSFlexGridLib.AxMSFlexGrid
        Me.optcompra = New System.Windows.Forms.RadioButton
        Me.opttransferencia = New System.Windows.Forms.RadioButton
        Me.dtfecha = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblnumero = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtconcep1 = New System.Windows.Forms.TextBox
        Me.cmblocal2 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmbtransferencias = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtbodega = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtcuentaegreso = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtcuentaingreso = New System.Windows.Forms.TextBox
        Me.lblresponsable = New System.Windows.Forms.Label
        CType(Me.GRILLA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GRILLA
        '
        Me.GRILLA.Location = New System.Drawing.Point(12, 122)
        Me.GRILLA.Name = "GRILLA"
        Me.GRILLA.OcxState = CType(resources.GetObject("GRILLA.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GRILLA.Size = New System.Drawing.Size(779, 320)
        Me.GRILLA.TabIndex = 27
        '
        'optcompra
        '
        Me.optcompra.AutoSize = True
        Me.optcompra.ForeColor = System.Drawing.Color.Black
        Me.optcompra.Location = New System.Drawing.Point(394, 21)
        Me.optcompra.Name = "optcompra"
        Me.optcompra.Size = New System.Drawing.Size(61, 17)
        Me.optcompra.TabIndex = 87
        Me.optcompra.Text = "Compra"
        Me.optcompra.UseVisualStyleBackColor = True
        Me.optcompra.Visible = False
        '
        'opttransferencia
        '
        Me.opttransferencia.AutoSize = True
        Me.opttransferencia.Checked = True
        Me.opttransferencia.ForeColor = System.Drawing.Color.Black
        Me.opttransferencia.Location = New System.Drawing.Point(284, 21)
        Me.opttransferencia.Name = "opttransferencia"
        Me.opttransferencia.Size = New System.Drawing.Size(90, 17)
        Me.opttransferencia.TabIndex = 86
        Me.opttransferencia.TabStop = True
        Me.opttransferencia.Text = "Transferencia"
        Me.opttransferencia.UseVisualStyleBackColor = True
        '
        'dtfecha
        '
        Me.dtfecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfecha.Location = New System.Drawing.Point(70, 19)
        Me.dtfecha.Name = "dtfecha"
        Me.dtfecha.Size = New System.Drawing.Size(91, 20)
        Me.dtfecha.TabIndex = 85
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(16, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 84
        Me.Label5.Text = "Fecha"
        '
        'lblnumero
        '
        Me.lblnumero.AutoSize = True
        Me.lblnumero.ForeColor = System.Drawing.Color.Black
        Me.lblnumero.Location = New System.Drawing.Point(219, 49)
        Me.lblnumero.Name = "lblnumero"
        Me.lblnumero.Size = New System.Drawing.Size(13, 13)
        Me.lblnumero.TabIndex = 80
        Me.lblnumero.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(149, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 79
        Me.Label4.Text = "Numero"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(137, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 13)
        Me.Label10.TabIndex = 78
        Me.Label10.Text = "Concepto Transferencia"
        '
        'txtconcep1
        '
        Me.txtconcep1.Location = New System.Drawing.Point(264, 65)
        Me.txtconcep1.Name = "txtconcep1"
        Me.txtconcep1.Size = New System.Drawing.Size(375, 20)
        Me.txtconcep1.TabIndex = 77
        '
        'cmblocal2
        '
        Me.cmblocal2.FormattingEnabled = True
        Me.cmblocal2.Location = New System.Drawing.Point(19, 65)
        Me.cmblocal2.Name = "cmblocal2"
        Me.cmblocal2.Size = New System.Drawing.Size(112, 21)
        Me.cmblocal2.TabIndex = 76
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(16, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "Local Destino"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(151, 448)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(143, 29)
        Me.Button1.TabIndex = 93
        Me.Button1.Text = "ReimprimirTransferencia"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbtransferencias
        '
        Me.cmbtransferencias.FormattingEnabled = True
        Me.cmbtransferencias.Location = New System.Drawing.Point(96, 453)
        Me.cmbtransferencias.Name = "cmbtransferencias"
        Me.cmbtransferencias.Size = New System.Drawing.Size(49, 21)
        Me.cmbtransferencias.TabIndex = 91
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(10, 454)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(82, 13)
        Me.Label31.TabIndex = 92
        Me.Label31.Text = "# Transferencia"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.SystemColors.Info
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(671, 448)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(118, 29)
        Me.Button3.TabIndex = 90
        Me.Button3.Text = "Cerrar"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(484, 448)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(181, 29)
        Me.Button2.TabIndex = 89
        Me.Button2.Text = "Registrar Transferencia"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtbodega
        '
        Me.txtbodega.Location = New System.Drawing.Point(118, 96)
        Me.txtbodega.Name = "txtbodega"
        Me.txtbodega.Size = New System.Drawing.Size(72, 20)
        Me.txtbodega.TabIndex = 94
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(49, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 95
        Me.Label1.Text = "Bodega"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(457, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 98
        Me.Label6.Text = "F1"
        '
        'txtcuentaegreso
        '
        Me.txtcuentaegreso.BackColor = System.Drawing.Color.White
        Me.txtcuentaegreso.Location = New System.Drawing.Point(364, 91)
        Me.txtcuentaegreso.Name = "txtcuentaegreso"
        Me.txtcuentaegreso.ReadOnly = True
        Me.txtcuentaegreso.Size = New System.Drawing.Size(91, 20)
        Me.txtcuentaegreso.TabIndex = 96
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(239, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 13)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Cuenta contable Egreso"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(546, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 13)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Cuenta contable Ingreso"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(764, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 13)
        Me.Label8.TabIndex = 101
        Me.Label8.Text = "F1"
        '
        'txtcuentaingreso
        '
        Me.txtcuentaingreso.BackColor = System.Drawing.Color.White
        Me.txtcuentaingreso.Location = New System.Drawing.Point(671, 91)
        Me.txtcuentaingreso.Name = "txtcuentaingreso"
        Me.txtcuentaingreso.ReadOnly = True
        Me.txtcuentaingreso.Size = New System.Drawing.Size(91, 20)
        Me.txtcuentaingreso.TabIndex = 100
        '
        'lblresponsable
        '
        Me.lblresponsable.AutoSize = True
        Me.lblresponsable.ForeColor = System.Drawing.Color.Black
        Me.lblresponsable.Location = New System.Drawing.Point(662, 26)
        Me.lblresponsable.Name = "lblresponsable"
        Me.lblresponsable.Size = New System.Drawing.Size(88, 13)
        Me.lblresponsable.TabIndex = 104
        Me.lblresponsable.Text = "..........................."
        '
        'FrmProdTraspasoentrelocal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(803, 489)
        Me.Controls.Add(Me.lblresponsable)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtcuentaingreso)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtcuentaegreso)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtbodega)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmbtransferencias)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.optcompra)
        Me.Controls.Add(Me.opttransferencia)
        Me.Controls.Add(Me.dtfecha)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblnumero)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtconcep1)
        Me.Controls.Add(Me.cmblocal2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GRILLA)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmProdTraspasoentrelocal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Transferencia entre locales"
        CType(Me.GRILLA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GRILLA As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents optcompra As System.Windows.Forms.RadioButton
    Friend WithEvents opttransferencia As System.Windows.Forms.RadioButton
    Friend WithEvents dtfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblnumero As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtconcep1 As System.Windows.Forms.TextBox
    Friend WithEvents cmblocal2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbtransferencias As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtbodega As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcuentaegreso As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtcuentaingreso As System.Windows.Forms.TextBox
    Friend WithEvents lblresponsable As System.Windows.Forms.Label
End Class
