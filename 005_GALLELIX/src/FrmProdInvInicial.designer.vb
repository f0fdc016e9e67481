<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProdInvInicial
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProdInvInicial))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbcategorias = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkcateg = New System.Windows.Forms.CheckBox
        Me.chkcodigo = New System.Windows.Forms.CheckBox
        Me.chkdescrip = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.grilla = New AxMSFlexGridLib.AxMSFlexGrid
        Me.chkconstock = New System.Windows.Forms.CheckBox
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Categoria"
        '
        'cmbcategorias
        '
        Me.cmbcategorias.ForeColor = System.Drawing.Color.Black
        Me.cmbcategorias.FormattingEnabled = True
        Me.cmbcategorias.Location = New System.Drawing.Point(75, 15)
        Me.cmbcategorias.Name = "cmbcategorias"
        Me.cmbcategorias.Size = New System.Drawing.Size(181, 21)
        Me.cmbcategorias.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(262, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ordenado por"
        '
        'chkcateg
        '
        Me.chkcateg.AutoSize = True
        Me.chkcateg.ForeColor = System.Drawing.Color.Black
        Me.chkcateg.Location = New System.Drawing.Point(357, 17)
        Me.chkcateg.Name = "chkcateg"
        Me.chkcateg.Size = New System.Drawing.Size(71, 17)
        Me.chkcateg.TabIndex = 4
        Me.chkcateg.Text = "Categoria"
        Me.chkcateg.UseVisualStyleBackColor = True
        '
        'chkcodigo
        '
        Me.chkcodigo.AutoSize = True
        Me.chkcodigo.ForeColor = System.Drawing.Color.Black
        Me.chkcodigo.Location = New System.Drawing.Point(445, 17)
        Me.chkcodigo.Name = "chkcodigo"
        Me.chkcodigo.Size = New System.Drawing.Size(59, 17)
        Me.chkcodigo.TabIndex = 5
        Me.chkcodigo.Text = "Código"
        Me.chkcodigo.UseVisualStyleBackColor = True
        '
        'chkdescrip
        '
        Me.chkdescrip.AutoSize = True
        Me.chkdescrip.ForeColor = System.Drawing.Color.Black
        Me.chkdescrip.Location = New System.Drawing.Point(526, 17)
        Me.chkdescrip.Name = "chkdescrip"
        Me.chkdescrip.Size = New System.Drawing.Size(82, 17)
        Me.chkdescrip.TabIndex = 6
        Me.chkdescrip.Text = "Descripción"
        Me.chkdescrip.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(627, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(107, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Presentar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(599, 498)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(113, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Actualizar Inventario"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(718, 498)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 23)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "Cerrar"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(8, 498)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(577, 37)
        Me.TextBox1.TabIndex = 33
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'grilla
        '
        Me.grilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grilla.Location = New System.Drawing.Point(8, 46)
        Me.grilla.Name = "grilla"
        Me.grilla.OcxState = CType(resources.GetObject("grilla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grilla.Size = New System.Drawing.Size(814, 446)
        Me.grilla.TabIndex = 34
        '
        'chkconstock
        '
        Me.chkconstock.AutoSize = True
        Me.chkconstock.ForeColor = System.Drawing.Color.Black
        Me.chkconstock.Location = New System.Drawing.Point(753, 15)
        Me.chkconstock.Name = "chkconstock"
        Me.chkconstock.Size = New System.Drawing.Size(74, 17)
        Me.chkconstock.TabIndex = 35
        Me.chkconstock.Text = "Con stock"
        Me.chkconstock.UseVisualStyleBackColor = True
        '
        'FrmProdInvInicial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(827, 563)
        Me.Controls.Add(Me.chkconstock)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chkdescrip)
        Me.Controls.Add(Me.chkcodigo)
        Me.Controls.Add(Me.chkcateg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbcategorias)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmProdInvInicial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "  Carga de Inventario Inicial..."
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbcategorias As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkcateg As System.Windows.Forms.CheckBox
    Friend WithEvents chkcodigo As System.Windows.Forms.CheckBox
    Friend WithEvents chkdescrip As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents grilla As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents chkconstock As System.Windows.Forms.CheckBox
End Class
