Partial Class FrmVentaTouch
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVentaTouch))
        Me.Panel_herramientas = New System.Windows.Forms.Panel
        Me.botones = New System.Windows.Forms.Button
        Me.Panel_calculadora = New System.Windows.Forms.Panel
        Me.lbl_menos = New System.Windows.Forms.Label
        Me.lbl_mas = New System.Windows.Forms.Label
        Me.lbl_calculadora_etiqueta = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl_calculadora_precio = New System.Windows.Forms.Label
        Me.lbl_calculadora_stock = New System.Windows.Forms.Label
        Me.lbl_calculadora_descripcion = New System.Windows.Forms.Label
        Me.lbl_calculadora_codigo = New System.Windows.Forms.Label
        Me.txt_calc_cantidad = New System.Windows.Forms.TextBox
        Me.btn_calc_punto = New System.Windows.Forms.Button
        Me.btn_calc_0 = New System.Windows.Forms.Button
        Me.btn_calc_aceptar = New System.Windows.Forms.Button
        Me.btn_calc_9 = New System.Windows.Forms.Button
        Me.btn_calc_8 = New System.Windows.Forms.Button
        Me.btn_calc_7 = New System.Windows.Forms.Button
        Me.btn_calc_borrar = New System.Windows.Forms.Button
        Me.btn_calc_6 = New System.Windows.Forms.Button
        Me.btn_calc_5 = New System.Windows.Forms.Button
        Me.btn_calc_4 = New System.Windows.Forms.Button
        Me.btn_calc_cancelar = New System.Windows.Forms.Button
        Me.btn_calc_3 = New System.Windows.Forms.Button
        Me.btn_calc_2 = New System.Windows.Forms.Button
        Me.btn_calc_1 = New System.Windows.Forms.Button
        Me.Timer_aparece_pantalla = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_desaparece_pantalla = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_configuracion = New System.Windows.Forms.Panel
        Me.chk_protector = New System.Windows.Forms.CheckBox
        Me.chk_controlar_stock = New System.Windows.Forms.CheckBox
        Me.chk_mostrar_stock = New System.Windows.Forms.CheckBox
        Me.txt_clv_salir = New System.Windows.Forms.TextBox
        Me.txt_clv_configuracion = New System.Windows.Forms.TextBox
        Me.lbl_aviso = New System.Windows.Forms.Label
        Me.chk_borde_catalogo = New System.Windows.Forms.CheckBox
        Me.btn_color_letras_catalogo = New System.Windows.Forms.Button
        Me.btn_color_letras_herramientas = New System.Windows.Forms.Button
        Me.Track_columnas = New System.Windows.Forms.TrackBar
        Me.Track_filas = New System.Windows.Forms.TrackBar
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.chk_proteger_salir = New System.Windows.Forms.CheckBox
        Me.chk_proteger_configuracion = New System.Windows.Forms.CheckBox
        Me.chk_volver_menu_categorias = New System.Windows.Forms.CheckBox
        Me.ColorDialog = New System.Windows.Forms.ColorDialog
        Me.Panel_clave = New System.Windows.Forms.Panel
        Me.lbl_aviso_clave_no_coincide = New System.Windows.Forms.Label
        Me.lbl_tipo_clave = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_clave_ingresada = New System.Windows.Forms.TextBox
        Me.lst_codigos = New System.Windows.Forms.ListBox
        Me.lst_cantidades = New System.Windows.Forms.ListBox
        Me.Timer_aparece_item = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_numero_sei = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.lbl_numero_seleccion = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Timer_inactividad = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_abre_pantalla = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_cierra_pantalla = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_mostrar_producto = New System.Windows.Forms.Timer(Me.components)
        Me.lst_fotos_protector = New System.Windows.Forms.ListBox
        Me.btn_sin_foto = New System.Windows.Forms.Button
        Me.Timer_cambiar_imagen_categorias = New System.Windows.Forms.Timer(Me.components)
        Me.btn_mano_icono = New System.Windows.Forms.Button
        Me.btn_guardar_configuracion = New System.Windows.Forms.Button
        Me.btn_cancelar_configuracion = New System.Windows.Forms.Button
        Me.Pic_color_de_fondo = New System.Windows.Forms.PictureBox
        Me.pic_imagenes_protector = New System.Windows.Forms.PictureBox
        Me.btn_fondo_carrito = New System.Windows.Forms.Button
        Me.btn_aceptar_numero_SEI = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.btn_verificar_clave = New System.Windows.Forms.Button
        Me.btn_cancelar_verificacion_clave = New System.Windows.Forms.Button
        Me.pic_definir_cantidad = New System.Windows.Forms.PictureBox
        Me.btn_bloquea_pantalla_abajo = New System.Windows.Forms.Button
        Me.btn_bloquea_pantalla_arriba = New System.Windows.Forms.Button
        Me.d_on = New System.Windows.Forms.Button
        Me.c_off = New System.Windows.Forms.Button
        Me.b_on = New System.Windows.Forms.Button
        Me.d_off = New System.Windows.Forms.Button
        Me.a_off = New System.Windows.Forms.Button
        Me.c_on = New System.Windows.Forms.Button
        Me.b_off = New System.Windows.Forms.Button
        Me.a_on = New System.Windows.Forms.Button
        Me.btn_exportar_seleccion = New System.Windows.Forms.Button
        Me.btn_vaciar_carrito = New System.Windows.Forms.Button
        Me.btn_salir = New System.Windows.Forms.Button
        Me.btn_configuracion = New System.Windows.Forms.Button
        Me.btn_izquierda = New System.Windows.Forms.Button
        Me.btn_derecha = New System.Windows.Forms.Button
        Me.btn_categorias = New System.Windows.Forms.Button
        Me.btn_carrito = New System.Windows.Forms.Button
        Me.Panel_herramientas.SuspendLayout()
        Me.Panel_calculadora.SuspendLayout()
        Me.Panel_configuracion.SuspendLayout()
        CType(Me.Track_columnas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Track_filas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_clave.SuspendLayout()
        Me.Panel_numero_sei.SuspendLayout()
        CType(Me.Pic_color_de_fondo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_imagenes_protector, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_definir_cantidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_herramientas
        '
        Me.Panel_herramientas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_herramientas.BackColor = System.Drawing.Color.White
        Me.Panel_herramientas.Controls.Add(Me.btn_exportar_seleccion)
        Me.Panel_herramientas.Controls.Add(Me.btn_vaciar_carrito)
        Me.Panel_herramientas.Controls.Add(Me.btn_salir)
        Me.Panel_herramientas.Controls.Add(Me.btn_configuracion)
        Me.Panel_herramientas.Controls.Add(Me.btn_izquierda)
        Me.Panel_herramientas.Controls.Add(Me.btn_derecha)
        Me.Panel_herramientas.Controls.Add(Me.btn_categorias)
        Me.Panel_herramientas.Controls.Add(Me.btn_carrito)
        Me.Panel_herramientas.Location = New System.Drawing.Point(1008, 0)
        Me.Panel_herramientas.Name = "Panel_herramientas"
        Me.Panel_herramientas.Size = New System.Drawing.Size(159, 896)
        Me.Panel_herramientas.TabIndex = 1
        '
        'botones
        '
        Me.botones.BackColor = System.Drawing.Color.White
        Me.botones.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.botones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.botones.ForeColor = System.Drawing.Color.Black
        Me.botones.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.botones.Location = New System.Drawing.Point(-14, -13)
        Me.botones.Name = "botones"
        Me.botones.Size = New System.Drawing.Size(212, 212)
        Me.botones.TabIndex = 16
        Me.botones.Text = "TUBERIA ALTA DENSIDAD PE-100 BANDA NARANJA GAS PN-20 16 mm"
        Me.botones.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.botones.UseVisualStyleBackColor = False
        Me.botones.Visible = False
        '
        'Panel_calculadora
        '
        Me.Panel_calculadora.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_calculadora.Controls.Add(Me.lbl_menos)
        Me.Panel_calculadora.Controls.Add(Me.lbl_mas)
        Me.Panel_calculadora.Controls.Add(Me.lbl_calculadora_etiqueta)
        Me.Panel_calculadora.Controls.Add(Me.Label1)
        Me.Panel_calculadora.Controls.Add(Me.lbl_calculadora_precio)
        Me.Panel_calculadora.Controls.Add(Me.lbl_calculadora_stock)
        Me.Panel_calculadora.Controls.Add(Me.lbl_calculadora_descripcion)
        Me.Panel_calculadora.Controls.Add(Me.lbl_calculadora_codigo)
        Me.Panel_calculadora.Controls.Add(Me.pic_definir_cantidad)
        Me.Panel_calculadora.Controls.Add(Me.txt_calc_cantidad)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_punto)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_0)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_aceptar)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_9)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_8)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_7)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_borrar)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_6)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_5)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_4)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_cancelar)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_3)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_2)
        Me.Panel_calculadora.Controls.Add(Me.btn_calc_1)
        Me.Panel_calculadora.Location = New System.Drawing.Point(75, 335)
        Me.Panel_calculadora.Name = "Panel_calculadora"
        Me.Panel_calculadora.Size = New System.Drawing.Size(800, 390)
        Me.Panel_calculadora.TabIndex = 17
        Me.Panel_calculadora.Visible = False
        '
        'lbl_menos
        '
        Me.lbl_menos.AutoSize = True
        Me.lbl_menos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_menos.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_menos.Location = New System.Drawing.Point(742, 27)
        Me.lbl_menos.Name = "lbl_menos"
        Me.lbl_menos.Size = New System.Drawing.Size(24, 31)
        Me.lbl_menos.TabIndex = 25
        Me.lbl_menos.Text = "-"
        '
        'lbl_mas
        '
        Me.lbl_mas.AutoSize = True
        Me.lbl_mas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_mas.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mas.Location = New System.Drawing.Point(382, 30)
        Me.lbl_mas.Name = "lbl_mas"
        Me.lbl_mas.Size = New System.Drawing.Size(30, 31)
        Me.lbl_mas.TabIndex = 24
        Me.lbl_mas.Text = "+"
        '
        'lbl_calculadora_etiqueta
        '
        Me.lbl_calculadora_etiqueta.AutoSize = True
        Me.lbl_calculadora_etiqueta.BackColor = System.Drawing.Color.Transparent
        Me.lbl_calculadora_etiqueta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_calculadora_etiqueta.ForeColor = System.Drawing.Color.Black
        Me.lbl_calculadora_etiqueta.Location = New System.Drawing.Point(363, 365)
        Me.lbl_calculadora_etiqueta.Name = "lbl_calculadora_etiqueta"
        Me.lbl_calculadora_etiqueta.Size = New System.Drawing.Size(40, 13)
        Me.lbl_calculadora_etiqueta.TabIndex = 23
        Me.lbl_calculadora_etiqueta.Text = "Stock"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(362, 331)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Codigo:"
        '
        'lbl_calculadora_precio
        '
        Me.lbl_calculadora_precio.AutoSize = True
        Me.lbl_calculadora_precio.BackColor = System.Drawing.Color.Transparent
        Me.lbl_calculadora_precio.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_calculadora_precio.ForeColor = System.Drawing.Color.Black
        Me.lbl_calculadora_precio.Location = New System.Drawing.Point(360, 298)
        Me.lbl_calculadora_precio.Name = "lbl_calculadora_precio"
        Me.lbl_calculadora_precio.Size = New System.Drawing.Size(90, 29)
        Me.lbl_calculadora_precio.TabIndex = 21
        Me.lbl_calculadora_precio.Text = "$10.00"
        '
        'lbl_calculadora_stock
        '
        Me.lbl_calculadora_stock.AutoSize = True
        Me.lbl_calculadora_stock.BackColor = System.Drawing.Color.Transparent
        Me.lbl_calculadora_stock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_calculadora_stock.ForeColor = System.Drawing.Color.Black
        Me.lbl_calculadora_stock.Location = New System.Drawing.Point(402, 365)
        Me.lbl_calculadora_stock.Name = "lbl_calculadora_stock"
        Me.lbl_calculadora_stock.Size = New System.Drawing.Size(14, 13)
        Me.lbl_calculadora_stock.TabIndex = 20
        Me.lbl_calculadora_stock.Text = "0"
        '
        'lbl_calculadora_descripcion
        '
        Me.lbl_calculadora_descripcion.AutoSize = True
        Me.lbl_calculadora_descripcion.BackColor = System.Drawing.Color.Transparent
        Me.lbl_calculadora_descripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_calculadora_descripcion.ForeColor = System.Drawing.Color.Black
        Me.lbl_calculadora_descripcion.Location = New System.Drawing.Point(362, 347)
        Me.lbl_calculadora_descripcion.Name = "lbl_calculadora_descripcion"
        Me.lbl_calculadora_descripcion.Size = New System.Drawing.Size(149, 13)
        Me.lbl_calculadora_descripcion.TabIndex = 19
        Me.lbl_calculadora_descripcion.Text = "Descripción del producto"
        '
        'lbl_calculadora_codigo
        '
        Me.lbl_calculadora_codigo.AutoSize = True
        Me.lbl_calculadora_codigo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_calculadora_codigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_calculadora_codigo.ForeColor = System.Drawing.Color.Black
        Me.lbl_calculadora_codigo.Location = New System.Drawing.Point(414, 331)
        Me.lbl_calculadora_codigo.Name = "lbl_calculadora_codigo"
        Me.lbl_calculadora_codigo.Size = New System.Drawing.Size(28, 13)
        Me.lbl_calculadora_codigo.TabIndex = 18
        Me.lbl_calculadora_codigo.Text = "001"
        '
        'txt_calc_cantidad
        '
        Me.txt_calc_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_calc_cantidad.Location = New System.Drawing.Point(11, 14)
        Me.txt_calc_cantidad.Name = "txt_calc_cantidad"
        Me.txt_calc_cantidad.Size = New System.Drawing.Size(343, 62)
        Me.txt_calc_cantidad.TabIndex = 16
        Me.txt_calc_cantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn_calc_punto
        '
        Me.btn_calc_punto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_punto.Location = New System.Drawing.Point(173, 311)
        Me.btn_calc_punto.Name = "btn_calc_punto"
        Me.btn_calc_punto.Size = New System.Drawing.Size(75, 67)
        Me.btn_calc_punto.TabIndex = 13
        Me.btn_calc_punto.Text = "."
        Me.btn_calc_punto.UseVisualStyleBackColor = True
        '
        'btn_calc_0
        '
        Me.btn_calc_0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_0.Location = New System.Drawing.Point(11, 311)
        Me.btn_calc_0.Name = "btn_calc_0"
        Me.btn_calc_0.Size = New System.Drawing.Size(156, 67)
        Me.btn_calc_0.TabIndex = 12
        Me.btn_calc_0.Text = "0"
        Me.btn_calc_0.UseVisualStyleBackColor = True
        '
        'btn_calc_aceptar
        '
        Me.btn_calc_aceptar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_aceptar.Location = New System.Drawing.Point(254, 238)
        Me.btn_calc_aceptar.Name = "btn_calc_aceptar"
        Me.btn_calc_aceptar.Size = New System.Drawing.Size(100, 140)
        Me.btn_calc_aceptar.TabIndex = 11
        Me.btn_calc_aceptar.Text = "Aceptar"
        Me.btn_calc_aceptar.UseVisualStyleBackColor = True
        '
        'btn_calc_9
        '
        Me.btn_calc_9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_9.Location = New System.Drawing.Point(173, 238)
        Me.btn_calc_9.Name = "btn_calc_9"
        Me.btn_calc_9.Size = New System.Drawing.Size(75, 67)
        Me.btn_calc_9.TabIndex = 10
        Me.btn_calc_9.Text = "9"
        Me.btn_calc_9.UseVisualStyleBackColor = True
        '
        'btn_calc_8
        '
        Me.btn_calc_8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_8.Location = New System.Drawing.Point(92, 238)
        Me.btn_calc_8.Name = "btn_calc_8"
        Me.btn_calc_8.Size = New System.Drawing.Size(75, 67)
        Me.btn_calc_8.TabIndex = 9
        Me.btn_calc_8.Text = "8"
        Me.btn_calc_8.UseVisualStyleBackColor = True
        '
        'btn_calc_7
        '
        Me.btn_calc_7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_7.Location = New System.Drawing.Point(11, 238)
        Me.btn_calc_7.Name = "btn_calc_7"
        Me.btn_calc_7.Size = New System.Drawing.Size(75, 67)
        Me.btn_calc_7.TabIndex = 8
        Me.btn_calc_7.Text = "7"
        Me.btn_calc_7.UseVisualStyleBackColor = True
        '
        'btn_calc_borrar
        '
        Me.btn_calc_borrar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_borrar.Location = New System.Drawing.Point(254, 165)
        Me.btn_calc_borrar.Name = "btn_calc_borrar"
        Me.btn_calc_borrar.Size = New System.Drawing.Size(100, 67)
        Me.btn_calc_borrar.TabIndex = 7
        Me.btn_calc_borrar.Text = "Borrar"
        Me.btn_calc_borrar.UseVisualStyleBackColor = True
        '
        'btn_calc_6
        '
        Me.btn_calc_6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_6.Location = New System.Drawing.Point(173, 165)
        Me.btn_calc_6.Name = "btn_calc_6"
        Me.btn_calc_6.Size = New System.Drawing.Size(75, 67)
        Me.btn_calc_6.TabIndex = 6
        Me.btn_calc_6.Text = "6"
        Me.btn_calc_6.UseVisualStyleBackColor = True
        '
        'btn_calc_5
        '
        Me.btn_calc_5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_5.Location = New System.Drawing.Point(92, 165)
        Me.btn_calc_5.Name = "btn_calc_5"
        Me.btn_calc_5.Size = New System.Drawing.Size(75, 67)
        Me.btn_calc_5.TabIndex = 5
        Me.btn_calc_5.Text = "5"
        Me.btn_calc_5.UseVisualStyleBackColor = True
        '
        'btn_calc_4
        '
        Me.btn_calc_4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_4.Location = New System.Drawing.Point(11, 165)
        Me.btn_calc_4.Name = "btn_calc_4"
        Me.btn_calc_4.Size = New System.Drawing.Size(75, 67)
        Me.btn_calc_4.TabIndex = 4
        Me.btn_calc_4.Text = "4"
        Me.btn_calc_4.UseVisualStyleBackColor = True
        '
        'btn_calc_cancelar
        '
        Me.btn_calc_cancelar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_cancelar.Location = New System.Drawing.Point(254, 92)
        Me.btn_calc_cancelar.Name = "btn_calc_cancelar"
        Me.btn_calc_cancelar.Size = New System.Drawing.Size(100, 67)
        Me.btn_calc_cancelar.TabIndex = 3
        Me.btn_calc_cancelar.Text = "Cancelar"
        Me.btn_calc_cancelar.UseVisualStyleBackColor = True
        '
        'btn_calc_3
        '
        Me.btn_calc_3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_3.Location = New System.Drawing.Point(173, 92)
        Me.btn_calc_3.Name = "btn_calc_3"
        Me.btn_calc_3.Size = New System.Drawing.Size(75, 67)
        Me.btn_calc_3.TabIndex = 2
        Me.btn_calc_3.Text = "3"
        Me.btn_calc_3.UseVisualStyleBackColor = True
        '
        'btn_calc_2
        '
        Me.btn_calc_2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_2.Location = New System.Drawing.Point(92, 92)
        Me.btn_calc_2.Name = "btn_calc_2"
        Me.btn_calc_2.Size = New System.Drawing.Size(75, 67)
        Me.btn_calc_2.TabIndex = 1
        Me.btn_calc_2.Text = "2"
        Me.btn_calc_2.UseVisualStyleBackColor = True
        '
        'btn_calc_1
        '
        Me.btn_calc_1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calc_1.Location = New System.Drawing.Point(11, 92)
        Me.btn_calc_1.Name = "btn_calc_1"
        Me.btn_calc_1.Size = New System.Drawing.Size(75, 67)
        Me.btn_calc_1.TabIndex = 0
        Me.btn_calc_1.Text = "1"
        Me.btn_calc_1.UseVisualStyleBackColor = True
        '
        'Timer_aparece_pantalla
        '
        Me.Timer_aparece_pantalla.Interval = 50
        '
        'Timer_desaparece_pantalla
        '
        Me.Timer_desaparece_pantalla.Interval = 50
        '
        'Panel_configuracion
        '
        Me.Panel_configuracion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_configuracion.Controls.Add(Me.chk_protector)
        Me.Panel_configuracion.Controls.Add(Me.chk_controlar_stock)
        Me.Panel_configuracion.Controls.Add(Me.chk_mostrar_stock)
        Me.Panel_configuracion.Controls.Add(Me.txt_clv_salir)
        Me.Panel_configuracion.Controls.Add(Me.txt_clv_configuracion)
        Me.Panel_configuracion.Controls.Add(Me.lbl_aviso)
        Me.Panel_configuracion.Controls.Add(Me.chk_borde_catalogo)
        Me.Panel_configuracion.Controls.Add(Me.btn_color_letras_catalogo)
        Me.Panel_configuracion.Controls.Add(Me.btn_color_letras_herramientas)
        Me.Panel_configuracion.Controls.Add(Me.Track_columnas)
        Me.Panel_configuracion.Controls.Add(Me.Track_filas)
        Me.Panel_configuracion.Controls.Add(Me.Label3)
        Me.Panel_configuracion.Controls.Add(Me.Label2)
        Me.Panel_configuracion.Controls.Add(Me.btn_guardar_configuracion)
        Me.Panel_configuracion.Controls.Add(Me.btn_cancelar_configuracion)
        Me.Panel_configuracion.Controls.Add(Me.Pic_color_de_fondo)
        Me.Panel_configuracion.Controls.Add(Me.Button1)
        Me.Panel_configuracion.Controls.Add(Me.chk_proteger_salir)
        Me.Panel_configuracion.Controls.Add(Me.chk_proteger_configuracion)
        Me.Panel_configuracion.Controls.Add(Me.chk_volver_menu_categorias)
        Me.Panel_configuracion.Location = New System.Drawing.Point(12, 183)
        Me.Panel_configuracion.Name = "Panel_configuracion"
        Me.Panel_configuracion.Size = New System.Drawing.Size(800, 580)
        Me.Panel_configuracion.TabIndex = 20
        Me.Panel_configuracion.Visible = False
        '
        'chk_protector
        '
        Me.chk_protector.AutoSize = True
        Me.chk_protector.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_protector.Location = New System.Drawing.Point(279, 491)
        Me.chk_protector.Name = "chk_protector"
        Me.chk_protector.Size = New System.Drawing.Size(127, 29)
        Me.chk_protector.TabIndex = 19
        Me.chk_protector.Text = "Protector"
        Me.chk_protector.UseVisualStyleBackColor = True
        '
        'chk_controlar_stock
        '
        Me.chk_controlar_stock.AutoSize = True
        Me.chk_controlar_stock.Checked = True
        Me.chk_controlar_stock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_controlar_stock.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_controlar_stock.Location = New System.Drawing.Point(532, 396)
        Me.chk_controlar_stock.Name = "chk_controlar_stock"
        Me.chk_controlar_stock.Size = New System.Drawing.Size(191, 29)
        Me.chk_controlar_stock.TabIndex = 18
        Me.chk_controlar_stock.Text = "Controlar stock"
        Me.chk_controlar_stock.UseVisualStyleBackColor = True
        '
        'chk_mostrar_stock
        '
        Me.chk_mostrar_stock.AutoSize = True
        Me.chk_mostrar_stock.Checked = True
        Me.chk_mostrar_stock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_mostrar_stock.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_mostrar_stock.Location = New System.Drawing.Point(532, 362)
        Me.chk_mostrar_stock.Name = "chk_mostrar_stock"
        Me.chk_mostrar_stock.Size = New System.Drawing.Size(174, 29)
        Me.chk_mostrar_stock.TabIndex = 17
        Me.chk_mostrar_stock.Text = "Mostrar stock"
        Me.chk_mostrar_stock.UseVisualStyleBackColor = True
        '
        'txt_clv_salir
        '
        Me.txt_clv_salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_clv_salir.Location = New System.Drawing.Point(582, 123)
        Me.txt_clv_salir.Name = "txt_clv_salir"
        Me.txt_clv_salir.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_clv_salir.Size = New System.Drawing.Size(143, 31)
        Me.txt_clv_salir.TabIndex = 16
        Me.txt_clv_salir.Visible = False
        '
        'txt_clv_configuracion
        '
        Me.txt_clv_configuracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_clv_configuracion.Location = New System.Drawing.Point(581, 79)
        Me.txt_clv_configuracion.Name = "txt_clv_configuracion"
        Me.txt_clv_configuracion.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_clv_configuracion.Size = New System.Drawing.Size(143, 31)
        Me.txt_clv_configuracion.TabIndex = 15
        Me.txt_clv_configuracion.Visible = False
        '
        'lbl_aviso
        '
        Me.lbl_aviso.AutoSize = True
        Me.lbl_aviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_aviso.ForeColor = System.Drawing.Color.Red
        Me.lbl_aviso.Location = New System.Drawing.Point(29, 537)
        Me.lbl_aviso.Name = "lbl_aviso"
        Me.lbl_aviso.Size = New System.Drawing.Size(414, 20)
        Me.lbl_aviso.TabIndex = 14
        Me.lbl_aviso.Text = "Algunas configuraciones se aplicaran al iniciar SEI"
        Me.lbl_aviso.Visible = False
        '
        'chk_borde_catalogo
        '
        Me.chk_borde_catalogo.AutoSize = True
        Me.chk_borde_catalogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_borde_catalogo.Location = New System.Drawing.Point(33, 491)
        Me.chk_borde_catalogo.Name = "chk_borde_catalogo"
        Me.chk_borde_catalogo.Size = New System.Drawing.Size(223, 29)
        Me.chk_borde_catalogo.TabIndex = 13
        Me.chk_borde_catalogo.Text = "Borde en catálogo"
        Me.chk_borde_catalogo.UseVisualStyleBackColor = True
        '
        'btn_color_letras_catalogo
        '
        Me.btn_color_letras_catalogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_color_letras_catalogo.Location = New System.Drawing.Point(33, 418)
        Me.btn_color_letras_catalogo.Name = "btn_color_letras_catalogo"
        Me.btn_color_letras_catalogo.Size = New System.Drawing.Size(379, 43)
        Me.btn_color_letras_catalogo.TabIndex = 12
        Me.btn_color_letras_catalogo.Text = "Color de letras en catalogo"
        Me.btn_color_letras_catalogo.UseVisualStyleBackColor = True
        '
        'btn_color_letras_herramientas
        '
        Me.btn_color_letras_herramientas.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_color_letras_herramientas.Location = New System.Drawing.Point(33, 362)
        Me.btn_color_letras_herramientas.Name = "btn_color_letras_herramientas"
        Me.btn_color_letras_herramientas.Size = New System.Drawing.Size(379, 43)
        Me.btn_color_letras_herramientas.TabIndex = 11
        Me.btn_color_letras_herramientas.Text = "Color de letras en herramientas"
        Me.btn_color_letras_herramientas.UseVisualStyleBackColor = True
        '
        'Track_columnas
        '
        Me.Track_columnas.LargeChange = 1
        Me.Track_columnas.Location = New System.Drawing.Point(300, 299)
        Me.Track_columnas.Minimum = 1
        Me.Track_columnas.Name = "Track_columnas"
        Me.Track_columnas.Size = New System.Drawing.Size(455, 45)
        Me.Track_columnas.TabIndex = 10
        Me.Track_columnas.Value = 4
        '
        'Track_filas
        '
        Me.Track_filas.LargeChange = 1
        Me.Track_filas.Location = New System.Drawing.Point(300, 251)
        Me.Track_filas.Minimum = 1
        Me.Track_filas.Name = "Track_filas"
        Me.Track_filas.Size = New System.Drawing.Size(455, 45)
        Me.Track_filas.TabIndex = 9
        Me.Track_filas.Value = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(27, 299)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(233, 25)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Numero de columnas"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 251)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(177, 25)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Numero de filas"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(173, 179)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(582, 47)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Establecer color de fondo"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chk_proteger_salir
        '
        Me.chk_proteger_salir.AutoSize = True
        Me.chk_proteger_salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_proteger_salir.Location = New System.Drawing.Point(32, 127)
        Me.chk_proteger_salir.Name = "chk_proteger_salir"
        Me.chk_proteger_salir.Size = New System.Drawing.Size(453, 29)
        Me.chk_proteger_salir.TabIndex = 2
        Me.chk_proteger_salir.Text = "Protejer con clave la opción salir de SEI"
        Me.chk_proteger_salir.UseVisualStyleBackColor = True
        '
        'chk_proteger_configuracion
        '
        Me.chk_proteger_configuracion.AutoSize = True
        Me.chk_proteger_configuracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_proteger_configuracion.Location = New System.Drawing.Point(32, 79)
        Me.chk_proteger_configuracion.Name = "chk_proteger_configuracion"
        Me.chk_proteger_configuracion.Size = New System.Drawing.Size(521, 29)
        Me.chk_proteger_configuracion.TabIndex = 1
        Me.chk_proteger_configuracion.Text = "Protejer con clave la ventana de configuración"
        Me.chk_proteger_configuracion.UseVisualStyleBackColor = True
        '
        'chk_volver_menu_categorias
        '
        Me.chk_volver_menu_categorias.AutoSize = True
        Me.chk_volver_menu_categorias.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_volver_menu_categorias.Location = New System.Drawing.Point(32, 31)
        Me.chk_volver_menu_categorias.Name = "chk_volver_menu_categorias"
        Me.chk_volver_menu_categorias.Size = New System.Drawing.Size(601, 29)
        Me.chk_volver_menu_categorias.TabIndex = 0
        Me.chk_volver_menu_categorias.Text = "Volver al menu categorias luego de cerrar calculadora"
        Me.chk_volver_menu_categorias.UseVisualStyleBackColor = True
        '
        'Panel_clave
        '
        Me.Panel_clave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_clave.Controls.Add(Me.lbl_aviso_clave_no_coincide)
        Me.Panel_clave.Controls.Add(Me.lbl_tipo_clave)
        Me.Panel_clave.Controls.Add(Me.Label4)
        Me.Panel_clave.Controls.Add(Me.txt_clave_ingresada)
        Me.Panel_clave.Controls.Add(Me.btn_verificar_clave)
        Me.Panel_clave.Controls.Add(Me.btn_cancelar_verificacion_clave)
        Me.Panel_clave.Location = New System.Drawing.Point(227, 68)
        Me.Panel_clave.Name = "Panel_clave"
        Me.Panel_clave.Size = New System.Drawing.Size(510, 232)
        Me.Panel_clave.TabIndex = 21
        Me.Panel_clave.Visible = False
        '
        'lbl_aviso_clave_no_coincide
        '
        Me.lbl_aviso_clave_no_coincide.AutoSize = True
        Me.lbl_aviso_clave_no_coincide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_aviso_clave_no_coincide.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_aviso_clave_no_coincide.Location = New System.Drawing.Point(25, 203)
        Me.lbl_aviso_clave_no_coincide.Name = "lbl_aviso_clave_no_coincide"
        Me.lbl_aviso_clave_no_coincide.Size = New System.Drawing.Size(109, 13)
        Me.lbl_aviso_clave_no_coincide.TabIndex = 12
        Me.lbl_aviso_clave_no_coincide.Text = "Clave no coincide"
        Me.lbl_aviso_clave_no_coincide.Visible = False
        '
        'lbl_tipo_clave
        '
        Me.lbl_tipo_clave.AutoSize = True
        Me.lbl_tipo_clave.Location = New System.Drawing.Point(211, 75)
        Me.lbl_tipo_clave.Name = "lbl_tipo_clave"
        Me.lbl_tipo_clave.Size = New System.Drawing.Size(114, 13)
        Me.lbl_tipo_clave.TabIndex = 11
        Me.lbl_tipo_clave.Text = "Clave para salir de SEI"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(179, 25)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Ingrese la clave"
        '
        'txt_clave_ingresada
        '
        Me.txt_clave_ingresada.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_clave_ingresada.Location = New System.Drawing.Point(214, 42)
        Me.txt_clave_ingresada.Name = "txt_clave_ingresada"
        Me.txt_clave_ingresada.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_clave_ingresada.Size = New System.Drawing.Size(269, 31)
        Me.txt_clave_ingresada.TabIndex = 9
        '
        'lst_codigos
        '
        Me.lst_codigos.FormattingEnabled = True
        Me.lst_codigos.Location = New System.Drawing.Point(35, 625)
        Me.lst_codigos.Name = "lst_codigos"
        Me.lst_codigos.Size = New System.Drawing.Size(126, 303)
        Me.lst_codigos.TabIndex = 22
        Me.lst_codigos.Visible = False
        '
        'lst_cantidades
        '
        Me.lst_cantidades.FormattingEnabled = True
        Me.lst_cantidades.Location = New System.Drawing.Point(171, 626)
        Me.lst_cantidades.Name = "lst_cantidades"
        Me.lst_cantidades.Size = New System.Drawing.Size(131, 303)
        Me.lst_cantidades.TabIndex = 23
        Me.lst_cantidades.Visible = False
        '
        'Timer_aparece_item
        '
        Me.Timer_aparece_item.Interval = 25
        '
        'Panel_numero_sei
        '
        Me.Panel_numero_sei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_numero_sei.Controls.Add(Me.btn_aceptar_numero_SEI)
        Me.Panel_numero_sei.Controls.Add(Me.Label6)
        Me.Panel_numero_sei.Controls.Add(Me.Button2)
        Me.Panel_numero_sei.Controls.Add(Me.lbl_numero_seleccion)
        Me.Panel_numero_sei.Controls.Add(Me.Label5)
        Me.Panel_numero_sei.Location = New System.Drawing.Point(358, 634)
        Me.Panel_numero_sei.Name = "Panel_numero_sei"
        Me.Panel_numero_sei.Size = New System.Drawing.Size(587, 262)
        Me.Panel_numero_sei.TabIndex = 25
        Me.Panel_numero_sei.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(32, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(473, 25)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "(SEI) Sistema de exploracion de inventarios"
        '
        'lbl_numero_seleccion
        '
        Me.lbl_numero_seleccion.AutoSize = True
        Me.lbl_numero_seleccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_numero_seleccion.Location = New System.Drawing.Point(117, 86)
        Me.lbl_numero_seleccion.Name = "lbl_numero_seleccion"
        Me.lbl_numero_seleccion.Size = New System.Drawing.Size(290, 108)
        Me.lbl_numero_seleccion.TabIndex = 10
        Me.lbl_numero_seleccion.Text = "SEI-0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(42, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(329, 25)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "El numero de su selección es:"
        '
        'Timer_inactividad
        '
        Me.Timer_inactividad.Interval = 1000
        '
        'Timer_abre_pantalla
        '
        Me.Timer_abre_pantalla.Interval = 20
        '
        'Timer_cierra_pantalla
        '
        Me.Timer_cierra_pantalla.Interval = 20
        '
        'Timer_mostrar_producto
        '
        Me.Timer_mostrar_producto.Interval = 1000
        '
        'lst_fotos_protector
        '
        Me.lst_fotos_protector.FormattingEnabled = True
        Me.lst_fotos_protector.Location = New System.Drawing.Point(881, 228)
        Me.lst_fotos_protector.Name = "lst_fotos_protector"
        Me.lst_fotos_protector.Size = New System.Drawing.Size(171, 381)
        Me.lst_fotos_protector.TabIndex = 28
        Me.lst_fotos_protector.Visible = False
        '
        'btn_sin_foto
        '
        Me.btn_sin_foto.BackgroundImage = My.Resources.Resources.sin_fotografia_1
        Me.btn_sin_foto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_sin_foto.Location = New System.Drawing.Point(849, 459)
        Me.btn_sin_foto.Name = "btn_sin_foto"
        Me.btn_sin_foto.Size = New System.Drawing.Size(143, 109)
        Me.btn_sin_foto.TabIndex = 24
        Me.btn_sin_foto.UseVisualStyleBackColor = True
        Me.btn_sin_foto.Visible = False
        '
        'Timer_cambiar_imagen_categorias
        '
        Me.Timer_cambiar_imagen_categorias.Enabled = True
        '
        'btn_mano_icono
        '
        Me.btn_mano_icono.BackgroundImage = My.Resources.Resources.mano_icono_peq_mini
        Me.btn_mano_icono.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_mano_icono.Location = New System.Drawing.Point(874, 701)
        Me.btn_mano_icono.Name = "btn_mano_icono"
        Me.btn_mano_icono.Size = New System.Drawing.Size(110, 88)
        Me.btn_mano_icono.TabIndex = 30
        Me.btn_mano_icono.Text = "Button3"
        Me.btn_mano_icono.UseVisualStyleBackColor = True
        Me.btn_mano_icono.Visible = False
        '
        'btn_guardar_configuracion
        '
        Me.btn_guardar_configuracion.BackColor = System.Drawing.Color.White
        Me.btn_guardar_configuracion.BackgroundImage = CType(resources.GetObject("btn_guardar_configuracion.BackgroundImage"), System.Drawing.Image)
        Me.btn_guardar_configuracion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_guardar_configuracion.FlatAppearance.BorderSize = 0
        Me.btn_guardar_configuracion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_guardar_configuracion.Location = New System.Drawing.Point(672, 470)
        Me.btn_guardar_configuracion.Name = "btn_guardar_configuracion"
        Me.btn_guardar_configuracion.Size = New System.Drawing.Size(83, 74)
        Me.btn_guardar_configuracion.TabIndex = 6
        Me.btn_guardar_configuracion.UseVisualStyleBackColor = False
        '
        'btn_cancelar_configuracion
        '
        Me.btn_cancelar_configuracion.BackColor = System.Drawing.Color.White
        Me.btn_cancelar_configuracion.BackgroundImage = CType(resources.GetObject("btn_cancelar_configuracion.BackgroundImage"), System.Drawing.Image)
        Me.btn_cancelar_configuracion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_cancelar_configuracion.FlatAppearance.BorderSize = 0
        Me.btn_cancelar_configuracion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_cancelar_configuracion.Location = New System.Drawing.Point(582, 470)
        Me.btn_cancelar_configuracion.Name = "btn_cancelar_configuracion"
        Me.btn_cancelar_configuracion.Size = New System.Drawing.Size(83, 74)
        Me.btn_cancelar_configuracion.TabIndex = 5
        Me.btn_cancelar_configuracion.UseVisualStyleBackColor = False
        '
        'Pic_color_de_fondo
        '
        Me.Pic_color_de_fondo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_color_de_fondo.Location = New System.Drawing.Point(32, 179)
        Me.Pic_color_de_fondo.Name = "Pic_color_de_fondo"
        Me.Pic_color_de_fondo.Size = New System.Drawing.Size(135, 47)
        Me.Pic_color_de_fondo.TabIndex = 4
        Me.Pic_color_de_fondo.TabStop = False
        '
        'pic_imagenes_protector
        '
        Me.pic_imagenes_protector.BackgroundImage = My.Resources.Resources.Publicidad_MM1
        Me.pic_imagenes_protector.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pic_imagenes_protector.Image = CType(resources.GetObject("pic_imagenes_protector.Image"), System.Drawing.Image)
        Me.pic_imagenes_protector.Location = New System.Drawing.Point(231, 0)
        Me.pic_imagenes_protector.Name = "pic_imagenes_protector"
        Me.pic_imagenes_protector.Size = New System.Drawing.Size(96, 81)
        Me.pic_imagenes_protector.TabIndex = 29
        Me.pic_imagenes_protector.TabStop = False
        Me.pic_imagenes_protector.Visible = False
        '
        'btn_fondo_carrito
        '
        Me.btn_fondo_carrito.BackgroundImage = CType(resources.GetObject("btn_fondo_carrito.BackgroundImage"), System.Drawing.Image)
        Me.btn_fondo_carrito.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_fondo_carrito.Location = New System.Drawing.Point(881, 594)
        Me.btn_fondo_carrito.Name = "btn_fondo_carrito"
        Me.btn_fondo_carrito.Size = New System.Drawing.Size(127, 101)
        Me.btn_fondo_carrito.TabIndex = 26
        Me.btn_fondo_carrito.Text = "Fondo"
        Me.btn_fondo_carrito.UseVisualStyleBackColor = True
        Me.btn_fondo_carrito.Visible = False
        '
        'btn_aceptar_numero_SEI
        '
        Me.btn_aceptar_numero_SEI.BackColor = System.Drawing.Color.White
        Me.btn_aceptar_numero_SEI.BackgroundImage = CType(resources.GetObject("btn_aceptar_numero_SEI.BackgroundImage"), System.Drawing.Image)
        Me.btn_aceptar_numero_SEI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_aceptar_numero_SEI.FlatAppearance.BorderSize = 0
        Me.btn_aceptar_numero_SEI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_aceptar_numero_SEI.Location = New System.Drawing.Point(491, 177)
        Me.btn_aceptar_numero_SEI.Name = "btn_aceptar_numero_SEI"
        Me.btn_aceptar_numero_SEI.Size = New System.Drawing.Size(83, 74)
        Me.btn_aceptar_numero_SEI.TabIndex = 13
        Me.btn_aceptar_numero_SEI.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Gray
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(22, 83)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(108, 108)
        Me.Button2.TabIndex = 11
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'btn_verificar_clave
        '
        Me.btn_verificar_clave.BackColor = System.Drawing.Color.White
        Me.btn_verificar_clave.BackgroundImage = CType(resources.GetObject("btn_verificar_clave.BackgroundImage"), System.Drawing.Image)
        Me.btn_verificar_clave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_verificar_clave.FlatAppearance.BorderSize = 0
        Me.btn_verificar_clave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_verificar_clave.Location = New System.Drawing.Point(408, 133)
        Me.btn_verificar_clave.Name = "btn_verificar_clave"
        Me.btn_verificar_clave.Size = New System.Drawing.Size(83, 74)
        Me.btn_verificar_clave.TabIndex = 8
        Me.btn_verificar_clave.UseVisualStyleBackColor = False
        '
        'btn_cancelar_verificacion_clave
        '
        Me.btn_cancelar_verificacion_clave.BackColor = System.Drawing.Color.White
        Me.btn_cancelar_verificacion_clave.BackgroundImage = CType(resources.GetObject("btn_cancelar_verificacion_clave.BackgroundImage"), System.Drawing.Image)
        Me.btn_cancelar_verificacion_clave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_cancelar_verificacion_clave.FlatAppearance.BorderSize = 0
        Me.btn_cancelar_verificacion_clave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_cancelar_verificacion_clave.Location = New System.Drawing.Point(310, 133)
        Me.btn_cancelar_verificacion_clave.Name = "btn_cancelar_verificacion_clave"
        Me.btn_cancelar_verificacion_clave.Size = New System.Drawing.Size(83, 74)
        Me.btn_cancelar_verificacion_clave.TabIndex = 7
        Me.btn_cancelar_verificacion_clave.UseVisualStyleBackColor = False
        '
        'pic_definir_cantidad
        '
        Me.pic_definir_cantidad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic_definir_cantidad.Location = New System.Drawing.Point(365, 14)
        Me.pic_definir_cantidad.Name = "pic_definir_cantidad"
        Me.pic_definir_cantidad.Size = New System.Drawing.Size(415, 270)
        Me.pic_definir_cantidad.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_definir_cantidad.TabIndex = 17
        Me.pic_definir_cantidad.TabStop = False
        '
        'btn_bloquea_pantalla_abajo
        '
        Me.btn_bloquea_pantalla_abajo.BackColor = System.Drawing.Color.LightGray
        Me.btn_bloquea_pantalla_abajo.FlatAppearance.BorderSize = 0
        Me.btn_bloquea_pantalla_abajo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_bloquea_pantalla_abajo.ForeColor = System.Drawing.Color.Gray
        Me.btn_bloquea_pantalla_abajo.Image = CType(resources.GetObject("btn_bloquea_pantalla_abajo.Image"), System.Drawing.Image)
        Me.btn_bloquea_pantalla_abajo.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_bloquea_pantalla_abajo.Location = New System.Drawing.Point(358, 4)
        Me.btn_bloquea_pantalla_abajo.Name = "btn_bloquea_pantalla_abajo"
        Me.btn_bloquea_pantalla_abajo.Size = New System.Drawing.Size(157, 81)
        Me.btn_bloquea_pantalla_abajo.TabIndex = 19
        Me.btn_bloquea_pantalla_abajo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_bloquea_pantalla_abajo.UseVisualStyleBackColor = False
        '
        'btn_bloquea_pantalla_arriba
        '
        Me.btn_bloquea_pantalla_arriba.BackColor = System.Drawing.Color.LightGray
        Me.btn_bloquea_pantalla_arriba.FlatAppearance.BorderSize = 0
        Me.btn_bloquea_pantalla_arriba.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_bloquea_pantalla_arriba.ForeColor = System.Drawing.Color.Gray
        Me.btn_bloquea_pantalla_arriba.Image = CType(resources.GetObject("btn_bloquea_pantalla_arriba.Image"), System.Drawing.Image)
        Me.btn_bloquea_pantalla_arriba.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn_bloquea_pantalla_arriba.Location = New System.Drawing.Point(521, 0)
        Me.btn_bloquea_pantalla_arriba.Name = "btn_bloquea_pantalla_arriba"
        Me.btn_bloquea_pantalla_arriba.Size = New System.Drawing.Size(157, 86)
        Me.btn_bloquea_pantalla_arriba.TabIndex = 18
        Me.btn_bloquea_pantalla_arriba.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_bloquea_pantalla_arriba.UseVisualStyleBackColor = False
        '
        'd_on
        '
        Me.d_on.FlatAppearance.BorderSize = 0
        Me.d_on.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.d_on.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.d_on.ForeColor = System.Drawing.Color.Gray
        Me.d_on.Image = CType(resources.GetObject("d_on.Image"), System.Drawing.Image)
        Me.d_on.Location = New System.Drawing.Point(872, 322)
        Me.d_on.Name = "d_on"
        Me.d_on.Size = New System.Drawing.Size(102, 102)
        Me.d_on.TabIndex = 13
        Me.d_on.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.d_on.UseVisualStyleBackColor = True
        Me.d_on.Visible = False
        '
        'c_off
        '
        Me.c_off.FlatAppearance.BorderSize = 0
        Me.c_off.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.c_off.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_off.ForeColor = System.Drawing.Color.Gray
        Me.c_off.Image = CType(resources.GetObject("c_off.Image"), System.Drawing.Image)
        Me.c_off.Location = New System.Drawing.Point(872, 216)
        Me.c_off.Name = "c_off"
        Me.c_off.Size = New System.Drawing.Size(102, 102)
        Me.c_off.TabIndex = 12
        Me.c_off.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.c_off.UseVisualStyleBackColor = True
        Me.c_off.Visible = False
        '
        'b_on
        '
        Me.b_on.FlatAppearance.BorderSize = 0
        Me.b_on.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_on.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_on.ForeColor = System.Drawing.Color.Gray
        Me.b_on.Image = CType(resources.GetObject("b_on.Image"), System.Drawing.Image)
        Me.b_on.Location = New System.Drawing.Point(872, 108)
        Me.b_on.Name = "b_on"
        Me.b_on.Size = New System.Drawing.Size(102, 102)
        Me.b_on.TabIndex = 11
        Me.b_on.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.b_on.UseVisualStyleBackColor = True
        Me.b_on.Visible = False
        '
        'd_off
        '
        Me.d_off.FlatAppearance.BorderSize = 0
        Me.d_off.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.d_off.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.d_off.ForeColor = System.Drawing.Color.Gray
        Me.d_off.Image = CType(resources.GetObject("d_off.Image"), System.Drawing.Image)
        Me.d_off.Location = New System.Drawing.Point(764, 322)
        Me.d_off.Name = "d_off"
        Me.d_off.Size = New System.Drawing.Size(102, 102)
        Me.d_off.TabIndex = 9
        Me.d_off.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.d_off.UseVisualStyleBackColor = True
        Me.d_off.Visible = False
        '
        'a_off
        '
        Me.a_off.FlatAppearance.BorderSize = 0
        Me.a_off.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a_off.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_off.ForeColor = System.Drawing.Color.Gray
        Me.a_off.Image = CType(resources.GetObject("a_off.Image"), System.Drawing.Image)
        Me.a_off.Location = New System.Drawing.Point(872, 0)
        Me.a_off.Name = "a_off"
        Me.a_off.Size = New System.Drawing.Size(102, 102)
        Me.a_off.TabIndex = 10
        Me.a_off.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.a_off.UseVisualStyleBackColor = True
        Me.a_off.Visible = False
        '
        'c_on
        '
        Me.c_on.FlatAppearance.BorderSize = 0
        Me.c_on.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.c_on.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_on.ForeColor = System.Drawing.Color.Gray
        Me.c_on.Image = CType(resources.GetObject("c_on.Image"), System.Drawing.Image)
        Me.c_on.Location = New System.Drawing.Point(764, 216)
        Me.c_on.Name = "c_on"
        Me.c_on.Size = New System.Drawing.Size(102, 102)
        Me.c_on.TabIndex = 8
        Me.c_on.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.c_on.UseVisualStyleBackColor = True
        Me.c_on.Visible = False
        '
        'b_off
        '
        Me.b_off.FlatAppearance.BorderSize = 0
        Me.b_off.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_off.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_off.ForeColor = System.Drawing.Color.Gray
        Me.b_off.Image = CType(resources.GetObject("b_off.Image"), System.Drawing.Image)
        Me.b_off.Location = New System.Drawing.Point(764, 108)
        Me.b_off.Name = "b_off"
        Me.b_off.Size = New System.Drawing.Size(102, 102)
        Me.b_off.TabIndex = 7
        Me.b_off.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.b_off.UseVisualStyleBackColor = True
        Me.b_off.Visible = False
        '
        'a_on
        '
        Me.a_on.FlatAppearance.BorderSize = 0
        Me.a_on.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a_on.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_on.ForeColor = System.Drawing.Color.Gray
        Me.a_on.Image = CType(resources.GetObject("a_on.Image"), System.Drawing.Image)
        Me.a_on.Location = New System.Drawing.Point(764, 0)
        Me.a_on.Name = "a_on"
        Me.a_on.Size = New System.Drawing.Size(102, 102)
        Me.a_on.TabIndex = 6
        Me.a_on.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.a_on.UseVisualStyleBackColor = True
        Me.a_on.Visible = False
        '
        'btn_exportar_seleccion
        '
        Me.btn_exportar_seleccion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_exportar_seleccion.FlatAppearance.BorderSize = 0
        Me.btn_exportar_seleccion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_exportar_seleccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_exportar_seleccion.ForeColor = System.Drawing.Color.Gray
        Me.btn_exportar_seleccion.Image = CType(resources.GetObject("btn_exportar_seleccion.Image"), System.Drawing.Image)
        Me.btn_exportar_seleccion.Location = New System.Drawing.Point(10, 745)
        Me.btn_exportar_seleccion.Name = "btn_exportar_seleccion"
        Me.btn_exportar_seleccion.Size = New System.Drawing.Size(140, 140)
        Me.btn_exportar_seleccion.TabIndex = 9
        Me.btn_exportar_seleccion.Text = "Exportar selección"
        Me.btn_exportar_seleccion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_exportar_seleccion.UseVisualStyleBackColor = True
        Me.btn_exportar_seleccion.Visible = False
        '
        'btn_vaciar_carrito
        '
        Me.btn_vaciar_carrito.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_vaciar_carrito.FlatAppearance.BorderSize = 0
        Me.btn_vaciar_carrito.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_vaciar_carrito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_vaciar_carrito.ForeColor = System.Drawing.Color.Gray
        Me.btn_vaciar_carrito.Image = CType(resources.GetObject("btn_vaciar_carrito.Image"), System.Drawing.Image)
        Me.btn_vaciar_carrito.Location = New System.Drawing.Point(10, 591)
        Me.btn_vaciar_carrito.Name = "btn_vaciar_carrito"
        Me.btn_vaciar_carrito.Size = New System.Drawing.Size(140, 140)
        Me.btn_vaciar_carrito.TabIndex = 8
        Me.btn_vaciar_carrito.Text = "Vaciar carrito"
        Me.btn_vaciar_carrito.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_vaciar_carrito.UseVisualStyleBackColor = True
        Me.btn_vaciar_carrito.Visible = False
        '
        'btn_salir
        '
        Me.btn_salir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_salir.FlatAppearance.BorderSize = 0
        Me.btn_salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_salir.ForeColor = System.Drawing.Color.Gray
        Me.btn_salir.Image = CType(resources.GetObject("btn_salir.Image"), System.Drawing.Image)
        Me.btn_salir.Location = New System.Drawing.Point(10, 737)
        Me.btn_salir.Name = "btn_salir"
        Me.btn_salir.Size = New System.Drawing.Size(140, 140)
        Me.btn_salir.TabIndex = 7
        Me.btn_salir.Text = "Salir de SEI..."
        Me.btn_salir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_salir.UseVisualStyleBackColor = True
        '
        'btn_configuracion
        '
        Me.btn_configuracion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_configuracion.FlatAppearance.BorderSize = 0
        Me.btn_configuracion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_configuracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_configuracion.ForeColor = System.Drawing.Color.Gray
        Me.btn_configuracion.Image = CType(resources.GetObject("btn_configuracion.Image"), System.Drawing.Image)
        Me.btn_configuracion.Location = New System.Drawing.Point(10, 588)
        Me.btn_configuracion.Name = "btn_configuracion"
        Me.btn_configuracion.Size = New System.Drawing.Size(140, 140)
        Me.btn_configuracion.TabIndex = 6
        Me.btn_configuracion.Text = "Configuración"
        Me.btn_configuracion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_configuracion.UseVisualStyleBackColor = True
        '
        'btn_izquierda
        '
        Me.btn_izquierda.FlatAppearance.BorderSize = 0
        Me.btn_izquierda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_izquierda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_izquierda.ForeColor = System.Drawing.Color.Gray
        Me.btn_izquierda.Image = CType(resources.GetObject("btn_izquierda.Image"), System.Drawing.Image)
        Me.btn_izquierda.Location = New System.Drawing.Point(10, 442)
        Me.btn_izquierda.Name = "btn_izquierda"
        Me.btn_izquierda.Size = New System.Drawing.Size(140, 140)
        Me.btn_izquierda.TabIndex = 5
        Me.btn_izquierda.Text = "Mover Izquierda"
        Me.btn_izquierda.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_izquierda.UseVisualStyleBackColor = True
        '
        'btn_derecha
        '
        Me.btn_derecha.FlatAppearance.BorderSize = 0
        Me.btn_derecha.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_derecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_derecha.ForeColor = System.Drawing.Color.Gray
        Me.btn_derecha.Image = CType(resources.GetObject("btn_derecha.Image"), System.Drawing.Image)
        Me.btn_derecha.Location = New System.Drawing.Point(10, 296)
        Me.btn_derecha.Name = "btn_derecha"
        Me.btn_derecha.Size = New System.Drawing.Size(140, 140)
        Me.btn_derecha.TabIndex = 4
        Me.btn_derecha.Text = "Mover Derecha"
        Me.btn_derecha.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_derecha.UseVisualStyleBackColor = True
        '
        'btn_categorias
        '
        Me.btn_categorias.FlatAppearance.BorderSize = 0
        Me.btn_categorias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_categorias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_categorias.ForeColor = System.Drawing.Color.Gray
        Me.btn_categorias.Image = CType(resources.GetObject("btn_categorias.Image"), System.Drawing.Image)
        Me.btn_categorias.Location = New System.Drawing.Point(10, 150)
        Me.btn_categorias.Name = "btn_categorias"
        Me.btn_categorias.Size = New System.Drawing.Size(140, 140)
        Me.btn_categorias.TabIndex = 3
        Me.btn_categorias.Text = "Categorias"
        Me.btn_categorias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_categorias.UseVisualStyleBackColor = True
        '
        'btn_carrito
        '
        Me.btn_carrito.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_carrito.FlatAppearance.BorderSize = 0
        Me.btn_carrito.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_carrito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_carrito.ForeColor = System.Drawing.Color.Gray
        Me.btn_carrito.Image = My.Resources.Resources.carrito_vacio
        Me.btn_carrito.Location = New System.Drawing.Point(10, 4)
        Me.btn_carrito.Name = "btn_carrito"
        Me.btn_carrito.Size = New System.Drawing.Size(140, 140)
        Me.btn_carrito.TabIndex = 0
        Me.btn_carrito.Text = "0 Items por $0.00"
        Me.btn_carrito.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_carrito.UseVisualStyleBackColor = True
        '
        'FrmVentaTouch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1168, 780)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_mano_icono)
        Me.Controls.Add(Me.Panel_configuracion)
        Me.Controls.Add(Me.pic_imagenes_protector)
        Me.Controls.Add(Me.lst_fotos_protector)
        Me.Controls.Add(Me.btn_fondo_carrito)
        Me.Controls.Add(Me.Panel_numero_sei)
        Me.Controls.Add(Me.lst_cantidades)
        Me.Controls.Add(Me.lst_codigos)
        Me.Controls.Add(Me.Panel_clave)
        Me.Controls.Add(Me.Panel_calculadora)
        Me.Controls.Add(Me.btn_bloquea_pantalla_abajo)
        Me.Controls.Add(Me.btn_bloquea_pantalla_arriba)
        Me.Controls.Add(Me.d_on)
        Me.Controls.Add(Me.botones)
        Me.Controls.Add(Me.c_off)
        Me.Controls.Add(Me.b_on)
        Me.Controls.Add(Me.d_off)
        Me.Controls.Add(Me.a_off)
        Me.Controls.Add(Me.c_on)
        Me.Controls.Add(Me.b_off)
        Me.Controls.Add(Me.a_on)
        Me.Controls.Add(Me.Panel_herramientas)
        Me.Controls.Add(Me.btn_sin_foto)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmVentaTouch"
        Me.ShowIcon = False
        Me.Text = "Sistema de Exploración de Inventarios (SEI Touch 1.0)"
        Me.Panel_herramientas.ResumeLayout(False)
        Me.Panel_calculadora.ResumeLayout(False)
        Me.Panel_calculadora.PerformLayout()
        Me.Panel_configuracion.ResumeLayout(False)
        Me.Panel_configuracion.PerformLayout()
        CType(Me.Track_columnas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Track_filas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_clave.ResumeLayout(False)
        Me.Panel_clave.PerformLayout()
        Me.Panel_numero_sei.ResumeLayout(False)
        Me.Panel_numero_sei.PerformLayout()
        CType(Me.Pic_color_de_fondo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_imagenes_protector, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_definir_cantidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
