<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHerrRespaldo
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

    'NOTE: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHerrRespaldo))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LBLETIQUETA = New System.Windows.Forms.Label()
        Me.LBLETIQUETA2 = New System.Windows.Forms.Label()
        Me.LBLETIQUETA3 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.LBLETIQUETA4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.txtbasesql = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.txtcarpetarespaldo = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcarpetaadicional = New System.Windows.Forms.TextBox()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(12, 356)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(172, 25)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Respaldar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(337, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Respaldos de Información de la base de datos."
        '
        'LBLETIQUETA
        '
        Me.LBLETIQUETA.AutoSize = True
        Me.LBLETIQUETA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLETIQUETA.ForeColor = System.Drawing.Color.Black
        Me.LBLETIQUETA.Location = New System.Drawing.Point(12, 62)
        Me.LBLETIQUETA.Name = "LBLETIQUETA"
        Me.LBLETIQUETA.Size = New System.Drawing.Size(25, 13)
        Me.LBLETIQUETA.TabIndex = 2
        Me.LBLETIQUETA.Text = "......"
        '
        'LBLETIQUETA2
        '
        Me.LBLETIQUETA2.AutoSize = True
        Me.LBLETIQUETA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLETIQUETA2.ForeColor = System.Drawing.Color.Black
        Me.LBLETIQUETA2.Location = New System.Drawing.Point(12, 86)
        Me.LBLETIQUETA2.Name = "LBLETIQUETA2"
        Me.LBLETIQUETA2.Size = New System.Drawing.Size(25, 13)
        Me.LBLETIQUETA2.TabIndex = 3
        Me.LBLETIQUETA2.Text = "......"
        '
        'LBLETIQUETA3
        '
        Me.LBLETIQUETA3.AutoSize = True
        Me.LBLETIQUETA3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLETIQUETA3.ForeColor = System.Drawing.Color.Black
        Me.LBLETIQUETA3.Location = New System.Drawing.Point(12, 115)
        Me.LBLETIQUETA3.Name = "LBLETIQUETA3"
        Me.LBLETIQUETA3.Size = New System.Drawing.Size(25, 13)
        Me.LBLETIQUETA3.TabIndex = 4
        Me.LBLETIQUETA3.Text = "......"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(190, 356)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(159, 25)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "Cerrar"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'LBLETIQUETA4
        '
        Me.LBLETIQUETA4.AutoSize = True
        Me.LBLETIQUETA4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLETIQUETA4.ForeColor = System.Drawing.Color.Black
        Me.LBLETIQUETA4.Location = New System.Drawing.Point(12, 141)
        Me.LBLETIQUETA4.Name = "LBLETIQUETA4"
        Me.LBLETIQUETA4.Size = New System.Drawing.Size(25, 13)
        Me.LBLETIQUETA4.TabIndex = 33
        Me.LBLETIQUETA4.Text = "......"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(12, 432)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(459, 40)
        Me.TextBox1.TabIndex = 34
        Me.TextBox1.Text = "Respaldos de Información del sistema, para mayor seguridad de información se reco" & _
            "mienda copiar estos archivos en un Cd, Dvd o un flash..."
        '
        'txtbasesql
        '
        Me.txtbasesql.Location = New System.Drawing.Point(128, 176)
        Me.txtbasesql.Name = "txtbasesql"
        Me.txtbasesql.Size = New System.Drawing.Size(221, 20)
        Me.txtbasesql.TabIndex = 38
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Nombre Base SQL"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(12, 388)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(172, 25)
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "Restaurar"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.Black
        Me.Label138.Location = New System.Drawing.Point(17, 256)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(185, 13)
        Me.Label138.TabIndex = 94
        Me.Label138.Text = "Carpeta de Respaldo base SQL"
        '
        'txtcarpetarespaldo
        '
        Me.txtcarpetarespaldo.BackColor = System.Drawing.Color.White
        Me.txtcarpetarespaldo.Location = New System.Drawing.Point(16, 278)
        Me.txtcarpetarespaldo.MaxLength = 150
        Me.txtcarpetarespaldo.Name = "txtcarpetarespaldo"
        Me.txtcarpetarespaldo.ReadOnly = True
        Me.txtcarpetarespaldo.Size = New System.Drawing.Size(333, 20)
        Me.txtcarpetarespaldo.TabIndex = 93
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(13, 416)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(130, 13)
        Me.LinkLabel1.TabIndex = 95
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.respaldosnube.example"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(13, 311)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(177, 13)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Carpeta Adicional de respaldo"
        '
        'txtcarpetaadicional
        '
        Me.txtcarpetaadicional.BackColor = System.Drawing.Color.White
        Me.txtcarpetaadicional.Location = New System.Drawing.Point(16, 330)
        Me.txtcarpetaadicional.MaxLength = 150
        Me.txtcarpetaadicional.Name = "txtcarpetaadicional"
        Me.txtcarpetaadicional.ReadOnly = True
        Me.txtcarpetaadicional.Size = New System.Drawing.Size(333, 20)
        Me.txtcarpetaadicional.TabIndex = 96
        '
        'Button37
        '
        Me.Button37.ForeColor = System.Drawing.Color.Black
        Me.Button37.Location = New System.Drawing.Point(359, 278)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(112, 22)
        Me.Button37.TabIndex = 98
        Me.Button37.Text = "Seleccionar carpeta"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(359, 330)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(112, 22)
        Me.Button3.TabIndex = 99
        Me.Button3.Text = "Seleccionar carpeta"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'FrmHerrRespaldo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button4
        Me.ClientSize = New System.Drawing.Size(498, 484)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button37)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtcarpetaadicional)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label138)
        Me.Controls.Add(Me.txtcarpetarespaldo)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtbasesql)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.LBLETIQUETA4)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.LBLETIQUETA3)
        Me.Controls.Add(Me.LBLETIQUETA2)
        Me.Controls.Add(Me.LBLETIQUETA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmHerrRespaldo"
        Me.Text = " Respaldo de Información..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LBLETIQUETA As System.Windows.Forms.Label
    Friend WithEvents LBLETIQUETA2 As System.Windows.Forms.Label
    Friend WithEvents LBLETIQUETA3 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents LBLETIQUETA4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtbasesql As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents txtcarpetarespaldo As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcarpetaadicional As System.Windows.Forms.TextBox
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
