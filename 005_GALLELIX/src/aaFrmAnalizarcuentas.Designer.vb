<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class aaFrmAnalizarcuentas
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aaFrmAnalizarcuentas))
        Me.grilla = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grilla
        '
        Me.grilla.Location = New System.Drawing.Point(9, 42)
        Me.grilla.Name = "grilla"
        Me.grilla.OcxState = CType(resources.GetObject("grilla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grilla.Size = New System.Drawing.Size(874, 439)
        Me.grilla.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(696, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(186, 25)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Analizar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(691, 481)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(186, 25)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Arreglar desc. de 1 ctv"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'aaFrmAnalizarcuentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(889, 518)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.grilla)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "aaFrmAnalizarcuentas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  Analizar cuentas..."
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grilla As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
