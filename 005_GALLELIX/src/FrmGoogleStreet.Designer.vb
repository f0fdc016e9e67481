<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGoogleStreet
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDireccion = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblvert = New System.Windows.Forms.Label()
        Me.lblhoriz = New System.Windows.Forms.Label()
        Me.lblzoom = New System.Windows.Forms.Label()
        Me.HsVertical = New System.Windows.Forms.HScrollBar()
        Me.HShorizontal = New System.Windows.Forms.HScrollBar()
        Me.HsZoom = New System.Windows.Forms.HScrollBar()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nupAlto = New System.Windows.Forms.NumericUpDown()
        Me.nupAncho = New System.Windows.Forms.NumericUpDown()
        Me.txtURL = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nupAlto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupAncho, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(12, 98)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(400, 400)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Dirección"
        '
        'txtDireccion
        '
        Me.txtDireccion.Location = New System.Drawing.Point(12, 24)
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(316, 23)
        Me.txtDireccion.TabIndex = 2
        Me.txtDireccion.Text = "Parque Calderon,Cuenca, Ecuador"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(439, 194)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 15)
        Me.Label6.TabIndex = 69
        Me.Label6.Text = "Ángulo vertical (º)"
        Me.Label6.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(439, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 15)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "Ángulo horizontal (º)"
        Me.Label5.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(439, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 15)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "Zoom"
        Me.Label4.Visible = False
        '
        'lblvert
        '
        Me.lblvert.AutoSize = True
        Me.lblvert.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvert.Location = New System.Drawing.Point(740, 237)
        Me.lblvert.Name = "lblvert"
        Me.lblvert.Size = New System.Drawing.Size(14, 15)
        Me.lblvert.TabIndex = 66
        Me.lblvert.Text = "0"
        Me.lblvert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblvert.Visible = False
        '
        'lblhoriz
        '
        Me.lblhoriz.AutoSize = True
        Me.lblhoriz.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhoriz.Location = New System.Drawing.Point(740, 188)
        Me.lblhoriz.Name = "lblhoriz"
        Me.lblhoriz.Size = New System.Drawing.Size(14, 15)
        Me.lblhoriz.TabIndex = 65
        Me.lblhoriz.Text = "0"
        Me.lblhoriz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblhoriz.Visible = False
        '
        'lblzoom
        '
        Me.lblzoom.AutoSize = True
        Me.lblzoom.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblzoom.Location = New System.Drawing.Point(740, 141)
        Me.lblzoom.Name = "lblzoom"
        Me.lblzoom.Size = New System.Drawing.Size(21, 15)
        Me.lblzoom.TabIndex = 64
        Me.lblzoom.Text = "90"
        Me.lblzoom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblzoom.Visible = False
        '
        'HsVertical
        '
        Me.HsVertical.Location = New System.Drawing.Point(442, 212)
        Me.HsVertical.Maximum = 99
        Me.HsVertical.Minimum = -90
        Me.HsVertical.Name = "HsVertical"
        Me.HsVertical.Size = New System.Drawing.Size(314, 17)
        Me.HsVertical.TabIndex = 63
        Me.HsVertical.Visible = False
        '
        'HShorizontal
        '
        Me.HShorizontal.Location = New System.Drawing.Point(442, 163)
        Me.HShorizontal.Maximum = 369
        Me.HShorizontal.Name = "HShorizontal"
        Me.HShorizontal.Size = New System.Drawing.Size(314, 17)
        Me.HShorizontal.TabIndex = 62
        Me.HShorizontal.Visible = False
        '
        'HsZoom
        '
        Me.HsZoom.Location = New System.Drawing.Point(442, 116)
        Me.HsZoom.Maximum = 129
        Me.HsZoom.Minimum = 10
        Me.HsZoom.Name = "HsZoom"
        Me.HsZoom.Size = New System.Drawing.Size(314, 17)
        Me.HsZoom.TabIndex = 61
        Me.HsZoom.Value = 90
        Me.HsZoom.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(334, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 41)
        Me.Button1.TabIndex = 70
        Me.Button1.Text = "Buscar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.nupAlto)
        Me.GroupBox1.Controls.Add(Me.nupAncho)
        Me.GroupBox1.Location = New System.Drawing.Point(423, 279)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 75)
        Me.GroupBox1.TabIndex = 71
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tamaño imagen"
        Me.GroupBox1.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(186, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 15)
        Me.Label9.TabIndex = 73
        Me.Label9.Text = "Alto"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 15)
        Me.Label8.TabIndex = 72
        Me.Label8.Text = "Ancho"
        '
        'nupAlto
        '
        Me.nupAlto.Location = New System.Drawing.Point(221, 37)
        Me.nupAlto.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nupAlto.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupAlto.Name = "nupAlto"
        Me.nupAlto.Size = New System.Drawing.Size(77, 23)
        Me.nupAlto.TabIndex = 1
        Me.nupAlto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nupAlto.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'nupAncho
        '
        Me.nupAncho.Location = New System.Drawing.Point(65, 35)
        Me.nupAncho.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nupAncho.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupAncho.Name = "nupAncho"
        Me.nupAncho.Size = New System.Drawing.Size(77, 23)
        Me.nupAncho.TabIndex = 0
        Me.nupAncho.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nupAncho.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(12, 72)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.ReadOnly = True
        Me.txtURL.Size = New System.Drawing.Size(400, 23)
        Me.txtURL.TabIndex = 73
        Me.txtURL.Text = "URL de la imagen"
        Me.txtURL.Visible = False
        '
        'FrmGoogleStreet
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 518)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblvert)
        Me.Controls.Add(Me.lblhoriz)
        Me.Controls.Add(Me.lblzoom)
        Me.Controls.Add(Me.HsVertical)
        Me.Controls.Add(Me.HShorizontal)
        Me.Controls.Add(Me.HsZoom)
        Me.Controls.Add(Me.txtDireccion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmGoogleStreet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Google Street View "
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nupAlto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupAncho, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblvert As System.Windows.Forms.Label
    Friend WithEvents lblhoriz As System.Windows.Forms.Label
    Friend WithEvents lblzoom As System.Windows.Forms.Label
    Friend WithEvents HsVertical As System.Windows.Forms.HScrollBar
    Friend WithEvents HShorizontal As System.Windows.Forms.HScrollBar
    Friend WithEvents HsZoom As System.Windows.Forms.HScrollBar
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nupAlto As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupAncho As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
End Class
