<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCBDocumento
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtbanco = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtnumerocuenta = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txttipocuenta = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtfecha = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.txthora = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbconcepto = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtreferencia = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtdocumentonumero = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtvalor = New System.Windows.Forms.TextBox
        Me.option1 = New System.Windows.Forms.RadioButton
        Me.option2 = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Banco"
        '
        'txtbanco
        '
        Me.txtbanco.Location = New System.Drawing.Point(130, 15)
        Me.txtbanco.Name = "txtbanco"
        Me.txtbanco.Size = New System.Drawing.Size(250, 20)
        Me.txtbanco.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Número de cuenta"
        '
        'txtnumerocuenta
        '
        Me.txtnumerocuenta.Location = New System.Drawing.Point(130, 41)
        Me.txtnumerocuenta.Name = "txtnumerocuenta"
        Me.txtnumerocuenta.Size = New System.Drawing.Size(250, 20)
        Me.txtnumerocuenta.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tipo de cuenta"
        '
        'txttipocuenta
        '
        Me.txttipocuenta.Location = New System.Drawing.Point(130, 67)
        Me.txttipocuenta.Name = "txttipocuenta"
        Me.txttipocuenta.Size = New System.Drawing.Size(250, 20)
        Me.txttipocuenta.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Fecha"
        '
        'dtfecha
        '
        Me.dtfecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtfecha.Location = New System.Drawing.Point(130, 93)
        Me.dtfecha.Name = "dtfecha"
        Me.dtfecha.Size = New System.Drawing.Size(250, 20)
        Me.dtfecha.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Hora"
        '
        'txthora
        '
        Me.txthora.Location = New System.Drawing.Point(130, 119)
        Me.txthora.Name = "txthora"
        Me.txthora.Size = New System.Drawing.Size(250, 20)
        Me.txthora.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Concepto"
        '
        'cmbconcepto
        '
        Me.cmbconcepto.FormattingEnabled = True
        Me.cmbconcepto.Items.AddRange(New Object() {"Deposito en efectivo", "Retiro en efectivo", "Retiro de cajero", "Debito por Mantenimiento de cuenta", "Credito por intereses", "Nota de debito bancaria", "Nota de credito bancaria"})
        Me.cmbconcepto.Location = New System.Drawing.Point(130, 145)
        Me.cmbconcepto.Name = "cmbconcepto"
        Me.cmbconcepto.Size = New System.Drawing.Size(250, 20)
        Me.cmbconcepto.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 174)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Referencia"
        '
        'txtreferencia
        '
        Me.txtreferencia.Location = New System.Drawing.Point(130, 171)
        Me.txtreferencia.Name = "txtreferencia"
        Me.txtreferencia.Size = New System.Drawing.Size(250, 20)
        Me.txtreferencia.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 200)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Documento número"
        '
        'txtdocumentonumero
        '
        Me.txtdocumentonumero.Location = New System.Drawing.Point(130, 197)
        Me.txtdocumentonumero.Name = "txtdocumentonumero"
        Me.txtdocumentonumero.Size = New System.Drawing.Size(250, 20)
        Me.txtdocumentonumero.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 226)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Valor"
        '
        'txtvalor
        '
        Me.txtvalor.Location = New System.Drawing.Point(130, 223)
        Me.txtvalor.Name = "txtvalor"
        Me.txtvalor.Size = New System.Drawing.Size(250, 20)
        Me.txtvalor.TabIndex = 17
        '
        'option1
        '
        Me.option1.AutoSize = True
        Me.option1.Location = New System.Drawing.Point(130, 249)
        Me.option1.Name = "option1"
        Me.option1.TabIndex = 18
        Me.option1.Text = "CREDITO"
        Me.option1.UseVisualStyleBackColor = True
        '
        'option2
        '
        Me.option2.AutoSize = True
        Me.option2.Location = New System.Drawing.Point(230, 249)
        Me.option2.Name = "option2"
        Me.option2.TabIndex = 19
        Me.option2.Text = "DEBITO"
        Me.option2.UseVisualStyleBackColor = True
        Me.option1.Checked = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(204, 281)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 24)
        Me.Button1.TabIndex = 20
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(295, 281)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 24)
        Me.Button2.TabIndex = 21
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FrmCBDocumento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 319)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.option2)
        Me.Controls.Add(Me.option1)
        Me.Controls.Add(Me.txtvalor)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtdocumentonumero)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtreferencia)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbconcepto)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txthora)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dtfecha)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txttipocuenta)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtnumerocuenta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtbanco)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "FrmCBDocumento"
        Me.Text = "Ingresar Documentos Débito/Crédito"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtbanco As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnumerocuenta As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txttipocuenta As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txthora As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbconcepto As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtreferencia As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtdocumentonumero As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtvalor As System.Windows.Forms.TextBox
    Friend WithEvents option1 As System.Windows.Forms.RadioButton
    Friend WithEvents option2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
