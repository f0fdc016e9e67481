<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHerrUsrNuevo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHerrUsrNuevo))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chk_ajustes = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.chkherram = New System.Windows.Forms.CheckBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.chkpersonal = New System.Windows.Forms.CheckBox
        Me.chkcontabilidad = New System.Windows.Forms.CheckBox
        Me.chkconciliacion = New System.Windows.Forms.CheckBox
        Me.chksri = New System.Windows.Forms.CheckBox
        Me.chkbancos = New System.Windows.Forms.CheckBox
        Me.chkcaja = New System.Windows.Forms.CheckBox
        Me.chkventas = New System.Windows.Forms.CheckBox
        Me.chkcompras = New System.Windows.Forms.CheckBox
        Me.chkinventarios = New System.Windows.Forms.CheckBox
        Me.txtclaveanterior = New System.Windows.Forms.TextBox
        Me.lblclaveant = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.OptUsr = New System.Windows.Forms.RadioButton
        Me.OptSuperUsr = New System.Windows.Forms.RadioButton
        Me.OptAdmin = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtconfirmaclave = New System.Windows.Forms.TextBox
        Me.txtusuario = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtclave = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lblregistros = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.G = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button11 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.lbl_usuario = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chk_list_menus = New System.Windows.Forms.CheckedListBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.G, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 14)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(466, 484)
        Me.TabControl1.TabIndex = 66
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chk_ajustes)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.txtclaveanterior)
        Me.TabPage1.Controls.Add(Me.lblclaveant)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.OptUsr)
        Me.TabPage1.Controls.Add(Me.OptSuperUsr)
        Me.TabPage1.Controls.Add(Me.OptAdmin)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtconfirmaclave)
        Me.TabPage1.Controls.Add(Me.txtusuario)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.txtclave)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(458, 458)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Nuevo"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chk_ajustes
        '
        Me.chk_ajustes.AutoSize = True
        Me.chk_ajustes.Location = New System.Drawing.Point(6, 267)
        Me.chk_ajustes.Name = "chk_ajustes"
        Me.chk_ajustes.Size = New System.Drawing.Size(124, 17)
        Me.chk_ajustes.TabIndex = 94
        Me.chk_ajustes.Text = "Ajustes de inventario"
        Me.chk_ajustes.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.chkherram)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.chkpersonal)
        Me.GroupBox1.Controls.Add(Me.chkcontabilidad)
        Me.GroupBox1.Controls.Add(Me.chkconciliacion)
        Me.GroupBox1.Controls.Add(Me.chksri)
        Me.GroupBox1.Controls.Add(Me.chkbancos)
        Me.GroupBox1.Controls.Add(Me.chkcaja)
        Me.GroupBox1.Controls.Add(Me.chkventas)
        Me.GroupBox1.Controls.Add(Me.chkcompras)
        Me.GroupBox1.Controls.Add(Me.chkinventarios)
        Me.GroupBox1.Location = New System.Drawing.Point(277, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(157, 319)
        Me.GroupBox1.TabIndex = 93
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Restricciones"
        Me.GroupBox1.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(6, 261)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(145, 23)
        Me.Button6.TabIndex = 11
        Me.Button6.Text = "Detallar por sub menu"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'chkherram
        '
        Me.chkherram.AutoSize = True
        Me.chkherram.Checked = True
        Me.chkherram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkherram.ForeColor = System.Drawing.Color.Black
        Me.chkherram.Location = New System.Drawing.Point(14, 225)
        Me.chkherram.Name = "chkherram"
        Me.chkherram.Size = New System.Drawing.Size(63, 17)
        Me.chkherram.TabIndex = 10
        Me.chkherram.Text = "Herram."
        Me.chkherram.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(6, 288)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(145, 23)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "Actualizar"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'chkpersonal
        '
        Me.chkpersonal.AutoSize = True
        Me.chkpersonal.Checked = True
        Me.chkpersonal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkpersonal.ForeColor = System.Drawing.Color.Black
        Me.chkpersonal.Location = New System.Drawing.Point(14, 157)
        Me.chkpersonal.Name = "chkpersonal"
        Me.chkpersonal.Size = New System.Drawing.Size(67, 17)
        Me.chkpersonal.TabIndex = 8
        Me.chkpersonal.Text = "Personal"
        Me.chkpersonal.UseVisualStyleBackColor = True
        '
        'chkcontabilidad
        '
        Me.chkcontabilidad.AutoSize = True
        Me.chkcontabilidad.Checked = True
        Me.chkcontabilidad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcontabilidad.ForeColor = System.Drawing.Color.Black
        Me.chkcontabilidad.Location = New System.Drawing.Point(14, 180)
        Me.chkcontabilidad.Name = "chkcontabilidad"
        Me.chkcontabilidad.Size = New System.Drawing.Size(84, 17)
        Me.chkcontabilidad.TabIndex = 7
        Me.chkcontabilidad.Text = "Contabilidad"
        Me.chkcontabilidad.UseVisualStyleBackColor = True
        '
        'chkconciliacion
        '
        Me.chkconciliacion.AutoSize = True
        Me.chkconciliacion.Checked = True
        Me.chkconciliacion.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkconciliacion.ForeColor = System.Drawing.Color.Black
        Me.chkconciliacion.Location = New System.Drawing.Point(14, 134)
        Me.chkconciliacion.Name = "chkconciliacion"
        Me.chkconciliacion.Size = New System.Drawing.Size(62, 17)
        Me.chkconciliacion.TabIndex = 6
        Me.chkconciliacion.Text = "Bancos"
        Me.chkconciliacion.UseVisualStyleBackColor = True
        '
        'chksri
        '
        Me.chksri.AutoSize = True
        Me.chksri.Checked = True
        Me.chksri.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chksri.ForeColor = System.Drawing.Color.Black
        Me.chksri.Location = New System.Drawing.Point(14, 95)
        Me.chksri.Name = "chksri"
        Me.chksri.Size = New System.Drawing.Size(44, 17)
        Me.chksri.TabIndex = 5
        Me.chksri.Text = "SRI"
        Me.chksri.UseVisualStyleBackColor = True
        '
        'chkbancos
        '
        Me.chkbancos.AutoSize = True
        Me.chkbancos.Checked = True
        Me.chkbancos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkbancos.ForeColor = System.Drawing.Color.Black
        Me.chkbancos.Location = New System.Drawing.Point(123, 131)
        Me.chkbancos.Name = "chkbancos"
        Me.chkbancos.Size = New System.Drawing.Size(62, 17)
        Me.chkbancos.TabIndex = 4
        Me.chkbancos.Text = "Bancos"
        Me.chkbancos.UseVisualStyleBackColor = True
        Me.chkbancos.Visible = False
        '
        'chkcaja
        '
        Me.chkcaja.AutoSize = True
        Me.chkcaja.Checked = True
        Me.chkcaja.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcaja.ForeColor = System.Drawing.Color.Black
        Me.chkcaja.Location = New System.Drawing.Point(123, 108)
        Me.chkcaja.Name = "chkcaja"
        Me.chkcaja.Size = New System.Drawing.Size(47, 17)
        Me.chkcaja.TabIndex = 3
        Me.chkcaja.Text = "Caja"
        Me.chkcaja.UseVisualStyleBackColor = True
        Me.chkcaja.Visible = False
        '
        'chkventas
        '
        Me.chkventas.AutoSize = True
        Me.chkventas.Checked = True
        Me.chkventas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkventas.ForeColor = System.Drawing.Color.Black
        Me.chkventas.Location = New System.Drawing.Point(14, 71)
        Me.chkventas.Name = "chkventas"
        Me.chkventas.Size = New System.Drawing.Size(59, 17)
        Me.chkventas.TabIndex = 2
        Me.chkventas.Text = "Ventas"
        Me.chkventas.UseVisualStyleBackColor = True
        '
        'chkcompras
        '
        Me.chkcompras.AutoSize = True
        Me.chkcompras.Checked = True
        Me.chkcompras.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcompras.ForeColor = System.Drawing.Color.Black
        Me.chkcompras.Location = New System.Drawing.Point(14, 48)
        Me.chkcompras.Name = "chkcompras"
        Me.chkcompras.Size = New System.Drawing.Size(67, 17)
        Me.chkcompras.TabIndex = 1
        Me.chkcompras.Text = "Compras"
        Me.chkcompras.UseVisualStyleBackColor = True
        '
        'chkinventarios
        '
        Me.chkinventarios.AutoSize = True
        Me.chkinventarios.Checked = True
        Me.chkinventarios.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkinventarios.ForeColor = System.Drawing.Color.Black
        Me.chkinventarios.Location = New System.Drawing.Point(14, 25)
        Me.chkinventarios.Name = "chkinventarios"
        Me.chkinventarios.Size = New System.Drawing.Size(78, 17)
        Me.chkinventarios.TabIndex = 0
        Me.chkinventarios.Text = "Inventarios"
        Me.chkinventarios.UseVisualStyleBackColor = True
        '
        'txtclaveanterior
        '
        Me.txtclaveanterior.Location = New System.Drawing.Point(107, 58)
        Me.txtclaveanterior.Name = "txtclaveanterior"
        Me.txtclaveanterior.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtclaveanterior.Size = New System.Drawing.Size(118, 20)
        Me.txtclaveanterior.TabIndex = 90
        Me.txtclaveanterior.Visible = False
        '
        'lblclaveant
        '
        Me.lblclaveant.AutoSize = True
        Me.lblclaveant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblclaveant.ForeColor = System.Drawing.Color.Black
        Me.lblclaveant.Location = New System.Drawing.Point(16, 61)
        Me.lblclaveant.Name = "lblclaveant"
        Me.lblclaveant.Size = New System.Drawing.Size(87, 13)
        Me.lblclaveant.TabIndex = 91
        Me.lblclaveant.Text = "Clave Anterior"
        Me.lblclaveant.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(229, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "F1"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(302, 416)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(70, 23)
        Me.Button4.TabIndex = 87
        Me.Button4.Text = "Nuevo"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button3.Enabled = False
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(378, 417)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(70, 23)
        Me.Button3.TabIndex = 88
        Me.Button3.Text = "Eliminar"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(226, 416)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'OptUsr
        '
        Me.OptUsr.AutoSize = True
        Me.OptUsr.ForeColor = System.Drawing.Color.Black
        Me.OptUsr.Location = New System.Drawing.Point(107, 207)
        Me.OptUsr.Name = "OptUsr"
        Me.OptUsr.Size = New System.Drawing.Size(61, 17)
        Me.OptUsr.TabIndex = 5
        Me.OptUsr.Text = "Usuario"
        Me.OptUsr.UseVisualStyleBackColor = True
        Me.OptUsr.Visible = False
        '
        'OptSuperUsr
        '
        Me.OptSuperUsr.AutoSize = True
        Me.OptSuperUsr.ForeColor = System.Drawing.Color.Black
        Me.OptSuperUsr.Location = New System.Drawing.Point(107, 184)
        Me.OptSuperUsr.Name = "OptSuperUsr"
        Me.OptSuperUsr.Size = New System.Drawing.Size(87, 17)
        Me.OptSuperUsr.TabIndex = 4
        Me.OptSuperUsr.Text = "Superusuario"
        Me.OptSuperUsr.UseVisualStyleBackColor = True
        '
        'OptAdmin
        '
        Me.OptAdmin.AutoSize = True
        Me.OptAdmin.Checked = True
        Me.OptAdmin.ForeColor = System.Drawing.Color.Black
        Me.OptAdmin.Location = New System.Drawing.Point(107, 161)
        Me.OptAdmin.Name = "OptAdmin"
        Me.OptAdmin.Size = New System.Drawing.Size(88, 17)
        Me.OptAdmin.TabIndex = 3
        Me.OptAdmin.TabStop = True
        Me.OptAdmin.Text = "Administrador"
        Me.OptAdmin.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(33, 356)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(311, 13)
        Me.Label5.TabIndex = 81
        Me.Label5.Text = "Superusuario: Solo registro de información, no modifica ni elimina"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(33, 343)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(184, 13)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "Administrador: Acceso total al sistema"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(16, 324)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 13)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "Existen 2 tipos de usuarios"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Confirma clave"
        '
        'txtconfirmaclave
        '
        Me.txtconfirmaclave.Location = New System.Drawing.Point(107, 110)
        Me.txtconfirmaclave.Name = "txtconfirmaclave"
        Me.txtconfirmaclave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtconfirmaclave.Size = New System.Drawing.Size(118, 20)
        Me.txtconfirmaclave.TabIndex = 2
        '
        'txtusuario
        '
        Me.txtusuario.BackColor = System.Drawing.SystemColors.Info
        Me.txtusuario.Location = New System.Drawing.Point(107, 32)
        Me.txtusuario.Name = "txtusuario"
        Me.txtusuario.Size = New System.Drawing.Size(118, 20)
        Me.txtusuario.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(16, 35)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 13)
        Me.Label20.TabIndex = 76
        Me.Label20.Text = "Usuario"
        '
        'txtclave
        '
        Me.txtclave.Location = New System.Drawing.Point(107, 84)
        Me.txtclave.Name = "txtclave"
        Me.txtclave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtclave.Size = New System.Drawing.Size(118, 20)
        Me.txtclave.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(16, 87)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 13)
        Me.Label19.TabIndex = 77
        Me.Label19.Text = "Clave"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblregistros)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.G)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(458, 458)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Listado"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblregistros
        '
        Me.lblregistros.AutoSize = True
        Me.lblregistros.ForeColor = System.Drawing.Color.Black
        Me.lblregistros.Location = New System.Drawing.Point(393, 432)
        Me.lblregistros.Name = "lblregistros"
        Me.lblregistros.Size = New System.Drawing.Size(13, 13)
        Me.lblregistros.TabIndex = 6
        Me.lblregistros.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(322, 432)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(65, 13)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "N. Registros"
        '
        'G
        '
        Me.G.Location = New System.Drawing.Point(6, 17)
        Me.G.Name = "G"
        Me.G.OcxState = CType(resources.GetObject("G.OcxState"), System.Windows.Forms.AxHost.State)
        Me.G.Size = New System.Drawing.Size(446, 412)
        Me.G.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(374, 508)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 23)
        Me.Button2.TabIndex = 67
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button11)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.lbl_usuario)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.chk_list_menus)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Location = New System.Drawing.Point(12, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(466, 535)
        Me.Panel1.TabIndex = 68
        Me.Panel1.Visible = False
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(161, 499)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(139, 23)
        Me.Button11.TabIndex = 76
        Me.Button11.Text = "Copiar Permisos"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(361, 13)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "Marque con check los menús a los que desee que el usuario tenga acesso"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(101, 499)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(54, 23)
        Me.Button10.TabIndex = 74
        Me.Button10.Text = "Nada"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(12, 499)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(83, 23)
        Me.Button9.TabIndex = 73
        Me.Button9.Text = "Aceso a Todo"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(393, 499)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(65, 23)
        Me.Button8.TabIndex = 72
        Me.Button8.Text = "Cancelar"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'lbl_usuario
        '
        Me.lbl_usuario.AutoSize = True
        Me.lbl_usuario.Location = New System.Drawing.Point(69, 15)
        Me.lbl_usuario.Name = "lbl_usuario"
        Me.lbl_usuario.Size = New System.Drawing.Size(39, 13)
        Me.lbl_usuario.TabIndex = 71
        Me.lbl_usuario.Text = "Label6"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "Usuario:"
        '
        'chk_list_menus
        '
        Me.chk_list_menus.FormattingEnabled = True
        Me.chk_list_menus.Location = New System.Drawing.Point(12, 62)
        Me.chk_list_menus.Name = "chk_list_menus"
        Me.chk_list_menus.Size = New System.Drawing.Size(446, 424)
        Me.chk_list_menus.TabIndex = 69
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(306, 499)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(81, 23)
        Me.Button7.TabIndex = 68
        Me.Button7.Text = "Guardar"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'FrmHerrUsrNuevo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(495, 575)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button2)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmHerrUsrNuevo"
        Me.Text = "  Mantenimiento de Usuarios..."
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.G, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtconfirmaclave As System.Windows.Forms.TextBox
    Friend WithEvents txtusuario As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OptUsr As System.Windows.Forms.RadioButton
    Friend WithEvents OptSuperUsr As System.Windows.Forms.RadioButton
    Friend WithEvents OptAdmin As System.Windows.Forms.RadioButton
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents G As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents txtclaveanterior As System.Windows.Forms.TextBox
    Friend WithEvents lblclaveant As System.Windows.Forms.Label
    Friend WithEvents lblregistros As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents chkpersonal As System.Windows.Forms.CheckBox
    Friend WithEvents chkcontabilidad As System.Windows.Forms.CheckBox
    Friend WithEvents chkconciliacion As System.Windows.Forms.CheckBox
    Friend WithEvents chksri As System.Windows.Forms.CheckBox
    Friend WithEvents chkbancos As System.Windows.Forms.CheckBox
    Friend WithEvents chkcaja As System.Windows.Forms.CheckBox
    Friend WithEvents chkventas As System.Windows.Forms.CheckBox
    Friend WithEvents chkcompras As System.Windows.Forms.CheckBox
    Friend WithEvents chkinventarios As System.Windows.Forms.CheckBox
    Friend WithEvents chkherram As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ajustes As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl_usuario As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chk_list_menus As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
End Class
