<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProduccFormulacion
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
        Me.txtcodigopt = New System.Windows.Forms.TextBox
        Me.lbldescripcionpt = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtmobra = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtindirectos = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtbodegamp = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtcodigomp = New System.Windows.Forms.TextBox
        Me.lbldescripcionmp = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtcantidadmp = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Producto terminado (F1)"
        '
        'txtcodigopt
        '
        Me.txtcodigopt.Location = New System.Drawing.Point(150, 15)
        Me.txtcodigopt.Name = "txtcodigopt"
        Me.txtcodigopt.Size = New System.Drawing.Size(150, 20)
        Me.txtcodigopt.TabIndex = 1
        '
        'lbldescripcionpt
        '
        Me.lbldescripcionpt.AutoSize = True
        Me.lbldescripcionpt.Location = New System.Drawing.Point(310, 18)
        Me.lbldescripcionpt.Name = "lbldescripcionpt"
        Me.lbldescripcionpt.TabIndex = 2
        Me.lbldescripcionpt.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Costo mano de obra"
        '
        'txtmobra
        '
        Me.txtmobra.Location = New System.Drawing.Point(150, 41)
        Me.txtmobra.Name = "txtmobra"
        Me.txtmobra.Size = New System.Drawing.Size(100, 20)
        Me.txtmobra.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Costo indirecto"
        '
        'txtindirectos
        '
        Me.txtindirectos.Location = New System.Drawing.Point(150, 67)
        Me.txtindirectos.Name = "txtindirectos"
        Me.txtindirectos.Size = New System.Drawing.Size(100, 20)
        Me.txtindirectos.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Bodega materia prima"
        '
        'txtbodegamp
        '
        Me.txtbodegamp.Location = New System.Drawing.Point(150, 93)
        Me.txtbodegamp.Name = "txtbodegamp"
        Me.txtbodegamp.Size = New System.Drawing.Size(100, 20)
        Me.txtbodegamp.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Materia prima (F1)"
        '
        'txtcodigomp
        '
        Me.txtcodigomp.Location = New System.Drawing.Point(150, 119)
        Me.txtcodigomp.Name = "txtcodigomp"
        Me.txtcodigomp.Size = New System.Drawing.Size(150, 20)
        Me.txtcodigomp.TabIndex = 10
        '
        'lbldescripcionmp
        '
        Me.lbldescripcionmp.AutoSize = True
        Me.lbldescripcionmp.Location = New System.Drawing.Point(310, 122)
        Me.lbldescripcionmp.Name = "lbldescripcionmp"
        Me.lbldescripcionmp.TabIndex = 11
        Me.lbldescripcionmp.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Cantidad por unidad"
        '
        'txtcantidadmp
        '
        Me.txtcantidadmp.Location = New System.Drawing.Point(150, 145)
        Me.txtcantidadmp.Name = "txtcantidadmp"
        Me.txtcantidadmp.Size = New System.Drawing.Size(100, 20)
        Me.txtcantidadmp.TabIndex = 13
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(150, 179)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 24)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(245, 179)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(85, 24)
        Me.Button4.TabIndex = 15
        Me.Button4.Text = "Nuevo"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(340, 179)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(85, 24)
        Me.Button3.TabIndex = 16
        Me.Button3.Text = "Eliminar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(435, 179)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 24)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 215)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(560, 220)
        Me.DataGridView1.TabIndex = 18
        '
        'FrmProduccFormulacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 447)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtcantidadmp)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbldescripcionmp)
        Me.Controls.Add(Me.txtcodigomp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtbodegamp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtindirectos)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtmobra)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbldescripcionpt)
        Me.Controls.Add(Me.txtcodigopt)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmProduccFormulacion"
        Me.Text = "Formulacion"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcodigopt As System.Windows.Forms.TextBox
    Friend WithEvents lbldescripcionpt As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtmobra As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtindirectos As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtbodegamp As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtcodigomp As System.Windows.Forms.TextBox
    Friend WithEvents lbldescripcionmp As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcantidadmp As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
