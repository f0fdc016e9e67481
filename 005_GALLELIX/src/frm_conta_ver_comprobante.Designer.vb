<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_conta_ver_comprobante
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
        Me.picfoto = New System.Windows.Forms.PictureBox
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picfoto
        '
        Me.picfoto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picfoto.Location = New System.Drawing.Point(0, 0)
        Me.picfoto.Name = "picfoto"
        Me.picfoto.Size = New System.Drawing.Size(700, 500)
        Me.picfoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picfoto.TabIndex = 0
        Me.picfoto.TabStop = False
        '
        'frm_conta_ver_comprobante
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 500)
        Me.Controls.Add(Me.picfoto)
        Me.Name = "frm_conta_ver_comprobante"
        Me.Text = "Ver Comprobante"
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picfoto As System.Windows.Forms.PictureBox
End Class
