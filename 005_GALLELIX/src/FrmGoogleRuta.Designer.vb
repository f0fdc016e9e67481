<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGoogleRuta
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtorigen = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdestino = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lstpuntos = New System.Windows.Forms.ListBox()
        Me.lblresultado = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Origen"
        '
        'txtorigen
        '
        Me.txtorigen.Location = New System.Drawing.Point(70, 12)
        Me.txtorigen.Name = "txtorigen"
        Me.txtorigen.Size = New System.Drawing.Size(400, 20)
        Me.txtorigen.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Destino"
        '
        'txtdestino
        '
        Me.txtdestino.Location = New System.Drawing.Point(70, 38)
        Me.txtdestino.Name = "txtdestino"
        Me.txtdestino.Size = New System.Drawing.Size(400, 20)
        Me.txtdestino.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(480, 36)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(108, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Calcular ruta"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lstpuntos
        '
        Me.lstpuntos.Location = New System.Drawing.Point(12, 68)
        Me.lstpuntos.Name = "lstpuntos"
        Me.lstpuntos.Size = New System.Drawing.Size(576, 290)
        Me.lstpuntos.TabIndex = 3
        '
        'lblresultado
        '
        Me.lblresultado.AutoSize = True
        Me.lblresultado.Location = New System.Drawing.Point(12, 370)
        Me.lblresultado.Name = "lblresultado"
        '
        'FrmGoogleRuta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtorigen)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtdestino)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lstpuntos)
        Me.Controls.Add(Me.lblresultado)
        Me.Name = "FrmGoogleRuta"
        Me.Text = "Ruta google"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtorigen As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtdestino As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lstpuntos As System.Windows.Forms.ListBox
    Friend WithEvents lblresultado As System.Windows.Forms.Label
End Class
