<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCuentasPorMes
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
        Me.btn_cerrar = New System.Windows.Forms.Button
        Me.Dgv_listado = New System.Windows.Forms.DataGridView
        Me.btn_exportar = New System.Windows.Forms.Button
        Me.lbl_numero_registros = New System.Windows.Forms.Label
        CType(Me.Dgv_listado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_cerrar
        '
        Me.btn_cerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_cerrar.Location = New System.Drawing.Point(728, 548)
        Me.btn_cerrar.Name = "btn_cerrar"
        Me.btn_cerrar.Size = New System.Drawing.Size(109, 27)
        Me.btn_cerrar.TabIndex = 0
        Me.btn_cerrar.Text = "Cerrar"
        Me.btn_cerrar.UseVisualStyleBackColor = True
        '
        'Dgv_listado
        '
        Me.Dgv_listado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_listado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_listado.Location = New System.Drawing.Point(12, 12)
        Me.Dgv_listado.Name = "Dgv_listado"
        Me.Dgv_listado.Size = New System.Drawing.Size(825, 530)
        Me.Dgv_listado.TabIndex = 1
        '
        'btn_exportar
        '
        Me.btn_exportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_exportar.Location = New System.Drawing.Point(618, 548)
        Me.btn_exportar.Name = "btn_exportar"
        Me.btn_exportar.Size = New System.Drawing.Size(104, 27)
        Me.btn_exportar.TabIndex = 2
        Me.btn_exportar.Text = "Exportar XLS"
        Me.btn_exportar.UseVisualStyleBackColor = True
        '
        'lbl_numero_registros
        '
        Me.lbl_numero_registros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_numero_registros.AutoSize = True
        Me.lbl_numero_registros.Location = New System.Drawing.Point(12, 555)
        Me.lbl_numero_registros.Name = "lbl_numero_registros"
        Me.lbl_numero_registros.Size = New System.Drawing.Size(63, 13)
        Me.lbl_numero_registros.TabIndex = 3
        Me.lbl_numero_registros.Text = "Registros: 0"
        '
        'FrmCuentasPorMes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(849, 605)
        Me.Controls.Add(Me.lbl_numero_registros)
        Me.Controls.Add(Me.btn_exportar)
        Me.Controls.Add(Me.Dgv_listado)
        Me.Controls.Add(Me.btn_cerrar)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "FrmCuentasPorMes"
        Me.Text = " Reporte de movimientos de cuentas consolidados por cuentas..."
        CType(Me.Dgv_listado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_cerrar As System.Windows.Forms.Button
    Friend WithEvents Dgv_listado As System.Windows.Forms.DataGridView
    Friend WithEvents btn_exportar As System.Windows.Forms.Button
    Friend WithEvents lbl_numero_registros As System.Windows.Forms.Label
End Class
