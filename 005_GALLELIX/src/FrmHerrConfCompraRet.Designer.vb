<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHerrConfCompraRet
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
        Me.optrenta = New System.Windows.Forms.RadioButton
        Me.optiva = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtporcentaje = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtcuenta = New System.Windows.Forms.TextBox
        Me.grilla = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optrenta
        '
        Me.optrenta.AutoSize = True
        Me.optrenta.Location = New System.Drawing.Point(12, 12)
        Me.optrenta.Name = "optrenta"
        Me.optrenta.TabIndex = 0
        Me.optrenta.Text = "Retención Renta"
        '
        'optiva
        '
        Me.optiva.AutoSize = True
        Me.optiva.Location = New System.Drawing.Point(160, 12)
        Me.optiva.Name = "optiva"
        Me.optiva.TabIndex = 1
        Me.optiva.Text = "Retención IVA"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Porcentaje"
        '
        'txtporcentaje
        '
        Me.txtporcentaje.Location = New System.Drawing.Point(110, 41)
        Me.txtporcentaje.Name = "txtporcentaje"
        Me.txtporcentaje.Size = New System.Drawing.Size(80, 20)
        Me.txtporcentaje.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Cuenta (F1)"
        '
        'txtcuenta
        '
        Me.txtcuenta.Location = New System.Drawing.Point(110, 67)
        Me.txtcuenta.Name = "txtcuenta"
        Me.txtcuenta.Size = New System.Drawing.Size(180, 20)
        Me.txtcuenta.TabIndex = 3
        '
        'grilla
        '
        Me.grilla.Location = New System.Drawing.Point(12, 100)
        Me.grilla.Name = "grilla"
        Me.grilla.Size = New System.Drawing.Size(380, 200)
        Me.grilla.TabIndex = 4
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 312)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(85, 24)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Nuevo"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(110, 312)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 24)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Guardar"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(208, 312)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(85, 24)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Eliminar"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(307, 312)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 24)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Salir"
        '
        'FrmHerrConfCompraRet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 348)
        Me.Controls.Add(Me.optrenta)
        Me.Controls.Add(Me.optiva)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtporcentaje)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtcuenta)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FrmHerrConfCompraRet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Establecer % Renta/IVA"
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optrenta As System.Windows.Forms.RadioButton
    Friend WithEvents optiva As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtporcentaje As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcuenta As System.Windows.Forms.TextBox
    Friend WithEvents grilla As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
