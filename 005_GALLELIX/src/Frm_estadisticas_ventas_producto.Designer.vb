<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_estadisticas_ventas_producto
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
        Me.dthasta = New System.Windows.Forms.DateTimePicker()
        Me.lbl_fecha_desde = New System.Windows.Forms.Label()
        Me.dtdesde = New System.Windows.Forms.DateTimePicker()
        Me.lbl_fecha_hasta = New System.Windows.Forms.Label()
        Me.btn_3_meses = New System.Windows.Forms.Button()
        Me.btn_semana = New System.Windows.Forms.Button()
        Me.btn_hoy = New System.Windows.Forms.Button()
        Me.btn_dos_semanas = New System.Windows.Forms.Button()
        Me.btn_1_mes = New System.Windows.Forms.Button()
        Me.Dgv_listado = New System.Windows.Forms.DataGridView()
        Me.btn_exportar_xls = New System.Windows.Forms.Button()
        Me.btn_cerrar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_categoria = New System.Windows.Forms.ComboBox()
        Me.btn_presentar_actualizar_listado = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_suma_veces = New System.Windows.Forms.Label()
        Me.lbl_suma_valor = New System.Windows.Forms.Label()
        Me.btn_ayer = New System.Windows.Forms.Button()
        CType(Me.Dgv_listado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dthasta
        '
        Me.dthasta.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dthasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dthasta.Location = New System.Drawing.Point(69, 89)
        Me.dthasta.Name = "dthasta"
        Me.dthasta.Size = New System.Drawing.Size(220, 20)
        Me.dthasta.TabIndex = 119
        '
        'lbl_fecha_desde
        '
        Me.lbl_fecha_desde.AutoSize = True
        Me.lbl_fecha_desde.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_fecha_desde.ForeColor = System.Drawing.Color.Black
        Me.lbl_fecha_desde.Location = New System.Drawing.Point(9, 92)
        Me.lbl_fecha_desde.Name = "lbl_fecha_desde"
        Me.lbl_fecha_desde.Size = New System.Drawing.Size(44, 13)
        Me.lbl_fecha_desde.TabIndex = 118
        Me.lbl_fecha_desde.Text = "Hasta:"
        '
        'dtdesde
        '
        Me.dtdesde.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtdesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtdesde.Location = New System.Drawing.Point(69, 63)
        Me.dtdesde.Name = "dtdesde"
        Me.dtdesde.Size = New System.Drawing.Size(220, 20)
        Me.dtdesde.TabIndex = 117
        Me.dtdesde.Value = New Date(2019, 1, 17, 0, 0, 0, 0)
        '
        'lbl_fecha_hasta
        '
        Me.lbl_fecha_hasta.AutoSize = True
        Me.lbl_fecha_hasta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_fecha_hasta.ForeColor = System.Drawing.Color.Black
        Me.lbl_fecha_hasta.Location = New System.Drawing.Point(9, 67)
        Me.lbl_fecha_hasta.Name = "lbl_fecha_hasta"
        Me.lbl_fecha_hasta.Size = New System.Drawing.Size(47, 13)
        Me.lbl_fecha_hasta.TabIndex = 116
        Me.lbl_fecha_hasta.Text = "Desde:"
        '
        'btn_3_meses
        '
        Me.btn_3_meses.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_3_meses.ForeColor = System.Drawing.Color.Black
        Me.btn_3_meses.Location = New System.Drawing.Point(254, 34)
        Me.btn_3_meses.Name = "btn_3_meses"
        Me.btn_3_meses.Size = New System.Drawing.Size(34, 23)
        Me.btn_3_meses.TabIndex = 155
        Me.btn_3_meses.Text = "3M"
        Me.btn_3_meses.UseVisualStyleBackColor = False
        '
        'btn_semana
        '
        Me.btn_semana.Location = New System.Drawing.Point(149, 34)
        Me.btn_semana.Name = "btn_semana"
        Me.btn_semana.Size = New System.Drawing.Size(34, 23)
        Me.btn_semana.TabIndex = 154
        Me.btn_semana.Text = "1S"
        Me.btn_semana.UseVisualStyleBackColor = True
        '
        'btn_hoy
        '
        Me.btn_hoy.Location = New System.Drawing.Point(114, 34)
        Me.btn_hoy.Name = "btn_hoy"
        Me.btn_hoy.Size = New System.Drawing.Size(34, 23)
        Me.btn_hoy.TabIndex = 153
        Me.btn_hoy.Text = "Hoy"
        Me.btn_hoy.UseVisualStyleBackColor = True
        '
        'btn_dos_semanas
        '
        Me.btn_dos_semanas.Location = New System.Drawing.Point(184, 34)
        Me.btn_dos_semanas.Name = "btn_dos_semanas"
        Me.btn_dos_semanas.Size = New System.Drawing.Size(34, 23)
        Me.btn_dos_semanas.TabIndex = 156
        Me.btn_dos_semanas.Text = "2S"
        Me.btn_dos_semanas.UseVisualStyleBackColor = True
        '
        'btn_1_mes
        '
        Me.btn_1_mes.Location = New System.Drawing.Point(219, 34)
        Me.btn_1_mes.Name = "btn_1_mes"
        Me.btn_1_mes.Size = New System.Drawing.Size(34, 23)
        Me.btn_1_mes.TabIndex = 157
        Me.btn_1_mes.Text = "1M"
        Me.btn_1_mes.UseVisualStyleBackColor = True
        '
        'Dgv_listado
        '
        Me.Dgv_listado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_listado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_listado.Location = New System.Drawing.Point(12, 124)
        Me.Dgv_listado.Name = "Dgv_listado"
        Me.Dgv_listado.Size = New System.Drawing.Size(787, 394)
        Me.Dgv_listado.TabIndex = 158
        '
        'btn_exportar_xls
        '
        Me.btn_exportar_xls.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_exportar_xls.Location = New System.Drawing.Point(615, 530)
        Me.btn_exportar_xls.Name = "btn_exportar_xls"
        Me.btn_exportar_xls.Size = New System.Drawing.Size(89, 25)
        Me.btn_exportar_xls.TabIndex = 159
        Me.btn_exportar_xls.Text = "Exportar XLS"
        Me.btn_exportar_xls.UseVisualStyleBackColor = True
        '
        'btn_cerrar
        '
        Me.btn_cerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_cerrar.Location = New System.Drawing.Point(710, 530)
        Me.btn_cerrar.Name = "btn_cerrar"
        Me.btn_cerrar.Size = New System.Drawing.Size(89, 25)
        Me.btn_cerrar.TabIndex = 160
        Me.btn_cerrar.Text = "Cerrar"
        Me.btn_cerrar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(332, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 161
        Me.Label1.Text = "Categoria:"
        '
        'cmb_categoria
        '
        Me.cmb_categoria.FormattingEnabled = True
        Me.cmb_categoria.Items.AddRange(New Object() {"Todas"})
        Me.cmb_categoria.Location = New System.Drawing.Point(402, 64)
        Me.cmb_categoria.Name = "cmb_categoria"
        Me.cmb_categoria.Size = New System.Drawing.Size(176, 21)
        Me.cmb_categoria.TabIndex = 162
        Me.cmb_categoria.Text = "Todas"
        '
        'btn_presentar_actualizar_listado
        '
        Me.btn_presentar_actualizar_listado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_presentar_actualizar_listado.Location = New System.Drawing.Point(679, 34)
        Me.btn_presentar_actualizar_listado.Name = "btn_presentar_actualizar_listado"
        Me.btn_presentar_actualizar_listado.Size = New System.Drawing.Size(120, 75)
        Me.btn_presentar_actualizar_listado.TabIndex = 163
        Me.btn_presentar_actualizar_listado.Text = "Presentar"
        Me.btn_presentar_actualizar_listado.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 536)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 13)
        Me.Label2.TabIndex = 164
        Me.Label2.Text = "Cantidad en esta categoria #:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(253, 536)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 13)
        Me.Label3.TabIndex = 165
        Me.Label3.Text = "Valor en esta categoria $:"
        '
        'lbl_suma_veces
        '
        Me.lbl_suma_veces.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_suma_veces.AutoSize = True
        Me.lbl_suma_veces.Location = New System.Drawing.Point(165, 536)
        Me.lbl_suma_veces.Name = "lbl_suma_veces"
        Me.lbl_suma_veces.Size = New System.Drawing.Size(13, 13)
        Me.lbl_suma_veces.TabIndex = 166
        Me.lbl_suma_veces.Text = "0"
        '
        'lbl_suma_valor
        '
        Me.lbl_suma_valor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_suma_valor.AutoSize = True
        Me.lbl_suma_valor.Location = New System.Drawing.Point(387, 536)
        Me.lbl_suma_valor.Name = "lbl_suma_valor"
        Me.lbl_suma_valor.Size = New System.Drawing.Size(28, 13)
        Me.lbl_suma_valor.TabIndex = 167
        Me.lbl_suma_valor.Text = "0.00"
        '
        'btn_ayer
        '
        Me.btn_ayer.Location = New System.Drawing.Point(69, 34)
        Me.btn_ayer.Name = "btn_ayer"
        Me.btn_ayer.Size = New System.Drawing.Size(44, 23)
        Me.btn_ayer.TabIndex = 168
        Me.btn_ayer.Text = "Ayer"
        Me.btn_ayer.UseVisualStyleBackColor = True
        '
        'Frm_estadisticas_ventas_producto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 578)
        Me.Controls.Add(Me.btn_ayer)
        Me.Controls.Add(Me.lbl_suma_valor)
        Me.Controls.Add(Me.lbl_suma_veces)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_presentar_actualizar_listado)
        Me.Controls.Add(Me.cmb_categoria)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_cerrar)
        Me.Controls.Add(Me.btn_exportar_xls)
        Me.Controls.Add(Me.Dgv_listado)
        Me.Controls.Add(Me.btn_1_mes)
        Me.Controls.Add(Me.btn_dos_semanas)
        Me.Controls.Add(Me.btn_3_meses)
        Me.Controls.Add(Me.btn_semana)
        Me.Controls.Add(Me.btn_hoy)
        Me.Controls.Add(Me.dthasta)
        Me.Controls.Add(Me.lbl_fecha_desde)
        Me.Controls.Add(Me.dtdesde)
        Me.Controls.Add(Me.lbl_fecha_hasta)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "Frm_estadisticas_ventas_producto"
        Me.Text = "Estadisticas de ventas por producto entre fechas..."
        CType(Me.Dgv_listado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dthasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_fecha_desde As System.Windows.Forms.Label
    Friend WithEvents dtdesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_fecha_hasta As System.Windows.Forms.Label
    Friend WithEvents btn_3_meses As System.Windows.Forms.Button
    Friend WithEvents btn_semana As System.Windows.Forms.Button
    Friend WithEvents btn_hoy As System.Windows.Forms.Button
    Friend WithEvents btn_dos_semanas As System.Windows.Forms.Button
    Friend WithEvents btn_1_mes As System.Windows.Forms.Button
    Friend WithEvents Dgv_listado As System.Windows.Forms.DataGridView
    Friend WithEvents btn_exportar_xls As System.Windows.Forms.Button
    Friend WithEvents btn_cerrar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_categoria As System.Windows.Forms.ComboBox
    Friend WithEvents btn_presentar_actualizar_listado As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_suma_veces As System.Windows.Forms.Label
    Friend WithEvents lbl_suma_valor As System.Windows.Forms.Label
    Friend WithEvents btn_ayer As System.Windows.Forms.Button
End Class
