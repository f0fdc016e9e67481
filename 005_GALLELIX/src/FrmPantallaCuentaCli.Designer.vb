<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPantallaCuentaCli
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
        Me.grilla = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Button1 = New System.Windows.Forms.Button
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grilla
        '
        Me.grilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grilla.Location = New System.Drawing.Point(9, 9)
        Me.grilla.Name = "grilla"
        Me.grilla.Size = New System.Drawing.Size(640, 300)
        Me.grilla.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(564, 317)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Cerrar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FrmPantallaCuentaCli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(658, 350)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.grilla)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPantallaCuentaCli"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DATOS DEL CLIENTE [CUENTAS]"
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        ' Six columns and the header row only; the callers add the rows before ShowDialog.
        Me.grilla.Rows = 1
        Me.grilla.FormatString = "FECHA            |DOCUMENTO           |FACTURA PROVEEDOR   |SALDO          |VALOR          |ORIGEN      "
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grilla As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
