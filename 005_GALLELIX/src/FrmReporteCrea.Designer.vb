<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReporteCrea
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtcamposvisibles = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.chkestadistico = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtorderby = New System.Windows.Forms.TextBox
        Me.txtformato = New System.Windows.Forms.TextBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.chkaexcel = New System.Windows.Forms.CheckBox
        Me.chktotal8 = New System.Windows.Forms.CheckBox
        Me.chktotal7 = New System.Windows.Forms.CheckBox
        Me.chktotal6 = New System.Windows.Forms.CheckBox
        Me.chktotal5 = New System.Windows.Forms.CheckBox
        Me.chktotal4 = New System.Windows.Forms.CheckBox
        Me.chktotal3 = New System.Windows.Forms.CheckBox
        Me.chktotal2 = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtancho8 = New System.Windows.Forms.TextBox
        Me.txtancho7 = New System.Windows.Forms.TextBox
        Me.txtancho6 = New System.Windows.Forms.TextBox
        Me.txtancho5 = New System.Windows.Forms.TextBox
        Me.txtancho4 = New System.Windows.Forms.TextBox
        Me.txtancho3 = New System.Windows.Forms.TextBox
        Me.txtancho2 = New System.Windows.Forms.TextBox
        Me.txtancho1 = New System.Windows.Forms.TextBox
        Me.txttablaBF1 = New System.Windows.Forms.TextBox
        Me.txtcampoB2F1 = New System.Windows.Forms.TextBox
        Me.txtcampoBF1 = New System.Windows.Forms.TextBox
        Me.txttipocampoB = New System.Windows.Forms.ComboBox
        Me.txtcampoB = New System.Windows.Forms.TextBox
        Me.cmbandor = New System.Windows.Forms.ComboBox
        Me.txttablaAF1 = New System.Windows.Forms.TextBox
        Me.txtcampoA2F1 = New System.Windows.Forms.TextBox
        Me.txtcampoAF1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txttipocampoA = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtcampoA = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txttablareporte = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtselect3 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtselect2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtselect1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmbmodulo = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txttituloreporte = New System.Windows.Forms.TextBox
        Me.txtreporte = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.lblregistros = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(9, 9)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(665, 523)
        Me.TabControl1.TabIndex = 22
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.txtcamposvisibles)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.chkestadistico)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.txtorderby)
        Me.TabPage1.Controls.Add(Me.txtformato)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.chkaexcel)
        Me.TabPage1.Controls.Add(Me.chktotal8)
        Me.TabPage1.Controls.Add(Me.chktotal7)
        Me.TabPage1.Controls.Add(Me.chktotal6)
        Me.TabPage1.Controls.Add(Me.chktotal5)
        Me.TabPage1.Controls.Add(Me.chktotal4)
        Me.TabPage1.Controls.Add(Me.chktotal3)
        Me.TabPage1.Controls.Add(Me.chktotal2)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txtancho8)
        Me.TabPage1.Controls.Add(Me.txtancho7)
        Me.TabPage1.Controls.Add(Me.txtancho6)
        Me.TabPage1.Controls.Add(Me.txtancho5)
        Me.TabPage1.Controls.Add(Me.txtancho4)
        Me.TabPage1.Controls.Add(Me.txtancho3)
        Me.TabPage1.Controls.Add(Me.txtancho2)
        Me.TabPage1.Controls.Add(Me.txtancho1)
        Me.TabPage1.Controls.Add(Me.txttablaBF1)
        Me.TabPage1.Controls.Add(Me.txtcampoB2F1)
        Me.TabPage1.Controls.Add(Me.txtcampoBF1)
        Me.TabPage1.Controls.Add(Me.txttipocampoB)
        Me.TabPage1.Controls.Add(Me.txtcampoB)
        Me.TabPage1.Controls.Add(Me.cmbandor)
        Me.TabPage1.Controls.Add(Me.txttablaAF1)
        Me.TabPage1.Controls.Add(Me.txtcampoA2F1)
        Me.TabPage1.Controls.Add(Me.txtcampoAF1)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txttipocampoA)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtcampoA)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txttablareporte)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.cmbmodulo)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.txttituloreporte)
        Me.TabPage1.Controls.Add(Me.txtreporte)
        Me.TabPage1.Controls.Add(Me.txtselect1)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtselect3)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtselect2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(657, 497)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Nuevo"
        '
        'txtcamposvisibles
        '
        Me.txtcamposvisibles.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcamposvisibles.Location = New System.Drawing.Point(324, 314)
        Me.txtcamposvisibles.Name = "txtcamposvisibles"
        Me.txtcamposvisibles.Size = New System.Drawing.Size(125, 26)
        Me.txtcamposvisibles.TabIndex = 121
        Me.txtcamposvisibles.Text = "1,1,1,1,1,1,1,1"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(254, 321)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 13)
        Me.Label17.TabIndex = 120
        Me.Label17.Text = "visible"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(279, 478)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 119
        Me.Label16.Text = "Max. 11300"
        '
        'chkestadistico
        '
        Me.chkestadistico.AutoSize = True
        Me.chkestadistico.ForeColor = System.Drawing.Color.Black
        Me.chkestadistico.Location = New System.Drawing.Point(480, 405)
        Me.chkestadistico.Name = "chkestadistico"
        Me.chkestadistico.Size = New System.Drawing.Size(77, 17)
        Me.chkestadistico.TabIndex = 118
        Me.chkestadistico.Text = "Estadistico"
        Me.chkestadistico.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(306, 406)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 13)
        Me.Label15.TabIndex = 117
        Me.Label15.Text = "Order by"
        '
        'txtorderby
        '
        Me.txtorderby.Location = New System.Drawing.Point(309, 425)
        Me.txtorderby.MaxLength = 25
        Me.txtorderby.Name = "txtorderby"
        Me.txtorderby.Size = New System.Drawing.Size(93, 20)
        Me.txtorderby.TabIndex = 116
        '
        'txtformato
        '
        Me.txtformato.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtformato.Location = New System.Drawing.Point(293, 368)
        Me.txtformato.Name = "txtformato"
        Me.txtformato.Size = New System.Drawing.Size(125, 26)
        Me.txtformato.TabIndex = 115
        Me.txtformato.Text = "0,0,0,0,0,0,0"
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(600, 212)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(50, 24)
        Me.Button6.TabIndex = 114
        Me.Button6.Text = "Prueba"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'chkaexcel
        '
        Me.chkaexcel.AutoSize = True
        Me.chkaexcel.ForeColor = System.Drawing.Color.Black
        Me.chkaexcel.Location = New System.Drawing.Point(480, 330)
        Me.chkaexcel.Name = "chkaexcel"
        Me.chkaexcel.Size = New System.Drawing.Size(126, 17)
        Me.chkaexcel.TabIndex = 112
        Me.chkaexcel.Text = "Reporte Solo a Excel"
        Me.chkaexcel.UseVisualStyleBackColor = True
        '
        'chktotal8
        '
        Me.chktotal8.AutoSize = True
        Me.chktotal8.ForeColor = System.Drawing.Color.Black
        Me.chktotal8.Location = New System.Drawing.Point(166, 465)
        Me.chktotal8.Name = "chktotal8"
        Me.chktotal8.Size = New System.Drawing.Size(59, 17)
        Me.chktotal8.TabIndex = 104
        Me.chktotal8.Text = "Total 8"
        Me.chktotal8.UseVisualStyleBackColor = True
        '
        'chktotal7
        '
        Me.chktotal7.AutoSize = True
        Me.chktotal7.ForeColor = System.Drawing.Color.Black
        Me.chktotal7.Location = New System.Drawing.Point(166, 447)
        Me.chktotal7.Name = "chktotal7"
        Me.chktotal7.Size = New System.Drawing.Size(59, 17)
        Me.chktotal7.TabIndex = 103
        Me.chktotal7.Text = "Total 7"
        Me.chktotal7.UseVisualStyleBackColor = True
        '
        'chktotal6
        '
        Me.chktotal6.AutoSize = True
        Me.chktotal6.ForeColor = System.Drawing.Color.Black
        Me.chktotal6.Location = New System.Drawing.Point(166, 428)
        Me.chktotal6.Name = "chktotal6"
        Me.chktotal6.Size = New System.Drawing.Size(59, 17)
        Me.chktotal6.TabIndex = 102
        Me.chktotal6.Text = "Total 6"
        Me.chktotal6.UseVisualStyleBackColor = True
        '
        'chktotal5
        '
        Me.chktotal5.AutoSize = True
        Me.chktotal5.ForeColor = System.Drawing.Color.Black
        Me.chktotal5.Location = New System.Drawing.Point(166, 409)
        Me.chktotal5.Name = "chktotal5"
        Me.chktotal5.Size = New System.Drawing.Size(59, 17)
        Me.chktotal5.TabIndex = 101
        Me.chktotal5.Text = "Total 5"
        Me.chktotal5.UseVisualStyleBackColor = True
        '
        'chktotal4
        '
        Me.chktotal4.AutoSize = True
        Me.chktotal4.ForeColor = System.Drawing.Color.Black
        Me.chktotal4.Location = New System.Drawing.Point(166, 389)
        Me.chktotal4.Name = "chktotal4"
        Me.chktotal4.Size = New System.Drawing.Size(59, 17)
        Me.chktotal4.TabIndex = 100
        Me.chktotal4.Text = "Total 4"
        Me.chktotal4.UseVisualStyleBackColor = True
        '
        'chktotal3
        '
        Me.chktotal3.AutoSize = True
        Me.chktotal3.ForeColor = System.Drawing.Color.Black
        Me.chktotal3.Location = New System.Drawing.Point(166, 368)
        Me.chktotal3.Name = "chktotal3"
        Me.chktotal3.Size = New System.Drawing.Size(59, 17)
        Me.chktotal3.TabIndex = 99
        Me.chktotal3.Text = "Total 3"
        Me.chktotal3.UseVisualStyleBackColor = True
        '
        'chktotal2
        '
        Me.chktotal2.AutoSize = True
        Me.chktotal2.ForeColor = System.Drawing.Color.Black
        Me.chktotal2.Location = New System.Drawing.Point(166, 349)
        Me.chktotal2.Name = "chktotal2"
        Me.chktotal2.Size = New System.Drawing.Size(59, 17)
        Me.chktotal2.TabIndex = 98
        Me.chktotal2.Text = "Total 2"
        Me.chktotal2.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(290, 349)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 13)
        Me.Label14.TabIndex = 97
        Me.Label14.Text = "Formato"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(180, 314)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 89
        Me.Label13.Text = "Totales"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(76, 314)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 88
        Me.Label12.Text = "Ancho"
        '
        'txtancho8
        '
        Me.txtancho8.Location = New System.Drawing.Point(70, 463)
        Me.txtancho8.MaxLength = 4
        Me.txtancho8.Name = "txtancho8"
        Me.txtancho8.Size = New System.Drawing.Size(65, 20)
        Me.txtancho8.TabIndex = 87
        Me.txtancho8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtancho7
        '
        Me.txtancho7.Location = New System.Drawing.Point(70, 444)
        Me.txtancho7.MaxLength = 4
        Me.txtancho7.Name = "txtancho7"
        Me.txtancho7.Size = New System.Drawing.Size(65, 20)
        Me.txtancho7.TabIndex = 86
        Me.txtancho7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtancho6
        '
        Me.txtancho6.Location = New System.Drawing.Point(70, 425)
        Me.txtancho6.MaxLength = 4
        Me.txtancho6.Name = "txtancho6"
        Me.txtancho6.Size = New System.Drawing.Size(65, 20)
        Me.txtancho6.TabIndex = 85
        Me.txtancho6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtancho5
        '
        Me.txtancho5.Location = New System.Drawing.Point(70, 406)
        Me.txtancho5.MaxLength = 4
        Me.txtancho5.Name = "txtancho5"
        Me.txtancho5.Size = New System.Drawing.Size(65, 20)
        Me.txtancho5.TabIndex = 84
        Me.txtancho5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtancho4
        '
        Me.txtancho4.Location = New System.Drawing.Point(70, 387)
        Me.txtancho4.MaxLength = 4
        Me.txtancho4.Name = "txtancho4"
        Me.txtancho4.Size = New System.Drawing.Size(65, 20)
        Me.txtancho4.TabIndex = 83
        Me.txtancho4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtancho3
        '
        Me.txtancho3.Location = New System.Drawing.Point(70, 368)
        Me.txtancho3.MaxLength = 4
        Me.txtancho3.Name = "txtancho3"
        Me.txtancho3.Size = New System.Drawing.Size(65, 20)
        Me.txtancho3.TabIndex = 82
        Me.txtancho3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtancho2
        '
        Me.txtancho2.Location = New System.Drawing.Point(70, 349)
        Me.txtancho2.MaxLength = 4
        Me.txtancho2.Name = "txtancho2"
        Me.txtancho2.Size = New System.Drawing.Size(65, 20)
        Me.txtancho2.TabIndex = 81
        Me.txtancho2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtancho1
        '
        Me.txtancho1.Location = New System.Drawing.Point(70, 330)
        Me.txtancho1.MaxLength = 4
        Me.txtancho1.Name = "txtancho1"
        Me.txtancho1.Size = New System.Drawing.Size(65, 20)
        Me.txtancho1.TabIndex = 80
        Me.txtancho1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttablaBF1
        '
        Me.txttablaBF1.Location = New System.Drawing.Point(424, 286)
        Me.txttablaBF1.MaxLength = 25
        Me.txttablaBF1.Name = "txttablaBF1"
        Me.txttablaBF1.Size = New System.Drawing.Size(106, 20)
        Me.txttablaBF1.TabIndex = 79
        '
        'txtcampoB2F1
        '
        Me.txtcampoB2F1.Location = New System.Drawing.Point(324, 286)
        Me.txtcampoB2F1.MaxLength = 25
        Me.txtcampoB2F1.Name = "txtcampoB2F1"
        Me.txtcampoB2F1.Size = New System.Drawing.Size(94, 20)
        Me.txtcampoB2F1.TabIndex = 78
        '
        'txtcampoBF1
        '
        Me.txtcampoBF1.Location = New System.Drawing.Point(221, 287)
        Me.txtcampoBF1.MaxLength = 25
        Me.txtcampoBF1.Name = "txtcampoBF1"
        Me.txtcampoBF1.Size = New System.Drawing.Size(97, 20)
        Me.txtcampoBF1.TabIndex = 77
        '
        'txttipocampoB
        '
        Me.txttipocampoB.FormattingEnabled = True
        Me.txttipocampoB.Items.AddRange(New Object() {"FECHA", "NUMERICO", "TEXTO"})
        Me.txttipocampoB.Location = New System.Drawing.Point(127, 286)
        Me.txttipocampoB.Name = "txttipocampoB"
        Me.txttipocampoB.Size = New System.Drawing.Size(88, 21)
        Me.txttipocampoB.TabIndex = 76
        '
        'txtcampoB
        '
        Me.txtcampoB.Location = New System.Drawing.Point(28, 286)
        Me.txtcampoB.MaxLength = 25
        Me.txtcampoB.Name = "txtcampoB"
        Me.txtcampoB.Size = New System.Drawing.Size(93, 20)
        Me.txtcampoB.TabIndex = 75
        '
        'cmbandor
        '
        Me.cmbandor.FormattingEnabled = True
        Me.cmbandor.Items.AddRange(New Object() {"and", "or"})
        Me.cmbandor.Location = New System.Drawing.Point(536, 259)
        Me.cmbandor.Name = "cmbandor"
        Me.cmbandor.Size = New System.Drawing.Size(56, 21)
        Me.cmbandor.TabIndex = 74
        '
        'txttablaAF1
        '
        Me.txttablaAF1.Location = New System.Drawing.Point(424, 260)
        Me.txttablaAF1.MaxLength = 25
        Me.txttablaAF1.Name = "txttablaAF1"
        Me.txttablaAF1.Size = New System.Drawing.Size(106, 20)
        Me.txttablaAF1.TabIndex = 73
        '
        'txtcampoA2F1
        '
        Me.txtcampoA2F1.Location = New System.Drawing.Point(324, 260)
        Me.txtcampoA2F1.MaxLength = 25
        Me.txtcampoA2F1.Name = "txtcampoA2F1"
        Me.txtcampoA2F1.Size = New System.Drawing.Size(94, 20)
        Me.txtcampoA2F1.TabIndex = 72
        '
        'txtcampoAF1
        '
        Me.txtcampoAF1.Location = New System.Drawing.Point(221, 261)
        Me.txtcampoAF1.MaxLength = 25
        Me.txtcampoAF1.Name = "txtcampoAF1"
        Me.txtcampoAF1.Size = New System.Drawing.Size(97, 20)
        Me.txtcampoAF1.TabIndex = 71
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(536, 244)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "And / Or"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(438, 244)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Tabla  F1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(332, 244)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Campo2 F1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(236, 244)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 67
        Me.Label8.Text = "Campo1 F1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(132, 244)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "Tipo Campo"
        '
        'txttipocampoA
        '
        Me.txttipocampoA.FormattingEnabled = True
        Me.txttipocampoA.Items.AddRange(New Object() {"FECHA", "NUMERICO", "TEXTO"})
        Me.txttipocampoA.Location = New System.Drawing.Point(127, 260)
        Me.txttipocampoA.Name = "txttipocampoA"
        Me.txttipocampoA.Size = New System.Drawing.Size(88, 21)
        Me.txttipocampoA.TabIndex = 65
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(36, 244)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "Campo"
        '
        'txtcampoA
        '
        Me.txtcampoA.Location = New System.Drawing.Point(28, 260)
        Me.txtcampoA.MaxLength = 25
        Me.txtcampoA.Name = "txtcampoA"
        Me.txtcampoA.Size = New System.Drawing.Size(93, 20)
        Me.txtcampoA.TabIndex = 63
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(13, 215)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "Tabla Reporte"
        '
        'txttablareporte
        '
        Me.txttablareporte.Location = New System.Drawing.Point(129, 212)
        Me.txttablareporte.MaxLength = 40
        Me.txttablareporte.Name = "txttablareporte"
        Me.txttablareporte.Size = New System.Drawing.Size(463, 20)
        Me.txttablareporte.TabIndex = 61
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(319, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "Select 3"
        Me.Label4.Visible = False
        '
        'txtselect3
        '
        Me.txtselect3.Location = New System.Drawing.Point(424, 116)
        Me.txtselect3.MaxLength = 250
        Me.txtselect3.Multiline = True
        Me.txtselect3.Name = "txtselect3"
        Me.txtselect3.Size = New System.Drawing.Size(45, 52)
        Me.txtselect3.TabIndex = 59
        Me.txtselect3.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(161, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "Select 2"
        Me.Label3.Visible = False
        '
        'txtselect2
        '
        Me.txtselect2.Location = New System.Drawing.Point(250, 116)
        Me.txtselect2.MaxLength = 250
        Me.txtselect2.Multiline = True
        Me.txtselect2.Name = "txtselect2"
        Me.txtselect2.Size = New System.Drawing.Size(45, 51)
        Me.txtselect2.TabIndex = 57
        Me.txtselect2.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(13, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Select "
        '
        'txtselect1
        '
        Me.txtselect1.Location = New System.Drawing.Point(129, 60)
        Me.txtselect1.MaxLength = 250
        Me.txtselect1.Multiline = True
        Me.txtselect1.Name = "txtselect1"
        Me.txtselect1.Size = New System.Drawing.Size(463, 108)
        Me.txtselect1.TabIndex = 55
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(364, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "F1"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(505, 467)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(70, 23)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "Nuevo"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button3.Enabled = False
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(581, 468)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(70, 23)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Eliminar"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(429, 467)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 23)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'cmbmodulo
        '
        Me.cmbmodulo.FormattingEnabled = True
        Me.cmbmodulo.Items.AddRange(New Object() {"1 BODEGAS", "2 INVENTARIOS", "3 COMPRAS", "4 VENTAS", "5 BANCOS", "6 PERSONAL", "7 CONTABILIDAD"})
        Me.cmbmodulo.Location = New System.Drawing.Point(457, 14)
        Me.cmbmodulo.Name = "cmbmodulo"
        Me.cmbmodulo.Size = New System.Drawing.Size(135, 21)
        Me.cmbmodulo.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(403, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 13)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Modulo"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(13, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 13)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "Titulo Reporte"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(13, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(52, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "Reporte"
        '
        'txttituloreporte
        '
        Me.txttituloreporte.Location = New System.Drawing.Point(129, 41)
        Me.txttituloreporte.MaxLength = 100
        Me.txttituloreporte.Name = "txttituloreporte"
        Me.txttituloreporte.Size = New System.Drawing.Size(463, 20)
        Me.txttituloreporte.TabIndex = 2
        '
        'txtreporte
        '
        Me.txtreporte.BackColor = System.Drawing.Color.White
        Me.txtreporte.Location = New System.Drawing.Point(129, 14)
        Me.txtreporte.MaxLength = 60
        Me.txtreporte.Name = "txtreporte"
        Me.txtreporte.Size = New System.Drawing.Size(229, 20)
        Me.txtreporte.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage3.Controls.Add(Me.DataGridView1)
        Me.TabPage3.Controls.Add(Me.lblregistros)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(657, 497)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Listado"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.Location = New System.Drawing.Point(9, 14)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(636, 417)
        Me.DataGridView1.TabIndex = 5
        '
        'lblregistros
        '
        Me.lblregistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblregistros.AutoSize = True
        Me.lblregistros.ForeColor = System.Drawing.Color.Black
        Me.lblregistros.Location = New System.Drawing.Point(631, 444)
        Me.lblregistros.Name = "lblregistros"
        Me.lblregistros.Size = New System.Drawing.Size(13, 13)
        Me.lblregistros.TabIndex = 4
        Me.lblregistros.Text = "0"
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(523, 444)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 13)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "N. Registros"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(565, 538)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(105, 23)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'FrmReporteCrea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(686, 567)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "FrmReporteCrea"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Crear Reporte"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbmodulo As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txttituloreporte As System.Windows.Forms.TextBox
    Friend WithEvents txtreporte As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblregistros As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtselect3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtselect2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtselect1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txttablareporte As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txttipocampoA As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcampoA As System.Windows.Forms.TextBox
    Friend WithEvents cmbandor As System.Windows.Forms.ComboBox
    Friend WithEvents txttablaAF1 As System.Windows.Forms.TextBox
    Friend WithEvents txtcampoA2F1 As System.Windows.Forms.TextBox
    Friend WithEvents txtcampoAF1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txttablaBF1 As System.Windows.Forms.TextBox
    Friend WithEvents txtcampoB2F1 As System.Windows.Forms.TextBox
    Friend WithEvents txtcampoBF1 As System.Windows.Forms.TextBox
    Friend WithEvents txttipocampoB As System.Windows.Forms.ComboBox
    Friend WithEvents txtcampoB As System.Windows.Forms.TextBox
    Friend WithEvents chktotal8 As System.Windows.Forms.CheckBox
    Friend WithEvents chktotal7 As System.Windows.Forms.CheckBox
    Friend WithEvents chktotal6 As System.Windows.Forms.CheckBox
    Friend WithEvents chktotal5 As System.Windows.Forms.CheckBox
    Friend WithEvents chktotal4 As System.Windows.Forms.CheckBox
    Friend WithEvents chktotal3 As System.Windows.Forms.CheckBox
    Friend WithEvents chktotal2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtancho8 As System.Windows.Forms.TextBox
    Friend WithEvents txtancho7 As System.Windows.Forms.TextBox
    Friend WithEvents txtancho6 As System.Windows.Forms.TextBox
    Friend WithEvents txtancho5 As System.Windows.Forms.TextBox
    Friend WithEvents txtancho4 As System.Windows.Forms.TextBox
    Friend WithEvents txtancho3 As System.Windows.Forms.TextBox
    Friend WithEvents txtancho2 As System.Windows.Forms.TextBox
    Friend WithEvents txtancho1 As System.Windows.Forms.TextBox
    Friend WithEvents chkaexcel As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents txtformato As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtorderby As System.Windows.Forms.TextBox
    Friend WithEvents chkestadistico As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtcamposvisibles As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
