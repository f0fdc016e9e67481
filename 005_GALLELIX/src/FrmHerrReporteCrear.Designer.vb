<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHerrReporteCrear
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
    Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim dataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.cmbmodulos = New System.Windows.Forms.ComboBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.txtnombrereporte = New System.Windows.Forms.TextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.txtselect = New System.Windows.Forms.TextBox()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.Button2 = New System.Windows.Forms.Button()
    Me.MyDataGridView = New System.Windows.Forms.DataGridView()
    Me.MyPrintDocument = New System.Drawing.Printing.PrintDocument()
    Me.Button3 = New System.Windows.Forms.Button()
    Me.Button4 = New System.Windows.Forms.Button()
    CType(Me.MyDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.Black
    Me.Label2.Location = New System.Drawing.Point(46, 27)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(48, 13)
    Me.Label2.TabIndex = 88
    Me.Label2.Text = "Modulo"
    '
    'cmbmodulos
    '
    Me.cmbmodulos.ForeColor = System.Drawing.Color.Black
    Me.cmbmodulos.FormattingEnabled = True
    Me.cmbmodulos.Items.AddRange(New Object() {"BODEGAS", "INVENTARIOS", "COMPRAS", "VENTAS", "SRI", "BANCOS", "PERSONAL", "CONTABILIDAD"})
    Me.cmbmodulos.Location = New System.Drawing.Point(100, 24)
    Me.cmbmodulos.Name = "cmbmodulos"
    Me.cmbmodulos.Size = New System.Drawing.Size(124, 21)
    Me.cmbmodulos.TabIndex = 87
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.ForeColor = System.Drawing.Color.Black
    Me.Label1.Location = New System.Drawing.Point(247, 27)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(85, 13)
    Me.Label1.TabIndex = 89
    Me.Label1.Text = "Nombre Reporte"
    '
    'txtnombrereporte
    '
    Me.txtnombrereporte.ForeColor = System.Drawing.Color.Black
    Me.txtnombrereporte.Location = New System.Drawing.Point(338, 24)
    Me.txtnombrereporte.Name = "txtnombrereporte"
    Me.txtnombrereporte.Size = New System.Drawing.Size(255, 20)
    Me.txtnombrereporte.TabIndex = 90
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.ForeColor = System.Drawing.Color.Black
    Me.Label3.Location = New System.Drawing.Point(12, 58)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(78, 13)
    Me.Label3.TabIndex = 91
    Me.Label3.Text = "Select Reporte"
    '
    'txtselect
    '
    Me.txtselect.ForeColor = System.Drawing.Color.Black
    Me.txtselect.Location = New System.Drawing.Point(100, 51)
    Me.txtselect.Multiline = True
    Me.txtselect.Name = "txtselect"
    Me.txtselect.Size = New System.Drawing.Size(493, 68)
    Me.txtselect.TabIndex = 92
    Me.txtselect.Text = "SELECT TOP 100 cab.refegreso, FECHA, cab.ESTADO, cliente,NOMBRE, TTOTAL From egre" & _
        "socab cab,clientes c Where cab.descripcion<>'SALDO INICIAL' AND cab.cliente=c.RUC " & _
        "ORDER BY cab.REFeGRESO DESC; "
    '
    'Button1
    '
    Me.Button1.ForeColor = System.Drawing.Color.Black
    Me.Button1.Location = New System.Drawing.Point(599, 25)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(75, 19)
    Me.Button1.TabIndex = 93
    Me.Button1.Text = "Probar"
    Me.Button1.UseVisualStyleBackColor = True
    '
    'Button2
    '
    Me.Button2.ForeColor = System.Drawing.Color.Black
    Me.Button2.Location = New System.Drawing.Point(599, 333)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(75, 19)
    Me.Button2.TabIndex = 94
    Me.Button2.Text = "Guardar"
    Me.Button2.UseVisualStyleBackColor = True
    '
    'MyDataGridView
    '
    Me.MyDataGridView.AllowUserToAddRows = False
    Me.MyDataGridView.AllowUserToDeleteRows = False
    Me.MyDataGridView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
    dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
    dataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
    dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
    dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.MyDataGridView.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1
    Me.MyDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
    dataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
    dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
    dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.MyDataGridView.DefaultCellStyle = dataGridViewCellStyle2
    Me.MyDataGridView.Location = New System.Drawing.Point(12, 125)
    Me.MyDataGridView.Name = "MyDataGridView"
    Me.MyDataGridView.ReadOnly = True
    dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    dataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
    dataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    dataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
    dataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
    dataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.MyDataGridView.RowHeadersDefaultCellStyle = dataGridViewCellStyle3
    Me.MyDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.MyDataGridView.Size = New System.Drawing.Size(581, 227)
    Me.MyDataGridView.TabIndex = 95
    '
    'Button3
    '
    Me.Button3.Location = New System.Drawing.Point(599, 57)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(74, 31)
    Me.Button3.TabIndex = 96
    Me.Button3.Text = "Button3"
    Me.Button3.UseVisualStyleBackColor = True
    '
    'Button4
    '
    Me.Button4.Location = New System.Drawing.Point(609, 99)
    Me.Button4.Name = "Button4"
    Me.Button4.Size = New System.Drawing.Size(63, 26)
    Me.Button4.TabIndex = 97
    Me.Button4.Text = "Button4"
    Me.Button4.UseVisualStyleBackColor = True
    '
    'FrmHerrReporteCrear
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(685, 372)
    Me.Controls.Add(Me.Button4)
    Me.Controls.Add(Me.Button3)
    Me.Controls.Add(Me.MyDataGridView)
    Me.Controls.Add(Me.Button2)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.txtselect)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.txtnombrereporte)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.cmbmodulos)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FrmHerrReporteCrear"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Reporte Creacion"
    CType(Me.MyDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents cmbmodulos As System.Windows.Forms.ComboBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents txtnombrereporte As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents txtselect As System.Windows.Forms.TextBox
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents Button2 As System.Windows.Forms.Button
  Friend WithEvents MyDataGridView As System.Windows.Forms.DataGridView

  Friend WithEvents Button3 As System.Windows.Forms.Button
  Friend WithEvents Button4 As System.Windows.Forms.Button
  Public WithEvents MyPrintDocument As System.Drawing.Printing.PrintDocument
  Private MyDataGridViewPrinter As DataGridViewPrinter

End Class
