<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVisionRapidaEmpresa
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_items_stock_negativo_ayuda = New System.Windows.Forms.Label()
        Me.lbl_items_stock_negativo = New System.Windows.Forms.Label()
        Me.lbl_items_stock_negativo_marcador = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbl_items_mal_definidos_ayuda = New System.Windows.Forms.Label()
        Me.lbl_items_mal_definidos = New System.Windows.Forms.Label()
        Me.lbl_items_mal_definidos_marcador = New System.Windows.Forms.TextBox()
        Me.label20 = New System.Windows.Forms.Label()
        Me.lbl_utilidad_inventario_ayuda = New System.Windows.Forms.Label()
        Me.lbl_pvp_inventario_ayuda = New System.Windows.Forms.Label()
        Me.lbl_costo_inventario_ayuda = New System.Windows.Forms.Label()
        Me.lbl_items_arriba_maximo_ayuda = New System.Windows.Forms.Label()
        Me.lbl_items_debajo_minimo_ayuda = New System.Windows.Forms.Label()
        Me.lbl_items_sin_iva_ayuda = New System.Windows.Forms.Label()
        Me.lbl_items_con_iva_ayuda = New System.Windows.Forms.Label()
        Me.lbl_articulos_ayuda = New System.Windows.Forms.Label()
        Me.lbl_categorias_ayuda = New System.Windows.Forms.Label()
        Me.lbl_items_ayuda = New System.Windows.Forms.Label()
        Me.lbl_bodegas_ayuda = New System.Windows.Forms.Label()
        Me.lbl_utilidad_inventario = New System.Windows.Forms.Label()
        Me.lbl_pvp_inventario = New System.Windows.Forms.Label()
        Me.lbl_costo_inventario = New System.Windows.Forms.Label()
        Me.lbl_items_arriba_maximo = New System.Windows.Forms.Label()
        Me.lbl_items_debajo_minimo = New System.Windows.Forms.Label()
        Me.lbl_items_sin_iva = New System.Windows.Forms.Label()
        Me.lbl_items_con_iva = New System.Windows.Forms.Label()
        Me.lbl_articulos = New System.Windows.Forms.Label()
        Me.lbl_categorias = New System.Windows.Forms.Label()
        Me.lbl_items = New System.Windows.Forms.Label()
        Me.lbl_bodegas = New System.Windows.Forms.Label()
        Me.lbl_utilidad_inventario_marcador = New System.Windows.Forms.TextBox()
        Me.lbl_pvp_inventario_marcador = New System.Windows.Forms.TextBox()
        Me.lbl_costo_inventario_marcador = New System.Windows.Forms.TextBox()
        Me.lbl_items_arriba_maximo_marcador = New System.Windows.Forms.TextBox()
        Me.lbl_items_debajo_minimo_marcador = New System.Windows.Forms.TextBox()
        Me.lbl_items_sin_iva_marcador = New System.Windows.Forms.TextBox()
        Me.lbl_items_con_iva_marcador = New System.Windows.Forms.TextBox()
        Me.lbl_articulos_marcador = New System.Windows.Forms.TextBox()
        Me.lbl_categorias_marcador = New System.Windows.Forms.TextBox()
        Me.lbl_items_marcador = New System.Windows.Forms.TextBox()
        Me.lbl_bodegas_marcador = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt_barra_direfencia = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txt_barra_ventas = New System.Windows.Forms.TextBox()
        Me.txt_barra_compras = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lbl_diferencia_totales = New System.Windows.Forms.Label()
        Me.lbl_diferencia_lc = New System.Windows.Forms.Label()
        Me.lbl_diferencia_ne = New System.Windows.Forms.Label()
        Me.lbl_diferencia_nv = New System.Windows.Forms.Label()
        Me.lbl_diferencia_facturas = New System.Windows.Forms.Label()
        Me.lbl_totales_ventas = New System.Windows.Forms.Label()
        Me.lbl_total_compras = New System.Windows.Forms.Label()
        Me.lbl_lc_ventas = New System.Windows.Forms.Label()
        Me.lbl_lc_compras = New System.Windows.Forms.Label()
        Me.lbl_ne_ventas = New System.Windows.Forms.Label()
        Me.lbl_ne_compras = New System.Windows.Forms.Label()
        Me.lbl_nv_ventas = New System.Windows.Forms.Label()
        Me.lbl_nv_compras = New System.Windows.Forms.Label()
        Me.lbl_ventas_facturas = New System.Windows.Forms.Label()
        Me.lbl_compras_facturas = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_items_stock_negativo_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_items_stock_negativo)
        Me.GroupBox1.Controls.Add(Me.lbl_items_stock_negativo_marcador)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.lbl_items_mal_definidos_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_items_mal_definidos)
        Me.GroupBox1.Controls.Add(Me.lbl_items_mal_definidos_marcador)
        Me.GroupBox1.Controls.Add(Me.label20)
        Me.GroupBox1.Controls.Add(Me.lbl_utilidad_inventario_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_pvp_inventario_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_costo_inventario_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_items_arriba_maximo_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_items_debajo_minimo_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_items_sin_iva_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_items_con_iva_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_articulos_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_categorias_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_items_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_bodegas_ayuda)
        Me.GroupBox1.Controls.Add(Me.lbl_utilidad_inventario)
        Me.GroupBox1.Controls.Add(Me.lbl_pvp_inventario)
        Me.GroupBox1.Controls.Add(Me.lbl_costo_inventario)
        Me.GroupBox1.Controls.Add(Me.lbl_items_arriba_maximo)
        Me.GroupBox1.Controls.Add(Me.lbl_items_debajo_minimo)
        Me.GroupBox1.Controls.Add(Me.lbl_items_sin_iva)
        Me.GroupBox1.Controls.Add(Me.lbl_items_con_iva)
        Me.GroupBox1.Controls.Add(Me.lbl_articulos)
        Me.GroupBox1.Controls.Add(Me.lbl_categorias)
        Me.GroupBox1.Controls.Add(Me.lbl_items)
        Me.GroupBox1.Controls.Add(Me.lbl_bodegas)
        Me.GroupBox1.Controls.Add(Me.lbl_utilidad_inventario_marcador)
        Me.GroupBox1.Controls.Add(Me.lbl_pvp_inventario_marcador)
        Me.GroupBox1.Controls.Add(Me.lbl_costo_inventario_marcador)
        Me.GroupBox1.Controls.Add(Me.lbl_items_arriba_maximo_marcador)
        Me.GroupBox1.Controls.Add(Me.lbl_items_debajo_minimo_marcador)
        Me.GroupBox1.Controls.Add(Me.lbl_items_sin_iva_marcador)
        Me.GroupBox1.Controls.Add(Me.lbl_items_con_iva_marcador)
        Me.GroupBox1.Controls.Add(Me.lbl_articulos_marcador)
        Me.GroupBox1.Controls.Add(Me.lbl_categorias_marcador)
        Me.GroupBox1.Controls.Add(Me.lbl_items_marcador)
        Me.GroupBox1.Controls.Add(Me.lbl_bodegas_marcador)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(595, 463)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "INVENTARIOS"
        '
        'lbl_items_stock_negativo_ayuda
        '
        Me.lbl_items_stock_negativo_ayuda.AutoSize = True
        Me.lbl_items_stock_negativo_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_stock_negativo_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_stock_negativo_ayuda.Location = New System.Drawing.Point(327, 261)
        Me.lbl_items_stock_negativo_ayuda.Name = "lbl_items_stock_negativo_ayuda"
        Me.lbl_items_stock_negativo_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_items_stock_negativo_ayuda.TabIndex = 51
        Me.lbl_items_stock_negativo_ayuda.Text = "Sin comentarios"
        '
        'lbl_items_stock_negativo
        '
        Me.lbl_items_stock_negativo.AutoSize = True
        Me.lbl_items_stock_negativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_stock_negativo.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_stock_negativo.Location = New System.Drawing.Point(256, 261)
        Me.lbl_items_stock_negativo.Name = "lbl_items_stock_negativo"
        Me.lbl_items_stock_negativo.Size = New System.Drawing.Size(13, 13)
        Me.lbl_items_stock_negativo.TabIndex = 50
        Me.lbl_items_stock_negativo.Text = "0"
        '
        'lbl_items_stock_negativo_marcador
        '
        Me.lbl_items_stock_negativo_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_items_stock_negativo_marcador.Enabled = False
        Me.lbl_items_stock_negativo_marcador.Location = New System.Drawing.Point(26, 258)
        Me.lbl_items_stock_negativo_marcador.Name = "lbl_items_stock_negativo_marcador"
        Me.lbl_items_stock_negativo_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_items_stock_negativo_marcador.TabIndex = 49
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(49, 261)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(154, 13)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "Items con stock negativo:"
        '
        'lbl_items_mal_definidos_ayuda
        '
        Me.lbl_items_mal_definidos_ayuda.AutoSize = True
        Me.lbl_items_mal_definidos_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_mal_definidos_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_mal_definidos_ayuda.Location = New System.Drawing.Point(327, 309)
        Me.lbl_items_mal_definidos_ayuda.Name = "lbl_items_mal_definidos_ayuda"
        Me.lbl_items_mal_definidos_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_items_mal_definidos_ayuda.TabIndex = 47
        Me.lbl_items_mal_definidos_ayuda.Text = "Sin comentarios"
        '
        'lbl_items_mal_definidos
        '
        Me.lbl_items_mal_definidos.AutoSize = True
        Me.lbl_items_mal_definidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_mal_definidos.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_mal_definidos.Location = New System.Drawing.Point(256, 309)
        Me.lbl_items_mal_definidos.Name = "lbl_items_mal_definidos"
        Me.lbl_items_mal_definidos.Size = New System.Drawing.Size(13, 13)
        Me.lbl_items_mal_definidos.TabIndex = 46
        Me.lbl_items_mal_definidos.Text = "0"
        '
        'lbl_items_mal_definidos_marcador
        '
        Me.lbl_items_mal_definidos_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_items_mal_definidos_marcador.Enabled = False
        Me.lbl_items_mal_definidos_marcador.Location = New System.Drawing.Point(26, 306)
        Me.lbl_items_mal_definidos_marcador.Name = "lbl_items_mal_definidos_marcador"
        Me.lbl_items_mal_definidos_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_items_mal_definidos_marcador.TabIndex = 45
        '
        'label20
        '
        Me.label20.AutoSize = True
        Me.label20.ForeColor = System.Drawing.Color.Black
        Me.label20.Location = New System.Drawing.Point(49, 309)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(189, 13)
        Me.label20.TabIndex = 44
        Me.label20.Text = "Items con precios mal definidos:"
        '
        'lbl_utilidad_inventario_ayuda
        '
        Me.lbl_utilidad_inventario_ayuda.AutoSize = True
        Me.lbl_utilidad_inventario_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_utilidad_inventario_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_utilidad_inventario_ayuda.Location = New System.Drawing.Point(327, 386)
        Me.lbl_utilidad_inventario_ayuda.Name = "lbl_utilidad_inventario_ayuda"
        Me.lbl_utilidad_inventario_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_utilidad_inventario_ayuda.TabIndex = 43
        Me.lbl_utilidad_inventario_ayuda.Text = "Sin comentarios"
        '
        'lbl_pvp_inventario_ayuda
        '
        Me.lbl_pvp_inventario_ayuda.AutoSize = True
        Me.lbl_pvp_inventario_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pvp_inventario_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_pvp_inventario_ayuda.Location = New System.Drawing.Point(327, 360)
        Me.lbl_pvp_inventario_ayuda.Name = "lbl_pvp_inventario_ayuda"
        Me.lbl_pvp_inventario_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_pvp_inventario_ayuda.TabIndex = 42
        Me.lbl_pvp_inventario_ayuda.Text = "Sin comentarios"
        '
        'lbl_costo_inventario_ayuda
        '
        Me.lbl_costo_inventario_ayuda.AutoSize = True
        Me.lbl_costo_inventario_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_costo_inventario_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_costo_inventario_ayuda.Location = New System.Drawing.Point(327, 334)
        Me.lbl_costo_inventario_ayuda.Name = "lbl_costo_inventario_ayuda"
        Me.lbl_costo_inventario_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_costo_inventario_ayuda.TabIndex = 41
        Me.lbl_costo_inventario_ayuda.Text = "Sin comentarios"
        '
        'lbl_items_arriba_maximo_ayuda
        '
        Me.lbl_items_arriba_maximo_ayuda.AutoSize = True
        Me.lbl_items_arriba_maximo_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_arriba_maximo_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_arriba_maximo_ayuda.Location = New System.Drawing.Point(327, 235)
        Me.lbl_items_arriba_maximo_ayuda.Name = "lbl_items_arriba_maximo_ayuda"
        Me.lbl_items_arriba_maximo_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_items_arriba_maximo_ayuda.TabIndex = 40
        Me.lbl_items_arriba_maximo_ayuda.Text = "Sin comentarios"
        '
        'lbl_items_debajo_minimo_ayuda
        '
        Me.lbl_items_debajo_minimo_ayuda.AutoSize = True
        Me.lbl_items_debajo_minimo_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_debajo_minimo_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_debajo_minimo_ayuda.Location = New System.Drawing.Point(327, 209)
        Me.lbl_items_debajo_minimo_ayuda.Name = "lbl_items_debajo_minimo_ayuda"
        Me.lbl_items_debajo_minimo_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_items_debajo_minimo_ayuda.TabIndex = 39
        Me.lbl_items_debajo_minimo_ayuda.Text = "Sin comentarios"
        '
        'lbl_items_sin_iva_ayuda
        '
        Me.lbl_items_sin_iva_ayuda.AutoSize = True
        Me.lbl_items_sin_iva_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_sin_iva_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_sin_iva_ayuda.Location = New System.Drawing.Point(327, 181)
        Me.lbl_items_sin_iva_ayuda.Name = "lbl_items_sin_iva_ayuda"
        Me.lbl_items_sin_iva_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_items_sin_iva_ayuda.TabIndex = 38
        Me.lbl_items_sin_iva_ayuda.Text = "Sin comentarios"
        '
        'lbl_items_con_iva_ayuda
        '
        Me.lbl_items_con_iva_ayuda.AutoSize = True
        Me.lbl_items_con_iva_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_con_iva_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_con_iva_ayuda.Location = New System.Drawing.Point(327, 155)
        Me.lbl_items_con_iva_ayuda.Name = "lbl_items_con_iva_ayuda"
        Me.lbl_items_con_iva_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_items_con_iva_ayuda.TabIndex = 37
        Me.lbl_items_con_iva_ayuda.Text = "Sin comentarios"
        '
        'lbl_articulos_ayuda
        '
        Me.lbl_articulos_ayuda.AutoSize = True
        Me.lbl_articulos_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_articulos_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_articulos_ayuda.Location = New System.Drawing.Point(327, 129)
        Me.lbl_articulos_ayuda.Name = "lbl_articulos_ayuda"
        Me.lbl_articulos_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_articulos_ayuda.TabIndex = 36
        Me.lbl_articulos_ayuda.Text = "Sin comentarios"
        '
        'lbl_categorias_ayuda
        '
        Me.lbl_categorias_ayuda.AutoSize = True
        Me.lbl_categorias_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_categorias_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_categorias_ayuda.Location = New System.Drawing.Point(327, 91)
        Me.lbl_categorias_ayuda.Name = "lbl_categorias_ayuda"
        Me.lbl_categorias_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_categorias_ayuda.TabIndex = 35
        Me.lbl_categorias_ayuda.Text = "Sin comentarios"
        '
        'lbl_items_ayuda
        '
        Me.lbl_items_ayuda.AutoSize = True
        Me.lbl_items_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_ayuda.Location = New System.Drawing.Point(327, 65)
        Me.lbl_items_ayuda.Name = "lbl_items_ayuda"
        Me.lbl_items_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_items_ayuda.TabIndex = 34
        Me.lbl_items_ayuda.Text = "Sin comentarios"
        '
        'lbl_bodegas_ayuda
        '
        Me.lbl_bodegas_ayuda.AutoSize = True
        Me.lbl_bodegas_ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bodegas_ayuda.ForeColor = System.Drawing.Color.Black
        Me.lbl_bodegas_ayuda.Location = New System.Drawing.Point(327, 39)
        Me.lbl_bodegas_ayuda.Name = "lbl_bodegas_ayuda"
        Me.lbl_bodegas_ayuda.Size = New System.Drawing.Size(82, 13)
        Me.lbl_bodegas_ayuda.TabIndex = 33
        Me.lbl_bodegas_ayuda.Text = "Sin comentarios"
        '
        'lbl_utilidad_inventario
        '
        Me.lbl_utilidad_inventario.AutoSize = True
        Me.lbl_utilidad_inventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_utilidad_inventario.ForeColor = System.Drawing.Color.Black
        Me.lbl_utilidad_inventario.Location = New System.Drawing.Point(256, 387)
        Me.lbl_utilidad_inventario.Name = "lbl_utilidad_inventario"
        Me.lbl_utilidad_inventario.Size = New System.Drawing.Size(28, 13)
        Me.lbl_utilidad_inventario.TabIndex = 32
        Me.lbl_utilidad_inventario.Text = "0.00"
        '
        'lbl_pvp_inventario
        '
        Me.lbl_pvp_inventario.AutoSize = True
        Me.lbl_pvp_inventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pvp_inventario.ForeColor = System.Drawing.Color.Black
        Me.lbl_pvp_inventario.Location = New System.Drawing.Point(256, 361)
        Me.lbl_pvp_inventario.Name = "lbl_pvp_inventario"
        Me.lbl_pvp_inventario.Size = New System.Drawing.Size(28, 13)
        Me.lbl_pvp_inventario.TabIndex = 31
        Me.lbl_pvp_inventario.Text = "0.00"
        '
        'lbl_costo_inventario
        '
        Me.lbl_costo_inventario.AutoSize = True
        Me.lbl_costo_inventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_costo_inventario.ForeColor = System.Drawing.Color.Black
        Me.lbl_costo_inventario.Location = New System.Drawing.Point(256, 335)
        Me.lbl_costo_inventario.Name = "lbl_costo_inventario"
        Me.lbl_costo_inventario.Size = New System.Drawing.Size(28, 13)
        Me.lbl_costo_inventario.TabIndex = 30
        Me.lbl_costo_inventario.Text = "0.00"
        '
        'lbl_items_arriba_maximo
        '
        Me.lbl_items_arriba_maximo.AutoSize = True
        Me.lbl_items_arriba_maximo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_arriba_maximo.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_arriba_maximo.Location = New System.Drawing.Point(256, 235)
        Me.lbl_items_arriba_maximo.Name = "lbl_items_arriba_maximo"
        Me.lbl_items_arriba_maximo.Size = New System.Drawing.Size(13, 13)
        Me.lbl_items_arriba_maximo.TabIndex = 29
        Me.lbl_items_arriba_maximo.Text = "0"
        '
        'lbl_items_debajo_minimo
        '
        Me.lbl_items_debajo_minimo.AutoSize = True
        Me.lbl_items_debajo_minimo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_debajo_minimo.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_debajo_minimo.Location = New System.Drawing.Point(256, 209)
        Me.lbl_items_debajo_minimo.Name = "lbl_items_debajo_minimo"
        Me.lbl_items_debajo_minimo.Size = New System.Drawing.Size(13, 13)
        Me.lbl_items_debajo_minimo.TabIndex = 28
        Me.lbl_items_debajo_minimo.Text = "0"
        '
        'lbl_items_sin_iva
        '
        Me.lbl_items_sin_iva.AutoSize = True
        Me.lbl_items_sin_iva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_sin_iva.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_sin_iva.Location = New System.Drawing.Point(256, 181)
        Me.lbl_items_sin_iva.Name = "lbl_items_sin_iva"
        Me.lbl_items_sin_iva.Size = New System.Drawing.Size(13, 13)
        Me.lbl_items_sin_iva.TabIndex = 27
        Me.lbl_items_sin_iva.Text = "0"
        '
        'lbl_items_con_iva
        '
        Me.lbl_items_con_iva.AutoSize = True
        Me.lbl_items_con_iva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items_con_iva.ForeColor = System.Drawing.Color.Black
        Me.lbl_items_con_iva.Location = New System.Drawing.Point(256, 155)
        Me.lbl_items_con_iva.Name = "lbl_items_con_iva"
        Me.lbl_items_con_iva.Size = New System.Drawing.Size(13, 13)
        Me.lbl_items_con_iva.TabIndex = 26
        Me.lbl_items_con_iva.Text = "0"
        '
        'lbl_articulos
        '
        Me.lbl_articulos.AutoSize = True
        Me.lbl_articulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_articulos.ForeColor = System.Drawing.Color.Black
        Me.lbl_articulos.Location = New System.Drawing.Point(256, 129)
        Me.lbl_articulos.Name = "lbl_articulos"
        Me.lbl_articulos.Size = New System.Drawing.Size(13, 13)
        Me.lbl_articulos.TabIndex = 25
        Me.lbl_articulos.Text = "0"
        '
        'lbl_categorias
        '
        Me.lbl_categorias.AutoSize = True
        Me.lbl_categorias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_categorias.ForeColor = System.Drawing.Color.Black
        Me.lbl_categorias.Location = New System.Drawing.Point(256, 91)
        Me.lbl_categorias.Name = "lbl_categorias"
        Me.lbl_categorias.Size = New System.Drawing.Size(13, 13)
        Me.lbl_categorias.TabIndex = 24
        Me.lbl_categorias.Text = "0"
        '
        'lbl_items
        '
        Me.lbl_items.AutoSize = True
        Me.lbl_items.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_items.ForeColor = System.Drawing.Color.Black
        Me.lbl_items.Location = New System.Drawing.Point(256, 65)
        Me.lbl_items.Name = "lbl_items"
        Me.lbl_items.Size = New System.Drawing.Size(13, 13)
        Me.lbl_items.TabIndex = 23
        Me.lbl_items.Text = "0"
        '
        'lbl_bodegas
        '
        Me.lbl_bodegas.AutoSize = True
        Me.lbl_bodegas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bodegas.ForeColor = System.Drawing.Color.Black
        Me.lbl_bodegas.Location = New System.Drawing.Point(256, 39)
        Me.lbl_bodegas.Name = "lbl_bodegas"
        Me.lbl_bodegas.Size = New System.Drawing.Size(13, 13)
        Me.lbl_bodegas.TabIndex = 22
        Me.lbl_bodegas.Text = "0"
        '
        'lbl_utilidad_inventario_marcador
        '
        Me.lbl_utilidad_inventario_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_utilidad_inventario_marcador.Enabled = False
        Me.lbl_utilidad_inventario_marcador.Location = New System.Drawing.Point(26, 384)
        Me.lbl_utilidad_inventario_marcador.Name = "lbl_utilidad_inventario_marcador"
        Me.lbl_utilidad_inventario_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_utilidad_inventario_marcador.TabIndex = 21
        '
        'lbl_pvp_inventario_marcador
        '
        Me.lbl_pvp_inventario_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_pvp_inventario_marcador.Enabled = False
        Me.lbl_pvp_inventario_marcador.Location = New System.Drawing.Point(26, 358)
        Me.lbl_pvp_inventario_marcador.Name = "lbl_pvp_inventario_marcador"
        Me.lbl_pvp_inventario_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_pvp_inventario_marcador.TabIndex = 20
        '
        'lbl_costo_inventario_marcador
        '
        Me.lbl_costo_inventario_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_costo_inventario_marcador.Enabled = False
        Me.lbl_costo_inventario_marcador.Location = New System.Drawing.Point(26, 332)
        Me.lbl_costo_inventario_marcador.Name = "lbl_costo_inventario_marcador"
        Me.lbl_costo_inventario_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_costo_inventario_marcador.TabIndex = 19
        '
        'lbl_items_arriba_maximo_marcador
        '
        Me.lbl_items_arriba_maximo_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_items_arriba_maximo_marcador.Enabled = False
        Me.lbl_items_arriba_maximo_marcador.Location = New System.Drawing.Point(26, 232)
        Me.lbl_items_arriba_maximo_marcador.Name = "lbl_items_arriba_maximo_marcador"
        Me.lbl_items_arriba_maximo_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_items_arriba_maximo_marcador.TabIndex = 18
        '
        'lbl_items_debajo_minimo_marcador
        '
        Me.lbl_items_debajo_minimo_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_items_debajo_minimo_marcador.Enabled = False
        Me.lbl_items_debajo_minimo_marcador.Location = New System.Drawing.Point(26, 206)
        Me.lbl_items_debajo_minimo_marcador.Name = "lbl_items_debajo_minimo_marcador"
        Me.lbl_items_debajo_minimo_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_items_debajo_minimo_marcador.TabIndex = 17
        '
        'lbl_items_sin_iva_marcador
        '
        Me.lbl_items_sin_iva_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_items_sin_iva_marcador.Enabled = False
        Me.lbl_items_sin_iva_marcador.Location = New System.Drawing.Point(26, 178)
        Me.lbl_items_sin_iva_marcador.Name = "lbl_items_sin_iva_marcador"
        Me.lbl_items_sin_iva_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_items_sin_iva_marcador.TabIndex = 16
        '
        'lbl_items_con_iva_marcador
        '
        Me.lbl_items_con_iva_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_items_con_iva_marcador.Enabled = False
        Me.lbl_items_con_iva_marcador.Location = New System.Drawing.Point(26, 152)
        Me.lbl_items_con_iva_marcador.Name = "lbl_items_con_iva_marcador"
        Me.lbl_items_con_iva_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_items_con_iva_marcador.TabIndex = 15
        '
        'lbl_articulos_marcador
        '
        Me.lbl_articulos_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_articulos_marcador.Enabled = False
        Me.lbl_articulos_marcador.Location = New System.Drawing.Point(26, 126)
        Me.lbl_articulos_marcador.Name = "lbl_articulos_marcador"
        Me.lbl_articulos_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_articulos_marcador.TabIndex = 14
        '
        'lbl_categorias_marcador
        '
        Me.lbl_categorias_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_categorias_marcador.Enabled = False
        Me.lbl_categorias_marcador.Location = New System.Drawing.Point(26, 88)
        Me.lbl_categorias_marcador.Name = "lbl_categorias_marcador"
        Me.lbl_categorias_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_categorias_marcador.TabIndex = 13
        '
        'lbl_items_marcador
        '
        Me.lbl_items_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_items_marcador.Enabled = False
        Me.lbl_items_marcador.Location = New System.Drawing.Point(26, 62)
        Me.lbl_items_marcador.Name = "lbl_items_marcador"
        Me.lbl_items_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_items_marcador.TabIndex = 12
        '
        'lbl_bodegas_marcador
        '
        Me.lbl_bodegas_marcador.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_bodegas_marcador.Enabled = False
        Me.lbl_bodegas_marcador.Location = New System.Drawing.Point(26, 36)
        Me.lbl_bodegas_marcador.Name = "lbl_bodegas_marcador"
        Me.lbl_bodegas_marcador.Size = New System.Drawing.Size(17, 20)
        Me.lbl_bodegas_marcador.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(49, 181)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Items sin iva:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(49, 155)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Items con iva:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(49, 387)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(177, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Utilidad del inventario al PVP:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(49, 361)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "PVP del inventario:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(49, 335)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(163, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Costo del inventario actual:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(49, 235)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Items por arriba del máximo:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(49, 209)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Items por debajo del mínimo:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(49, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Artículos (Conteo):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(49, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Categorias:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(49, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Items (Tipos):"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(49, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bodegas:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_barra_direfencia)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.txt_barra_ventas)
        Me.GroupBox2.Controls.Add(Me.txt_barra_compras)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.lbl_diferencia_totales)
        Me.GroupBox2.Controls.Add(Me.lbl_diferencia_lc)
        Me.GroupBox2.Controls.Add(Me.lbl_diferencia_ne)
        Me.GroupBox2.Controls.Add(Me.lbl_diferencia_nv)
        Me.GroupBox2.Controls.Add(Me.lbl_diferencia_facturas)
        Me.GroupBox2.Controls.Add(Me.lbl_totales_ventas)
        Me.GroupBox2.Controls.Add(Me.lbl_total_compras)
        Me.GroupBox2.Controls.Add(Me.lbl_lc_ventas)
        Me.GroupBox2.Controls.Add(Me.lbl_lc_compras)
        Me.GroupBox2.Controls.Add(Me.lbl_ne_ventas)
        Me.GroupBox2.Controls.Add(Me.lbl_ne_compras)
        Me.GroupBox2.Controls.Add(Me.lbl_nv_ventas)
        Me.GroupBox2.Controls.Add(Me.lbl_nv_compras)
        Me.GroupBox2.Controls.Add(Me.lbl_ventas_facturas)
        Me.GroupBox2.Controls.Add(Me.lbl_compras_facturas)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(595, 463)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Compras Vs Ventas"
        '
        'txt_barra_direfencia
        '
        Me.txt_barra_direfencia.BackColor = System.Drawing.Color.Yellow
        Me.txt_barra_direfencia.Location = New System.Drawing.Point(127, 364)
        Me.txt_barra_direfencia.Name = "txt_barra_direfencia"
        Me.txt_barra_direfencia.Size = New System.Drawing.Size(240, 20)
        Me.txt_barra_direfencia.TabIndex = 30
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(45, 368)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 13)
        Me.Label25.TabIndex = 29
        Me.Label25.Text = "Diferencia"
        '
        'txt_barra_ventas
        '
        Me.txt_barra_ventas.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txt_barra_ventas.Location = New System.Drawing.Point(127, 335)
        Me.txt_barra_ventas.Name = "txt_barra_ventas"
        Me.txt_barra_ventas.Size = New System.Drawing.Size(240, 20)
        Me.txt_barra_ventas.TabIndex = 28
        '
        'txt_barra_compras
        '
        Me.txt_barra_compras.BackColor = System.Drawing.Color.Red
        Me.txt_barra_compras.Location = New System.Drawing.Point(127, 306)
        Me.txt_barra_compras.Name = "txt_barra_compras"
        Me.txt_barra_compras.Size = New System.Drawing.Size(240, 20)
        Me.txt_barra_compras.TabIndex = 27
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(45, 339)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(46, 13)
        Me.Label24.TabIndex = 26
        Me.Label24.Text = "Ventas"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(45, 310)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 13)
        Me.Label23.TabIndex = 25
        Me.Label23.Text = "Compras"
        '
        'lbl_diferencia_totales
        '
        Me.lbl_diferencia_totales.AutoSize = True
        Me.lbl_diferencia_totales.Location = New System.Drawing.Point(493, 235)
        Me.lbl_diferencia_totales.Name = "lbl_diferencia_totales"
        Me.lbl_diferencia_totales.Size = New System.Drawing.Size(32, 13)
        Me.lbl_diferencia_totales.TabIndex = 24
        Me.lbl_diferencia_totales.Text = "0.00"
        '
        'lbl_diferencia_lc
        '
        Me.lbl_diferencia_lc.AutoSize = True
        Me.lbl_diferencia_lc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_diferencia_lc.Location = New System.Drawing.Point(493, 209)
        Me.lbl_diferencia_lc.Name = "lbl_diferencia_lc"
        Me.lbl_diferencia_lc.Size = New System.Drawing.Size(28, 13)
        Me.lbl_diferencia_lc.TabIndex = 23
        Me.lbl_diferencia_lc.Text = "0.00"
        '
        'lbl_diferencia_ne
        '
        Me.lbl_diferencia_ne.AutoSize = True
        Me.lbl_diferencia_ne.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_diferencia_ne.Location = New System.Drawing.Point(493, 185)
        Me.lbl_diferencia_ne.Name = "lbl_diferencia_ne"
        Me.lbl_diferencia_ne.Size = New System.Drawing.Size(28, 13)
        Me.lbl_diferencia_ne.TabIndex = 22
        Me.lbl_diferencia_ne.Text = "0.00"
        '
        'lbl_diferencia_nv
        '
        Me.lbl_diferencia_nv.AutoSize = True
        Me.lbl_diferencia_nv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_diferencia_nv.Location = New System.Drawing.Point(493, 161)
        Me.lbl_diferencia_nv.Name = "lbl_diferencia_nv"
        Me.lbl_diferencia_nv.Size = New System.Drawing.Size(28, 13)
        Me.lbl_diferencia_nv.TabIndex = 21
        Me.lbl_diferencia_nv.Text = "0.00"
        '
        'lbl_diferencia_facturas
        '
        Me.lbl_diferencia_facturas.AutoSize = True
        Me.lbl_diferencia_facturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_diferencia_facturas.Location = New System.Drawing.Point(493, 137)
        Me.lbl_diferencia_facturas.Name = "lbl_diferencia_facturas"
        Me.lbl_diferencia_facturas.Size = New System.Drawing.Size(28, 13)
        Me.lbl_diferencia_facturas.TabIndex = 20
        Me.lbl_diferencia_facturas.Text = "0.00"
        '
        'lbl_totales_ventas
        '
        Me.lbl_totales_ventas.AutoSize = True
        Me.lbl_totales_ventas.Location = New System.Drawing.Point(339, 235)
        Me.lbl_totales_ventas.Name = "lbl_totales_ventas"
        Me.lbl_totales_ventas.Size = New System.Drawing.Size(32, 13)
        Me.lbl_totales_ventas.TabIndex = 19
        Me.lbl_totales_ventas.Text = "0.00"
        '
        'lbl_total_compras
        '
        Me.lbl_total_compras.AutoSize = True
        Me.lbl_total_compras.Location = New System.Drawing.Point(164, 235)
        Me.lbl_total_compras.Name = "lbl_total_compras"
        Me.lbl_total_compras.Size = New System.Drawing.Size(32, 13)
        Me.lbl_total_compras.TabIndex = 18
        Me.lbl_total_compras.Text = "0.00"
        Me.lbl_total_compras.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_lc_ventas
        '
        Me.lbl_lc_ventas.AutoSize = True
        Me.lbl_lc_ventas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_lc_ventas.Location = New System.Drawing.Point(339, 209)
        Me.lbl_lc_ventas.Name = "lbl_lc_ventas"
        Me.lbl_lc_ventas.Size = New System.Drawing.Size(28, 13)
        Me.lbl_lc_ventas.TabIndex = 17
        Me.lbl_lc_ventas.Text = "0.00"
        '
        'lbl_lc_compras
        '
        Me.lbl_lc_compras.AutoSize = True
        Me.lbl_lc_compras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_lc_compras.Location = New System.Drawing.Point(164, 209)
        Me.lbl_lc_compras.Name = "lbl_lc_compras"
        Me.lbl_lc_compras.Size = New System.Drawing.Size(28, 13)
        Me.lbl_lc_compras.TabIndex = 16
        Me.lbl_lc_compras.Text = "0.00"
        Me.lbl_lc_compras.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_ne_ventas
        '
        Me.lbl_ne_ventas.AutoSize = True
        Me.lbl_ne_ventas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ne_ventas.Location = New System.Drawing.Point(339, 185)
        Me.lbl_ne_ventas.Name = "lbl_ne_ventas"
        Me.lbl_ne_ventas.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ne_ventas.TabIndex = 15
        Me.lbl_ne_ventas.Text = "0.00"
        '
        'lbl_ne_compras
        '
        Me.lbl_ne_compras.AutoSize = True
        Me.lbl_ne_compras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ne_compras.Location = New System.Drawing.Point(164, 185)
        Me.lbl_ne_compras.Name = "lbl_ne_compras"
        Me.lbl_ne_compras.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ne_compras.TabIndex = 14
        Me.lbl_ne_compras.Text = "0.00"
        Me.lbl_ne_compras.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_nv_ventas
        '
        Me.lbl_nv_ventas.AutoSize = True
        Me.lbl_nv_ventas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nv_ventas.Location = New System.Drawing.Point(339, 161)
        Me.lbl_nv_ventas.Name = "lbl_nv_ventas"
        Me.lbl_nv_ventas.Size = New System.Drawing.Size(28, 13)
        Me.lbl_nv_ventas.TabIndex = 13
        Me.lbl_nv_ventas.Text = "0.00"
        '
        'lbl_nv_compras
        '
        Me.lbl_nv_compras.AutoSize = True
        Me.lbl_nv_compras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nv_compras.Location = New System.Drawing.Point(164, 161)
        Me.lbl_nv_compras.Name = "lbl_nv_compras"
        Me.lbl_nv_compras.Size = New System.Drawing.Size(28, 13)
        Me.lbl_nv_compras.TabIndex = 12
        Me.lbl_nv_compras.Text = "0.00"
        Me.lbl_nv_compras.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_ventas_facturas
        '
        Me.lbl_ventas_facturas.AutoSize = True
        Me.lbl_ventas_facturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ventas_facturas.Location = New System.Drawing.Point(339, 137)
        Me.lbl_ventas_facturas.Name = "lbl_ventas_facturas"
        Me.lbl_ventas_facturas.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ventas_facturas.TabIndex = 11
        Me.lbl_ventas_facturas.Text = "0.00"
        '
        'lbl_compras_facturas
        '
        Me.lbl_compras_facturas.AutoSize = True
        Me.lbl_compras_facturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_compras_facturas.Location = New System.Drawing.Point(164, 137)
        Me.lbl_compras_facturas.Name = "lbl_compras_facturas"
        Me.lbl_compras_facturas.Size = New System.Drawing.Size(28, 13)
        Me.lbl_compras_facturas.TabIndex = 10
        Me.lbl_compras_facturas.Text = "0.00"
        Me.lbl_compras_facturas.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(23, 233)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(49, 13)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "Totales"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(23, 209)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(74, 13)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Liq. Compra"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(23, 185)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Nota de entrega"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(23, 161)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Nota de venta"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(23, 137)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(56, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Facturas"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(28, 46)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(66, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Mes / Año"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "MM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(100, 42)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(96, 20)
        Me.DateTimePicker1.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(493, 107)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Diferencia"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(339, 107)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Ventas"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(164, 107)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Compras"
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(12, 494)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(114, 26)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Inventarios"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(132, 494)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(114, 26)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Compras Vs Ventas"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(494, 494)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(114, 26)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Salir"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'FrmVisionRapidaEmpresa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 549)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FrmVisionRapidaEmpresa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Vista de Indicadores Básicos de la empresa..."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbl_bodegas_marcador As System.Windows.Forms.TextBox
    Friend WithEvents lbl_utilidad_inventario_marcador As System.Windows.Forms.TextBox
    Friend WithEvents lbl_pvp_inventario_marcador As System.Windows.Forms.TextBox
    Friend WithEvents lbl_costo_inventario_marcador As System.Windows.Forms.TextBox
    Friend WithEvents lbl_items_arriba_maximo_marcador As System.Windows.Forms.TextBox
    Friend WithEvents lbl_items_debajo_minimo_marcador As System.Windows.Forms.TextBox
    Friend WithEvents lbl_items_sin_iva_marcador As System.Windows.Forms.TextBox
    Friend WithEvents lbl_items_con_iva_marcador As System.Windows.Forms.TextBox
    Friend WithEvents lbl_articulos_marcador As System.Windows.Forms.TextBox
    Friend WithEvents lbl_categorias_marcador As System.Windows.Forms.TextBox
    Friend WithEvents lbl_items_marcador As System.Windows.Forms.TextBox
    Friend WithEvents lbl_pvp_inventario As System.Windows.Forms.Label
    Friend WithEvents lbl_costo_inventario As System.Windows.Forms.Label
    Friend WithEvents lbl_items_arriba_maximo As System.Windows.Forms.Label
    Friend WithEvents lbl_items_debajo_minimo As System.Windows.Forms.Label
    Friend WithEvents lbl_items_sin_iva As System.Windows.Forms.Label
    Friend WithEvents lbl_items_con_iva As System.Windows.Forms.Label
    Friend WithEvents lbl_articulos As System.Windows.Forms.Label
    Friend WithEvents lbl_categorias As System.Windows.Forms.Label
    Friend WithEvents lbl_items As System.Windows.Forms.Label
    Friend WithEvents lbl_bodegas As System.Windows.Forms.Label
    Friend WithEvents lbl_utilidad_inventario As System.Windows.Forms.Label
    Friend WithEvents lbl_utilidad_inventario_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_pvp_inventario_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_costo_inventario_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_items_arriba_maximo_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_items_debajo_minimo_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_items_sin_iva_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_items_con_iva_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_articulos_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_categorias_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_items_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_bodegas_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_items_mal_definidos As System.Windows.Forms.Label
    Friend WithEvents lbl_items_mal_definidos_marcador As System.Windows.Forms.TextBox
    Friend WithEvents label20 As System.Windows.Forms.Label
    Friend WithEvents lbl_items_mal_definidos_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_items_stock_negativo_ayuda As System.Windows.Forms.Label
    Friend WithEvents lbl_items_stock_negativo As System.Windows.Forms.Label
    Friend WithEvents lbl_items_stock_negativo_marcador As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lbl_compras_facturas As System.Windows.Forms.Label
    Friend WithEvents lbl_diferencia_lc As System.Windows.Forms.Label
    Friend WithEvents lbl_diferencia_ne As System.Windows.Forms.Label
    Friend WithEvents lbl_diferencia_nv As System.Windows.Forms.Label
    Friend WithEvents lbl_diferencia_facturas As System.Windows.Forms.Label
    Friend WithEvents lbl_totales_ventas As System.Windows.Forms.Label
    Friend WithEvents lbl_total_compras As System.Windows.Forms.Label
    Friend WithEvents lbl_lc_ventas As System.Windows.Forms.Label
    Friend WithEvents lbl_lc_compras As System.Windows.Forms.Label
    Friend WithEvents lbl_ne_ventas As System.Windows.Forms.Label
    Friend WithEvents lbl_ne_compras As System.Windows.Forms.Label
    Friend WithEvents lbl_nv_ventas As System.Windows.Forms.Label
    Friend WithEvents lbl_nv_compras As System.Windows.Forms.Label
    Friend WithEvents lbl_ventas_facturas As System.Windows.Forms.Label
    Friend WithEvents lbl_diferencia_totales As System.Windows.Forms.Label
    Friend WithEvents txt_barra_ventas As System.Windows.Forms.TextBox
    Friend WithEvents txt_barra_compras As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txt_barra_direfencia As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
End Class
