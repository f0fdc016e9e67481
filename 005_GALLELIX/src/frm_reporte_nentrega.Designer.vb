<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_reporte_nentrega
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
        Me.lbl_txt_acrobat_reader = New System.Windows.Forms.Label()
        Me.btn_buscar_acrobar_reader = New System.Windows.Forms.Button()
        Me.txt_acrobat_reader_ubicacion = New System.Windows.Forms.TextBox()
        Me.dlg_archivo = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_nota_entrega = New System.Windows.Forms.Label()
        Me.btn_imprimir = New System.Windows.Forms.Button()
        Me.btn_cancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_txt_acrobat_reader
        '
        Me.lbl_txt_acrobat_reader.AutoSize = True
        Me.lbl_txt_acrobat_reader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txt_acrobat_reader.ForeColor = System.Drawing.Color.Black
        Me.lbl_txt_acrobat_reader.Location = New System.Drawing.Point(23, 64)
        Me.lbl_txt_acrobat_reader.Name = "lbl_txt_acrobat_reader"
        Me.lbl_txt_acrobat_reader.Size = New System.Drawing.Size(135, 13)
        Me.lbl_txt_acrobat_reader.TabIndex = 253
        Me.lbl_txt_acrobat_reader.Text = "Acrobat Reader Ejecutable"
        '
        'btn_buscar_acrobar_reader
        '
        Me.btn_buscar_acrobar_reader.Location = New System.Drawing.Point(608, 59)
        Me.btn_buscar_acrobar_reader.Name = "btn_buscar_acrobar_reader"
        Me.btn_buscar_acrobar_reader.Size = New System.Drawing.Size(22, 23)
        Me.btn_buscar_acrobar_reader.TabIndex = 254
        Me.btn_buscar_acrobar_reader.Text = "..."
        Me.btn_buscar_acrobar_reader.UseVisualStyleBackColor = True
        '
        'txt_acrobat_reader_ubicacion
        '
        Me.txt_acrobat_reader_ubicacion.Location = New System.Drawing.Point(168, 61)
        Me.txt_acrobat_reader_ubicacion.Name = "txt_acrobat_reader_ubicacion"
        Me.txt_acrobat_reader_ubicacion.Size = New System.Drawing.Size(432, 20)
        Me.txt_acrobat_reader_ubicacion.TabIndex = 255
        '
        'dlg_archivo
        '
        Me.dlg_archivo.FileName = "OpenFileDialog1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 256
        Me.Label1.Text = "Nota de entrega:"
        '
        'lbl_nota_entrega
        '
        Me.lbl_nota_entrega.AutoSize = True
        Me.lbl_nota_entrega.Location = New System.Drawing.Point(116, 37)
        Me.lbl_nota_entrega.Name = "lbl_nota_entrega"
        Me.lbl_nota_entrega.Size = New System.Drawing.Size(13, 13)
        Me.lbl_nota_entrega.TabIndex = 257
        Me.lbl_nota_entrega.Text = "0"
        '
        'btn_imprimir
        '
        Me.btn_imprimir.Location = New System.Drawing.Point(350, 124)
        Me.btn_imprimir.Name = "btn_imprimir"
        Me.btn_imprimir.Size = New System.Drawing.Size(137, 23)
        Me.btn_imprimir.TabIndex = 258
        Me.btn_imprimir.Text = "Imprimir"
        Me.btn_imprimir.UseVisualStyleBackColor = True
        '
        'btn_cancelar
        '
        Me.btn_cancelar.Location = New System.Drawing.Point(493, 124)
        Me.btn_cancelar.Name = "btn_cancelar"
        Me.btn_cancelar.Size = New System.Drawing.Size(137, 23)
        Me.btn_cancelar.TabIndex = 259
        Me.btn_cancelar.Text = "Cancelar"
        Me.btn_cancelar.UseVisualStyleBackColor = True
        '
        'frm_reporte_nentrega
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(651, 188)
        Me.Controls.Add(Me.btn_cancelar)
        Me.Controls.Add(Me.btn_imprimir)
        Me.Controls.Add(Me.lbl_nota_entrega)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_txt_acrobat_reader)
        Me.Controls.Add(Me.btn_buscar_acrobar_reader)
        Me.Controls.Add(Me.txt_acrobat_reader_ubicacion)
        Me.Name = "frm_reporte_nentrega"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reporte de nota de entrega a PDF..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_txt_acrobat_reader As System.Windows.Forms.Label
    Friend WithEvents btn_buscar_acrobar_reader As System.Windows.Forms.Button
    Friend WithEvents txt_acrobat_reader_ubicacion As System.Windows.Forms.TextBox
    Friend WithEvents dlg_archivo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_nota_entrega As System.Windows.Forms.Label
    Friend WithEvents btn_imprimir As System.Windows.Forms.Button
    Friend WithEvents btn_cancelar As System.Windows.Forms.Button
End Class
