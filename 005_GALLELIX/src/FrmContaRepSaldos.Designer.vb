<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmContaRepSaldos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmContaRepSaldos))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.roundButton = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.txthaber = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtdebe = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.textH12 = New System.Windows.Forms.TextBox
        Me.textH11 = New System.Windows.Forms.TextBox
        Me.textH10 = New System.Windows.Forms.TextBox
        Me.textH9 = New System.Windows.Forms.TextBox
        Me.textH8 = New System.Windows.Forms.TextBox
        Me.textH7 = New System.Windows.Forms.TextBox
        Me.textH6 = New System.Windows.Forms.TextBox
        Me.textH5 = New System.Windows.Forms.TextBox
        Me.textH4 = New System.Windows.Forms.TextBox
        Me.textH3 = New System.Windows.Forms.TextBox
        Me.textH2 = New System.Windows.Forms.TextBox
        Me.textH1 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.textD12 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.textD11 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.textD10 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.textD9 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.textD8 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.textD7 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.textD6 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.textD5 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.textD4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.textD3 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.textD2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.textD1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TXTSALDOINICIAL = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtnombrecuenta = New System.Windows.Forms.TextBox
        Me.txtcuenta = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.g = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Button2 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.g, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(674, 423)
        Me.TabControl1.TabIndex = 185
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.roundButton)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.txthaber)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txtdebe)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.textH12)
        Me.TabPage1.Controls.Add(Me.textH11)
        Me.TabPage1.Controls.Add(Me.textH10)
        Me.TabPage1.Controls.Add(Me.textH9)
        Me.TabPage1.Controls.Add(Me.textH8)
        Me.TabPage1.Controls.Add(Me.textH7)
        Me.TabPage1.Controls.Add(Me.textH6)
        Me.TabPage1.Controls.Add(Me.textH5)
        Me.TabPage1.Controls.Add(Me.textH4)
        Me.TabPage1.Controls.Add(Me.textH3)
        Me.TabPage1.Controls.Add(Me.textH2)
        Me.TabPage1.Controls.Add(Me.textH1)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.textD12)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.textD11)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.textD10)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.textD9)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.textD8)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.textD7)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.textD6)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.textD5)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.textD4)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.textD3)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.textD2)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.textD1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.TXTSALDOINICIAL)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtnombrecuenta)
        Me.TabPage1.Controls.Add(Me.txtcuenta)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(666, 397)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Por Cuenta"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'roundButton
        '
        Me.roundButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.roundButton.ForeColor = System.Drawing.Color.Black
        Me.roundButton.Location = New System.Drawing.Point(484, 122)
        Me.roundButton.Name = "roundButton"
        Me.roundButton.Size = New System.Drawing.Size(100, 100)
        Me.roundButton.TabIndex = 235
        Me.roundButton.Text = "boton redondo"
        Me.roundButton.UseVisualStyleBackColor = True
        Me.roundButton.Visible = False
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(441, 356)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 23)
        Me.Button3.TabIndex = 234
        Me.Button3.Text = "Presentar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(547, 356)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 23)
        Me.Button1.TabIndex = 233
        Me.Button1.Text = "Reporte"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txthaber
        '
        Me.txthaber.Location = New System.Drawing.Point(252, 357)
        Me.txthaber.Name = "txthaber"
        Me.txthaber.Size = New System.Drawing.Size(70, 20)
        Me.txthaber.TabIndex = 232
        Me.txthaber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(12, 360)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 13)
        Me.Label18.TabIndex = 231
        Me.Label18.Text = "Totales"
        '
        'txtdebe
        '
        Me.txtdebe.Location = New System.Drawing.Point(112, 357)
        Me.txtdebe.Name = "txtdebe"
        Me.txtdebe.Size = New System.Drawing.Size(70, 20)
        Me.txtdebe.TabIndex = 230
        Me.txtdebe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(258, 104)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 13)
        Me.Label17.TabIndex = 229
        Me.Label17.Text = "Créditos"
        '
        'textH12
        '
        Me.textH12.Location = New System.Drawing.Point(252, 327)
        Me.textH12.Name = "textH12"
        Me.textH12.Size = New System.Drawing.Size(70, 20)
        Me.textH12.TabIndex = 228
        Me.textH12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textH11
        '
        Me.textH11.Location = New System.Drawing.Point(252, 308)
        Me.textH11.Name = "textH11"
        Me.textH11.Size = New System.Drawing.Size(70, 20)
        Me.textH11.TabIndex = 227
        Me.textH11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textH10
        '
        Me.textH10.Location = New System.Drawing.Point(252, 289)
        Me.textH10.Name = "textH10"
        Me.textH10.Size = New System.Drawing.Size(70, 20)
        Me.textH10.TabIndex = 226
        Me.textH10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textH9
        '
        Me.textH9.Location = New System.Drawing.Point(252, 270)
        Me.textH9.Name = "textH9"
        Me.textH9.Size = New System.Drawing.Size(70, 20)
        Me.textH9.TabIndex = 225
        Me.textH9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textH8
        '
        Me.textH8.Location = New System.Drawing.Point(252, 251)
        Me.textH8.Name = "textH8"
        Me.textH8.Size = New System.Drawing.Size(70, 20)
        Me.textH8.TabIndex = 224
        Me.textH8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textH7
        '
        Me.textH7.Location = New System.Drawing.Point(252, 232)
        Me.textH7.Name = "textH7"
        Me.textH7.Size = New System.Drawing.Size(70, 20)
        Me.textH7.TabIndex = 223
        Me.textH7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textH6
        '
        Me.textH6.Location = New System.Drawing.Point(252, 213)
        Me.textH6.Name = "textH6"
        Me.textH6.Size = New System.Drawing.Size(70, 20)
        Me.textH6.TabIndex = 222
        Me.textH6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textH5
        '
        Me.textH5.Location = New System.Drawing.Point(252, 194)
        Me.textH5.Name = "textH5"
        Me.textH5.Size = New System.Drawing.Size(70, 20)
        Me.textH5.TabIndex = 221
        Me.textH5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textH4
        '
        Me.textH4.Location = New System.Drawing.Point(252, 175)
        Me.textH4.Name = "textH4"
        Me.textH4.Size = New System.Drawing.Size(70, 20)
        Me.textH4.TabIndex = 220
        Me.textH4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textH3
        '
        Me.textH3.Location = New System.Drawing.Point(252, 156)
        Me.textH3.Name = "textH3"
        Me.textH3.Size = New System.Drawing.Size(70, 20)
        Me.textH3.TabIndex = 219
        Me.textH3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textH2
        '
        Me.textH2.Location = New System.Drawing.Point(252, 137)
        Me.textH2.Name = "textH2"
        Me.textH2.Size = New System.Drawing.Size(70, 20)
        Me.textH2.TabIndex = 218
        Me.textH2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textH1
        '
        Me.textH1.Location = New System.Drawing.Point(252, 120)
        Me.textH1.Name = "textH1"
        Me.textH1.Size = New System.Drawing.Size(70, 20)
        Me.textH1.TabIndex = 217
        Me.textH1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(118, 104)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 216
        Me.Label16.Text = "Débitos"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(12, 330)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 13)
        Me.Label15.TabIndex = 215
        Me.Label15.Text = "Diciembre"
        '
        'textD12
        '
        Me.textD12.Location = New System.Drawing.Point(112, 327)
        Me.textD12.Name = "textD12"
        Me.textD12.Size = New System.Drawing.Size(70, 20)
        Me.textD12.TabIndex = 214
        Me.textD12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(12, 311)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 13)
        Me.Label14.TabIndex = 213
        Me.Label14.Text = "Noviembre"
        '
        'textD11
        '
        Me.textD11.Location = New System.Drawing.Point(112, 308)
        Me.textD11.Name = "textD11"
        Me.textD11.Size = New System.Drawing.Size(70, 20)
        Me.textD11.TabIndex = 212
        Me.textD11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(12, 292)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 13)
        Me.Label13.TabIndex = 211
        Me.Label13.Text = "Octubre"
        '
        'textD10
        '
        Me.textD10.Location = New System.Drawing.Point(112, 289)
        Me.textD10.Name = "textD10"
        Me.textD10.Size = New System.Drawing.Size(70, 20)
        Me.textD10.TabIndex = 210
        Me.textD10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(12, 273)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 209
        Me.Label12.Text = "Septiembre"
        '
        'textD9
        '
        Me.textD9.Location = New System.Drawing.Point(112, 270)
        Me.textD9.Name = "textD9"
        Me.textD9.Size = New System.Drawing.Size(70, 20)
        Me.textD9.TabIndex = 208
        Me.textD9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(12, 254)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 207
        Me.Label11.Text = "Agosto"
        '
        'textD8
        '
        Me.textD8.Location = New System.Drawing.Point(112, 251)
        Me.textD8.Name = "textD8"
        Me.textD8.Size = New System.Drawing.Size(70, 20)
        Me.textD8.TabIndex = 206
        Me.textD8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(12, 235)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 13)
        Me.Label10.TabIndex = 205
        Me.Label10.Text = "Julio"
        '
        'textD7
        '
        Me.textD7.Location = New System.Drawing.Point(112, 232)
        Me.textD7.Name = "textD7"
        Me.textD7.Size = New System.Drawing.Size(70, 20)
        Me.textD7.TabIndex = 204
        Me.textD7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(12, 216)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 203
        Me.Label9.Text = "Junio"
        '
        'textD6
        '
        Me.textD6.Location = New System.Drawing.Point(112, 213)
        Me.textD6.Name = "textD6"
        Me.textD6.Size = New System.Drawing.Size(70, 20)
        Me.textD6.TabIndex = 202
        Me.textD6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(12, 197)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 201
        Me.Label8.Text = "Mayo"
        '
        'textD5
        '
        Me.textD5.Location = New System.Drawing.Point(112, 194)
        Me.textD5.Name = "textD5"
        Me.textD5.Size = New System.Drawing.Size(70, 20)
        Me.textD5.TabIndex = 200
        Me.textD5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(12, 178)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 199
        Me.Label7.Text = "Abril"
        '
        'textD4
        '
        Me.textD4.Location = New System.Drawing.Point(112, 175)
        Me.textD4.Name = "textD4"
        Me.textD4.Size = New System.Drawing.Size(70, 20)
        Me.textD4.TabIndex = 198
        Me.textD4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(12, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 197
        Me.Label6.Text = "Marzo"
        '
        'textD3
        '
        Me.textD3.Location = New System.Drawing.Point(112, 156)
        Me.textD3.Name = "textD3"
        Me.textD3.Size = New System.Drawing.Size(70, 20)
        Me.textD3.TabIndex = 196
        Me.textD3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(12, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 195
        Me.Label5.Text = "Febrero"
        '
        'textD2
        '
        Me.textD2.Location = New System.Drawing.Point(112, 137)
        Me.textD2.Name = "textD2"
        Me.textD2.Size = New System.Drawing.Size(70, 20)
        Me.textD2.TabIndex = 194
        Me.textD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(12, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 193
        Me.Label4.Text = "Enero"
        '
        'textD1
        '
        Me.textD1.Location = New System.Drawing.Point(112, 120)
        Me.textD1.Name = "textD1"
        Me.textD1.Size = New System.Drawing.Size(70, 20)
        Me.textD1.TabIndex = 192
        Me.textD1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(12, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 191
        Me.Label3.Text = "Saldo Inicial"
        '
        'TXTSALDOINICIAL
        '
        Me.TXTSALDOINICIAL.BackColor = System.Drawing.Color.White
        Me.TXTSALDOINICIAL.Location = New System.Drawing.Point(112, 69)
        Me.TXTSALDOINICIAL.Name = "TXTSALDOINICIAL"
        Me.TXTSALDOINICIAL.ReadOnly = True
        Me.TXTSALDOINICIAL.Size = New System.Drawing.Size(113, 20)
        Me.TXTSALDOINICIAL.TabIndex = 190
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(265, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 189
        Me.Label1.Text = "F1"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(12, 46)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 13)
        Me.Label19.TabIndex = 188
        Me.Label19.Text = "Nombre"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 187
        Me.Label2.Text = "Cuenta"
        '
        'txtnombrecuenta
        '
        Me.txtnombrecuenta.BackColor = System.Drawing.Color.White
        Me.txtnombrecuenta.Location = New System.Drawing.Point(112, 43)
        Me.txtnombrecuenta.MaxLength = 150
        Me.txtnombrecuenta.Name = "txtnombrecuenta"
        Me.txtnombrecuenta.ReadOnly = True
        Me.txtnombrecuenta.Size = New System.Drawing.Size(359, 20)
        Me.txtnombrecuenta.TabIndex = 186
        '
        'txtcuenta
        '
        Me.txtcuenta.BackColor = System.Drawing.Color.White
        Me.txtcuenta.Location = New System.Drawing.Point(112, 17)
        Me.txtcuenta.MaxLength = 20
        Me.txtcuenta.Name = "txtcuenta"
        Me.txtcuenta.Size = New System.Drawing.Size(147, 20)
        Me.txtcuenta.TabIndex = 185
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.g)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(666, 397)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "General"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(451, 7)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 23)
        Me.Button5.TabIndex = 235
        Me.Button5.Text = "Presentar"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(557, 7)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 23)
        Me.Button4.TabIndex = 234
        Me.Button4.Text = "Reporte"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'g
        '
        Me.g.Location = New System.Drawing.Point(6, 35)
        Me.g.Name = "g"
        Me.g.OcxState = CType(resources.GetObject("g.OcxState"), System.Windows.Forms.AxHost.State)
        Me.g.Size = New System.Drawing.Size(654, 356)
        Me.g.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(586, 441)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 23)
        Me.Button2.TabIndex = 186
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'FrmContaRepSaldos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 496)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmContaRepSaldos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Reporte de Saldos de Cuentas..."
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.g, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txthaber As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtdebe As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents textH12 As System.Windows.Forms.TextBox
    Friend WithEvents textH11 As System.Windows.Forms.TextBox
    Friend WithEvents textH10 As System.Windows.Forms.TextBox
    Friend WithEvents textH9 As System.Windows.Forms.TextBox
    Friend WithEvents textH8 As System.Windows.Forms.TextBox
    Friend WithEvents textH7 As System.Windows.Forms.TextBox
    Friend WithEvents textH6 As System.Windows.Forms.TextBox
    Friend WithEvents textH5 As System.Windows.Forms.TextBox
    Friend WithEvents textH4 As System.Windows.Forms.TextBox
    Friend WithEvents textH3 As System.Windows.Forms.TextBox
    Friend WithEvents textH2 As System.Windows.Forms.TextBox
    Friend WithEvents textH1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents textD12 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents textD11 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents textD10 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents textD9 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents textD8 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents textD7 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents textD6 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents textD5 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents textD4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents textD3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents textD2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents textD1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXTSALDOINICIAL As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnombrecuenta As System.Windows.Forms.TextBox
    Friend WithEvents txtcuenta As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents g As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents roundButton As System.Windows.Forms.Button
End Class
