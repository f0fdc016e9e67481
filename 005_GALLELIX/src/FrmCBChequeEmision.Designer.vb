<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCBChequeEmision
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
        Me.grilla2 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.grilla1 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblbanco = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblnumerocuenta = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbltipocuenta = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtnumcheque = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtfecha = New System.Windows.Forms.DateTimePicker
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        CType(Me.grilla2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grilla1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grilla2
        '
        Me.grilla2.Location = New System.Drawing.Point(9, 9)
        Me.grilla2.Name = "grilla2"
        Me.grilla2.Size = New System.Drawing.Size(400, 150)
        Me.grilla2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(420, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Banco"
        '
        'lblbanco
        '
        Me.lblbanco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblbanco.Location = New System.Drawing.Point(520, 9)
        Me.lblbanco.Name = "lblbanco"
        Me.lblbanco.Size = New System.Drawing.Size(200, 20)
        Me.lblbanco.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(420, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Número de cuenta"
        '
        'lblnumerocuenta
        '
        Me.lblnumerocuenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblnumerocuenta.Location = New System.Drawing.Point(520, 35)
        Me.lblnumerocuenta.Name = "lblnumerocuenta"
        Me.lblnumerocuenta.Size = New System.Drawing.Size(200, 20)
        Me.lblnumerocuenta.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(420, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Tipo de cuenta"
        '
        'lbltipocuenta
        '
        Me.lbltipocuenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltipocuenta.Location = New System.Drawing.Point(520, 61)
        Me.lbltipocuenta.Name = "lbltipocuenta"
        Me.lbltipocuenta.Size = New System.Drawing.Size(200, 20)
        Me.lbltipocuenta.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(420, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Cheque número"
        '
        'txtnumcheque
        '
        Me.txtnumcheque.Location = New System.Drawing.Point(520, 87)
        Me.txtnumcheque.Name = "txtnumcheque"
        Me.txtnumcheque.Size = New System.Drawing.Size(200, 20)
        Me.txtnumcheque.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(420, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Fecha en cheque"
        '
        'dtfecha
        '
        Me.dtfecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtfecha.Location = New System.Drawing.Point(520, 113)
        Me.dtfecha.Name = "dtfecha"
        Me.dtfecha.Size = New System.Drawing.Size(200, 20)
        Me.dtfecha.TabIndex = 10
        '
        'grilla1
        '
        Me.grilla1.Location = New System.Drawing.Point(9, 168)
        Me.grilla1.Name = "grilla1"
        Me.grilla1.Size = New System.Drawing.Size(711, 60)
        Me.grilla1.TabIndex = 11
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(544, 236)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 24)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Emitir"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(635, 236)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 24)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FrmCBChequeEmision
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 270)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.grilla1)
        Me.Controls.Add(Me.dtfecha)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtnumcheque)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbltipocuenta)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblnumerocuenta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblbanco)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grilla2)
        Me.MaximizeBox = False
        Me.Name = "FrmCBChequeEmision"
        Me.Text = "Emisión de Cheques"
        CType(Me.grilla2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grilla1, System.ComponentModel.ISupportInitialize).EndInit()
        ' grilla2: the bank accounts; grilla1: row 1 holds the cheque (concepto, documento,
        ' páguese a, valor), which FrmContaCompr fills before Show.
        Me.grilla2.Rows = 1
        Me.grilla2.FormatString = "BANCO                         |NUMERO DE CUENTA    |TIPO DE CUENTA  "
        Me.grilla1.Rows = 2
        Me.grilla1.FormatString = "CONCEPTO                                |DOCUMENTO                      |PAGUESE A                          |VALOR          "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grilla2 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents grilla1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblbanco As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblnumerocuenta As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbltipocuenta As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtnumcheque As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
