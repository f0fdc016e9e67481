Partial Public Class FrmVentaTouch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the SEI settings into the configuration panel before the gallery is built.
    ''' </summary>
    Sub cargar_configuraciones()
        ' The saved value is clamped into the track bar's range, because setting a TrackBar's
        ' Value outside Minimum..Maximum throws; e.g. a saved "12" on a bar whose Maximum is 8
        ' shows as 8.
        Track_filas.Value = Math.Max(Track_filas.Minimum, Math.Min(Track_filas.Maximum, Val(GetSetting("GALLELIX", "SEI", "FILAS", "5"))))
        Track_columnas.Value = Math.Max(Track_columnas.Minimum, Math.Min(Track_columnas.Maximum, Val(GetSetting("GALLELIX", "SEI", "COLUMNAS", "4"))))
        ' Settings come back as strings holding ARGB integers, as btn_guardar_configuracion_Click
        ' writes them; white is used when nothing is saved.
        Pic_color_de_fondo.BackColor = Color.FromArgb(GetSetting("GALLELIX", "SEI", "COLOR_FONDO", Color.White.ToArgb))
        btn_color_letras_catalogo.ForeColor = Color.FromArgb(GetSetting("GALLELIX", "SEI", "COLOR_LETRAS_CATALOGO", btn_color_letras_catalogo.ForeColor.ToArgb))
        btn_color_letras_herramientas.ForeColor = Color.FromArgb(GetSetting("GALLELIX", "SEI", "COLOR_LETRAS_HERRAMIENTAS", btn_color_letras_herramientas.ForeColor.ToArgb))
        ' SaveSetting stores booleans as "True" or "False", which CBool reads back; an unsaved key
        ' gives False.
        chk_borde_catalogo.Checked = CBool(GetSetting("GALLELIX", "SEI", "BORDE_CATALOGO", False))
        chk_protector.Checked = CBool(GetSetting("GALLELIX", "SEI", "PROTECTOR", False))
        chk_proteger_salir.Checked = CBool(GetSetting("GALLELIX", "SEI", "PROTEGER_SALIR", False))
        chk_proteger_configuracion.Checked = CBool(GetSetting("GALLELIX", "SEI", "PROTEGER_CONFIGURACION", False))
        chk_volver_menu_categorias.Checked = CBool(GetSetting("GALLELIX", "SEI", "VOLVER_MENU_CATEGORIAS", False))
        chk_mostrar_stock.Checked = CBool(GetSetting("GALLELIX", "SEI", "MOSTRAR_STOCK", False))
        chk_controlar_stock.Checked = CBool(GetSetting("GALLELIX", "SEI", "CONTROLAR_STOCK", False))
        ' An empty password means no password: btn_salir_Click and btn_configuracion_Click only
        ' ask for one when the text is not empty.
        txt_clv_salir.Text = GetSetting("GALLELIX", "SEI", "CLAVE_SALIR", "")
        txt_clv_configuracion.Text = GetSetting("GALLELIX", "SEI", "CLAVE_CONFIGURACION", "")
        ' Each password box is editable only while its protection box is checked; the
        ' CheckedChanged handlers keep this in step afterwards.
        txt_clv_salir.Enabled = chk_proteger_salir.Checked
        txt_clv_configuracion.Enabled = chk_proteger_configuracion.Checked
    End Sub

    ''' <summary>
    ''' The gallery button at position n (1 based, column by column as crear_galeria made them).
    ''' </summary>
    Private Function BotonGaleria(ByVal n As Integer) As Control
        ' crear_galeria makes G_pics_y buttons for each outer index, so n walks down a column
        ' first; e.g. with G_pics_y = 4, n = 6 gives column 2, row 2, "boton22". No matching name
        ' gives Nothing.
        Dim columna As Integer = (n - 1) \ G_pics_y + 1
        Dim fila As Integer = (n - 1) Mod G_pics_y + 1
        Return Me.Controls.Item("boton" & columna & fila)
    End Function

    ''' <summary>
    ''' Fills the gallery with page G_pantalla_numero of the rows (text, tag, photo); buttons past
    ''' the last row are hidden.
    ''' </summary>
    Private Sub LlenarGaleria(ByVal textos As List(Of String), ByVal etiquetas As List(Of String), ByVal fotos As List(Of String))
        ' Page count is rows divided by buttons per page, rounded up and at least 1; e.g. 23 rows
        ' on 20 buttons give 2 pages, 0 rows give 1. The inner Max guards against division by
        ' zero.
        Dim paginas As Integer = Math.Max(1, CInt(Math.Ceiling(textos.Count / Math.Max(1, G_pics_numero))))
        ' Clamping here lets callers step G_pantalla_numero past either end; it lands on the first
        ' or last page.
        If G_pantalla_numero > paginas Then G_pantalla_numero = paginas
        If G_pantalla_numero < 1 Then G_pantalla_numero = 1
        ' Index of the first row on this page; e.g. page 2 with 20 buttons starts at row 20.
        Dim inicio As Integer = (G_pantalla_numero - 1) * G_pics_numero
        For n As Integer = 1 To G_pics_numero
            Dim boton As Control = BotonGaleria(n)
            ' A name lookup that finds no control is skipped.
            If boton Is Nothing Then Continue For
            Dim i As Integer = inicio + n - 1
            If i < textos.Count Then
                boton.Text = textos(i)
                boton.Tag = etiquetas(i)
                ' An empty or missing photo path falls back to btn_sin_foto's image; categories
                ' always pass "", so they always show it.
                If fotos(i) <> "" AndAlso System.IO.File.Exists(fotos(i)) Then
                    boton.BackgroundImage = Image.FromFile(fotos(i))
                Else
                    boton.BackgroundImage = btn_sin_foto.BackgroundImage
                End If
                boton.BackgroundImageLayout = ImageLayout.Zoom
                boton.Visible = True
            Else
                boton.Visible = False
            End If
        Next
        ' The arrows follow the clamped page: left is off on page 1, right is off on the last
        ' page.
        btn_izquierda.Enabled = G_pantalla_numero > 1
        btn_derecha.Enabled = G_pantalla_numero < paginas
    End Sub

    ''' <summary>
    ''' Shows the product categories (G_tipo = "Categorias") on the gallery page G_pantalla_numero.
    ''' </summary>
    Sub cargar_categorias_productos()
        ' The three lists run in parallel: index i of each describes the same gallery button.
        Dim textos As New List(Of String), etiquetas As New List(Of String), fotos As New List(Of String)
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        ' The category name is both caption and tag; botones_Click passes the tag on as
        ' G_categoria for the product query.
        rs.Open("select * from categorias order by categoria", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While Not rs.EOF
            textos.Add(rs.Fields("categoria").Value & "")
            etiquetas.Add(rs.Fields("categoria").Value & "")
            fotos.Add("")
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
        ' G_tipo tells botones_Click and CambiarPantalla which list is on screen, so it must match
        ' what LlenarGaleria shows.
        G_tipo = "Categorias"
        LlenarGaleria(textos, etiquetas, fotos)
    End Sub

    ''' <summary>
    ''' Shows the products of category G_categoria in the current warehouse (G_tipo = "Productos").
    ''' </summary>
    Sub cargar_productos_categoria()
        Dim textos As New List(Of String), etiquetas As New List(Of String), fotos As New List(Of String)
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        ' G_categoria and CODIGOBODEGA go to the two ? marks in that order, so only products of
        ' the current warehouse appear.
        rs.Open(ComandoConParametros(cn, "select codigo,descripcion,foto from productos where categoria=? and cbodega=? order by descripcion", G_categoria, CODIGOBODEGA))
        While Not rs.EOF
            textos.Add(rs.Fields("descripcion").Value & "")
            ' The product code goes in the tag; botones_Click hands it to MostrarCalculadora.
            etiquetas.Add(rs.Fields("codigo").Value & "")
            fotos.Add(rs.Fields("foto").Value & "")
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
        G_tipo = "Productos"
        LlenarGaleria(textos, etiquetas, fotos)
    End Sub

    ''' <summary>
    ''' A gallery button: a category opens its products, a product opens the quantity calculator.
    ''' A click that ends a drag does nothing.
    ''' </summary>
    Private Sub botones_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Any touch resets the idle count that Timer_inactividad uses to start the screensaver.
        G_contador_segundos_inactividad = 0
        If arrastrando_producto Then Exit Sub
        Dim boton As Control = CType(sender, Control)
        If G_tipo = "Categorias" Then
            G_categoria = boton.Tag & ""
            ' A category always opens at its first page.
            G_pantalla_numero = 1
            cargar_productos_categoria()
        Else
            ' Appending "" turns a Nothing tag into an empty code, which MostrarCalculadora finds
            ' no row for.
            MostrarCalculadora(boton.Tag & "")
        End If
    End Sub

    ''' <summary>Start of a possible drag: where the pointer and the button were.</summary>
    Private Sub botones_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim boton As Control = CType(sender, Control)
        ' xr is the pointer's position inside the button at the press; MouseMove measures drags
        ' from it.
        xr = e.X
        yr = e.Y
        ' The start position lets MouseUp put the button back after a drag.
        pos_inicial_boton_x = boton.Left
        pos_inicial_boton_y = boton.Top
        ' Each press starts as a tap; only MouseMove promotes it to a drag.
        arrastrando_producto = False
        G_nombre_boton_animacion = boton.Name
    End Sub

    ''' <summary>Dragging a button sideways moves it with the pointer.</summary>
    Private Sub botones_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        G_contador_segundos_inactividad = 0
        ' Only a held left button drags.
        If e.Button <> MouseButtons.Left Then Exit Sub
        Dim boton As Control = CType(sender, Control)
        ' A sideways move of more than 10 px starts a drag; once started, every move follows,
        ' however small.
        If Math.Abs(e.X - xr) > 10 Or arrastrando_producto Then
            arrastrando_producto = True
            ' e.X is relative to the moving button, so shifting by e.X - xr keeps the grab point
            ' under the pointer; e.g. pressed at 50 and now at 65, the button moves 15 px right.
            boton.Left = boton.Left + (e.X - xr)
        End If
    End Sub

    ''' <summary>
    ''' End of a drag: a sweep of more than half a button turns the page that way; the button goes
    ''' back to its place.
    ''' </summary>
    Private Sub botones_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim boton As Control = CType(sender, Control)
        If arrastrando_producto Then
            ' Net sideways travel since the press, measured before the button is put back.
            Dim desplazamiento As Integer = boton.Left - pos_inicial_boton_x
            boton.Left = pos_inicial_boton_x
            boton.Top = pos_inicial_boton_y
            ' Swiping left goes forward and right goes back; e.g. a 180 px button needs more than
            ' 90 px, so a drag of -100 turns to the next page and -80 does nothing.
            If desplazamiento < -boton.Width / 2 Then CambiarPantalla(1)
            If desplazamiento > boton.Width / 2 Then CambiarPantalla(-1)
            arrastrando_producto = False
        End If
    End Sub

    ''' <summary>
    ''' No bounds check here: LlenarGaleria clamps the page after the list is read again from the
    ''' database.
    ''' </summary>
    Private Sub CambiarPantalla(ByVal sentido As Integer)
        G_pantalla_numero = G_pantalla_numero + sentido
        If G_tipo = "Categorias" Then cargar_categorias_productos() Else cargar_productos_categoria()
    End Sub

    Private Sub btn_derecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_derecha.Click
        CambiarPantalla(1)
    End Sub

    Private Sub btn_izquierda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_izquierda.Click
        CambiarPantalla(-1)
    End Sub

    Private Sub btn_categorias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_categorias.Click
        ' The categories always reopen at page 1, whatever page was shown.
        G_pantalla_numero = 1
        cargar_categorias_productos()
    End Sub

    '---------------- calculator ----------------

    ''' <summary>Opens the quantity calculator for product codigo.</summary>
    Private Sub MostrarCalculadora(ByVal codigo As String)
        ' The product is read again by code and warehouse; if it is no longer found, the
        ' calculator simply does not open.
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        rs.Open(ComandoConParametros(cn, "select codigo,descripcion,precio,stock from productos where codigo=? and cbodega=?", codigo, CODIGOBODEGA))
        If rs.EOF Then
            rs.Close()
            cn.Close()
            Exit Sub
        End If
        lbl_calculadora_codigo.Text = rs.Fields("codigo").Value & ""
        lbl_calculadora_descripcion.Text = rs.Fields("descripcion").Value & ""
        ' Appending "" before Val turns a null price or stock into 0.
        lbl_calculadora_precio.Text = Format(Val(rs.Fields("precio").Value & ""), "$0.00")
        ' The stock is kept as a number in the label text; btn_calc_aceptar_Click compares against
        ' it.
        lbl_calculadora_stock.Text = Val(rs.Fields("stock").Value & "")
        rs.Close()
        cn.Close()
        G_descripcion_producto_elejido = lbl_calculadora_descripcion.Text
        ' Stock is always loaded, but shown only when chk_mostrar_stock is checked.
        lbl_calculadora_etiqueta.Visible = chk_mostrar_stock.Checked
        lbl_calculadora_stock.Visible = chk_mostrar_stock.Checked
        ' Each opening starts with an empty quantity, which leaves Aceptar disabled through
        ' txt_calc_cantidad_TextChanged.
        txt_calc_cantidad.Text = ""
        Panel_calculadora.Visible = True
        Panel_calculadora.BringToFront()
    End Sub

    Private Sub TeclaCalculadora(ByVal tecla As String)
        ' Only one decimal point is allowed: after "1.5" a further "." is ignored.
        If tecla = "." And InStr(txt_calc_cantidad.Text, ".") > 0 Then Exit Sub
        txt_calc_cantidad.Text = txt_calc_cantidad.Text & tecla
    End Sub

    Private Sub btn_calc_digito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_calc_0.Click, btn_calc_1.Click, btn_calc_2.Click, btn_calc_3.Click, btn_calc_4.Click, btn_calc_5.Click, btn_calc_6.Click, btn_calc_7.Click, btn_calc_8.Click, btn_calc_9.Click, btn_calc_punto.Click
        ' The key typed is the button's caption, so the captions must be the digit or ".".
        TeclaCalculadora(CType(sender, Button).Text)
    End Sub

    Private Sub btn_calc_borrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_calc_borrar.Click
        ' The empty check matters, since Mid with a length of -1 would fail.
        If txt_calc_cantidad.Text <> "" Then txt_calc_cantidad.Text = Mid(txt_calc_cantidad.Text, 1, Len(txt_calc_cantidad.Text) - 1)
    End Sub

    Private Sub btn_calc_cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_calc_cancelar.Click
        Panel_calculadora.Visible = False
    End Sub

    Private Sub txt_calc_cantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_calc_cantidad.TextChanged
        ' Aceptar works only for a positive quantity; "", "0" and "." all give Val 0 and keep it
        ' disabled.
        btn_calc_aceptar.Enabled = Val(txt_calc_cantidad.Text) > 0
    End Sub

    ''' <summary>
    ''' Puts the quantity of the product in the cart (one line per code); with stock control on,
    ''' more than the stock is refused.
    ''' </summary>
    Private Sub btn_calc_aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_calc_aceptar.Click
        Dim cantidad As Double = Val(txt_calc_cantidad.Text)
        If cantidad <= 0 Then Exit Sub
        ' lst_codigos and lst_cantidades are parallel by index; a code already in the cart is
        ' found here so its line is reused.
        Dim indice As Integer = lst_codigos.Items.IndexOf(lbl_calculadora_codigo.Text)
        Dim total As Double = cantidad
        ' The stock check uses the combined amount; e.g. 3 already in the cart plus 2 typed gives
        ' 5.
        If indice >= 0 Then total = total + Val(lst_cantidades.Items(indice))
        ' With stock 4 and a total of 5 the sale is refused and the cart is left unchanged.
        If chk_controlar_stock.Checked And total > Val(lbl_calculadora_stock.Text) Then
            MsgBox("No existe stock suficiente", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If indice >= 0 Then
            ' An existing line gets the new total instead of a second line for the same code.
            lst_cantidades.Items(indice) = total
        Else
            lst_codigos.Items.Add(lbl_calculadora_codigo.Text)
            lst_cantidades.Items.Add(total)
        End If
        Panel_calculadora.Visible = False
        ActualizarCarrito()
        ' When chk_volver_menu_categorias is set, the gallery goes back to categories page 1 after
        ' each item.
        If chk_volver_menu_categorias.Checked Then
            G_pantalla_numero = 1
            cargar_categorias_productos()
        End If
    End Sub

    '---------------- cart ----------------

    ''' <summary>Cart caption: number of lines and their value at the product prices.</summary>
    Private Sub ActualizarCarrito()
        ' The value is recomputed from current database prices on every change, one query per line
        ' over a single connection.
        Dim total As Double = 0
        ' An empty cart opens no connection and shows "0 Items por $0.00".
        If lst_codigos.Items.Count > 0 Then
            Dim cn As New ADODB.Connection
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.Open(NombreCONEXION & NombreBD & contraseñabd)
            For i As Integer = 0 To lst_codigos.Items.Count - 1
                Dim rs As New ADODB.Recordset
                rs.Open(ComandoConParametros(cn, "select precio from productos where codigo=? and cbodega=?", lst_codigos.Items(i), CODIGOBODEGA))
                ' Lines whose product is no longer found add nothing; e.g. 3 × 1.50 and 1 × 2.00
                ' give "2 Items por $6.50", counting lines, not units.
                If Not rs.EOF Then total = total + Val(rs.Fields("precio").Value & "") * Val(lst_cantidades.Items(i))
                rs.Close()
            Next
            cn.Close()
        End If
        btn_carrito.Text = lst_codigos.Items.Count & " Items por " & Format(total, "$0.00")
    End Sub

    ''' <summary>
    ''' The cart button shows or hides the cart lists; while they show, the cart's pair (Vaciar
    ''' carrito, Exportar selección) takes the bottom slots of Configuración and Salir.
    ''' </summary>
    Private Sub btn_carrito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_carrito.Click
        ' The new state is the opposite of lst_codigos; every other cart control follows it.
        Dim ver As Boolean = Not lst_codigos.Visible
        lst_codigos.Visible = ver
        lst_cantidades.Visible = ver
        lbl_mas.Visible = ver
        lbl_menos.Visible = ver
        btn_vaciar_carrito.Visible = ver
        btn_exportar_seleccion.Visible = ver
        ' Configuración and Salir share Top values with the cart's pair, so one set is hidden
        ' while the other shows.
        btn_configuracion.Visible = Not ver
        btn_salir.Visible = Not ver
        If ver Then
            lst_codigos.BringToFront()
            lst_cantidades.BringToFront()
            lbl_mas.BringToFront()
            lbl_menos.BringToFront()
        End If
    End Sub

    Private Sub CambiarCantidadCarrito(ByVal cambio As Double)
        ' A selection in either list counts; if both have one, the larger index wins, and with
        ' none (-1) nothing happens.
        Dim i As Integer = Math.Max(lst_codigos.SelectedIndex, lst_cantidades.SelectedIndex)
        If i < 0 Then Exit Sub
        Dim cantidad As Double = Val(lst_cantidades.Items(i)) + cambio
        ' Going to zero or below removes the line from both lists; e.g. 1 - 1 = 0 and 0.5 - 1 =
        ' -0.5 both remove it.
        If cantidad <= 0 Then
            lst_codigos.Items.RemoveAt(i)
            lst_cantidades.Items.RemoveAt(i)
        Else
            lst_cantidades.Items(i) = cantidad
        End If
        ActualizarCarrito()
    End Sub

    Private Sub lbl_mas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_mas.Click
        CambiarCantidadCarrito(1)
    End Sub

    Private Sub lbl_menos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_menos.Click
        CambiarCantidadCarrito(-1)
    End Sub

    Private Sub btn_vaciar_carrito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_vaciar_carrito.Click
        ' An empty cart is left alone without asking.
        If lst_codigos.Items.Count = 0 Then Exit Sub
        ' Only an explicit No keeps the cart.
        If MsgBox("¿Desea vaciar el carrito?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        lst_codigos.Items.Clear()
        lst_cantidades.Items.Clear()
        ActualizarCarrito()
    End Sub

    ''' <summary>
    ''' Saves the cart as selection SEI-n (next number of table SEI), which FrmVentaNuevo's
    ''' btn_SEI_seleccion imports into a sale.
    ''' </summary>
    Private Sub btn_exportar_seleccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exportar_seleccion.Click
        If lst_codigos.Items.Count = 0 Then
            MsgBox("El carrito esta vacio")
            Exit Sub
        End If
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        ' MAX returns one row even on an empty table; its null value gives Val 0, so the first
        ' selection is 1. With a maximum of 7, the next is 8.
        rs.Open("select max(seleccion) as maximo from SEI", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Dim seleccion As Integer = 1
        If Not rs.EOF Then seleccion = Val(rs.Fields("maximo").Value & "") + 1
        rs.Close()
        For i As Integer = 0 To lst_codigos.Items.Count - 1
            ' Every cart line goes in under the same selection number, which groups them.
            ComandoConParametros(cn, "insert into SEI(seleccion,codigo,cantidad) values(?,?,?)", seleccion, lst_codigos.Items(i), Val(lst_cantidades.Items(i))).Execute()
        Next
        cn.Close()
        ' The number is shown so it can be given to the sale screen that imports the selection.
        lbl_numero_seleccion.Text = "SEI-" & seleccion
        Panel_numero_sei.Visible = True
        Panel_numero_sei.BringToFront()
        ' The cart is emptied only after all its rows have been inserted.
        lst_codigos.Items.Clear()
        lst_cantidades.Items.Clear()
        ActualizarCarrito()
    End Sub

    Private Sub btn_aceptar_numero_SEI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_aceptar_numero_SEI.Click
        Panel_numero_sei.Visible = False
    End Sub

    '---------------- configuration, password, exit ----------------

    ''' <summary>Which action the password panel protects: "SALIR" or "CONFIGURACION".</summary>
    Private accion_clave As String = ""

    Private Sub PedirClave(ByVal accion As String)
        accion_clave = accion
        ' The caption tells the user which password is being asked.
        lbl_tipo_clave.Text = IIf(accion = "SALIR", "Clave para salir de SEI", "Clave para configuración")
        txt_clave_ingresada.Text = ""
        lbl_aviso_clave_no_coincide.Visible = False
        Panel_clave.Visible = True
        Panel_clave.BringToFront()
        txt_clave_ingresada.Focus()
    End Sub

    Private Sub AbrirConfiguracion()
        ' The panel reloads saved settings each time, so edits left unsaved by Cancelar are thrown
        ' away.
        cargar_configuraciones()
        Panel_configuracion.Visible = True
        Panel_configuracion.BringToFront()
    End Sub

    Private Sub SalirDeSEI()
        ' The form does not close here; Timer_desaparece_pantalla fades it out and then closes it.
        Timer_desaparece_pantalla.Enabled = True
    End Sub

    Private Sub btn_configuracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_configuracion.Click
        ' A password is asked only when protection is on and a password is stored; otherwise
        ' configuration opens at once.
        If chk_proteger_configuracion.Checked And txt_clv_configuracion.Text <> "" Then PedirClave("CONFIGURACION") Else AbrirConfiguracion()
    End Sub

    Private Sub btn_salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_salir.Click
        If chk_proteger_salir.Checked And txt_clv_salir.Text <> "" Then PedirClave("SALIR") Else SalirDeSEI()
    End Sub

    Private Sub btn_verificar_clave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_verificar_clave.Click
        ' The entered text is compared with the stored password of the action that PedirClave
        ' recorded.
        Dim clave As String = IIf(accion_clave = "SALIR", txt_clv_salir.Text, txt_clv_configuracion.Text)
        If txt_clave_ingresada.Text <> clave Then
            lbl_aviso_clave_no_coincide.Visible = True
            Exit Sub
        End If
        Panel_clave.Visible = False
        ' After a match the panel closes and the pending action runs.
        If accion_clave = "SALIR" Then SalirDeSEI() Else AbrirConfiguracion()
    End Sub

    Private Sub btn_cancelar_verificacion_clave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancelar_verificacion_clave.Click
        Panel_clave.Visible = False
    End Sub

    Private Sub btn_guardar_configuracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_guardar_configuracion.Click
        ' Grid size and border are only stored; crear_galeria applies them on the next opening,
        ' which lbl_aviso warns about.
        SaveSetting("GALLELIX", "SEI", "FILAS", Track_filas.Value)
        SaveSetting("GALLELIX", "SEI", "COLUMNAS", Track_columnas.Value)
        SaveSetting("GALLELIX", "SEI", "COLOR_FONDO", Pic_color_de_fondo.BackColor.ToArgb)
        SaveSetting("GALLELIX", "SEI", "COLOR_LETRAS_CATALOGO", btn_color_letras_catalogo.ForeColor.ToArgb)
        SaveSetting("GALLELIX", "SEI", "COLOR_LETRAS_HERRAMIENTAS", btn_color_letras_herramientas.ForeColor.ToArgb)
        SaveSetting("GALLELIX", "SEI", "BORDE_CATALOGO", chk_borde_catalogo.Checked)
        SaveSetting("GALLELIX", "SEI", "PROTECTOR", chk_protector.Checked)
        SaveSetting("GALLELIX", "SEI", "PROTEGER_SALIR", chk_proteger_salir.Checked)
        SaveSetting("GALLELIX", "SEI", "PROTEGER_CONFIGURACION", chk_proteger_configuracion.Checked)
        SaveSetting("GALLELIX", "SEI", "VOLVER_MENU_CATEGORIAS", chk_volver_menu_categorias.Checked)
        SaveSetting("GALLELIX", "SEI", "MOSTRAR_STOCK", chk_mostrar_stock.Checked)
        SaveSetting("GALLELIX", "SEI", "CONTROLAR_STOCK", chk_controlar_stock.Checked)
        SaveSetting("GALLELIX", "SEI", "CLAVE_SALIR", txt_clv_salir.Text)
        SaveSetting("GALLELIX", "SEI", "CLAVE_CONFIGURACION", txt_clv_configuracion.Text)
        ' Background colours and the screensaver timer take effect at once; the grid is not
        ' rebuilt.
        Me.BackColor = Pic_color_de_fondo.BackColor
        Panel_herramientas.BackColor = Pic_color_de_fondo.BackColor
        Timer_inactividad.Enabled = chk_protector.Checked
        Panel_configuracion.Visible = False
    End Sub

    Private Sub btn_cancelar_configuracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancelar_configuracion.Click
        Panel_configuracion.Visible = False
    End Sub

    ''' <summary>"Establecer color de fondo".</summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The dialog opens at the current colour, and only OK changes it; nothing is stored until
        ' Guardar.
        ColorDialog.Color = Pic_color_de_fondo.BackColor
        If ColorDialog.ShowDialog() = DialogResult.OK Then Pic_color_de_fondo.BackColor = ColorDialog.Color
    End Sub

    Private Sub btn_color_letras_catalogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_color_letras_catalogo.Click
        ColorDialog.Color = btn_color_letras_catalogo.ForeColor
        If ColorDialog.ShowDialog() = DialogResult.OK Then btn_color_letras_catalogo.ForeColor = ColorDialog.Color
    End Sub

    Private Sub btn_color_letras_herramientas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_color_letras_herramientas.Click
        ColorDialog.Color = btn_color_letras_herramientas.ForeColor
        If ColorDialog.ShowDialog() = DialogResult.OK Then btn_color_letras_herramientas.ForeColor = ColorDialog.Color
    End Sub

    Private Sub chk_borde_catalogo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_borde_catalogo.CheckedChanged
        ' Border changes need the gallery rebuilt, so the notice is shown.
        lbl_aviso.Visible = True
    End Sub

    Private Sub chk_proteger_configuracion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_proteger_configuracion.CheckedChanged
        txt_clv_configuracion.Enabled = chk_proteger_configuracion.Checked
    End Sub

    Private Sub chk_proteger_salir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_proteger_salir.CheckedChanged
        txt_clv_salir.Enabled = chk_proteger_salir.Checked
    End Sub

    ''' <summary>
    ''' Grid size changes also need a rebuild, hence the same notice.
    ''' </summary>
    Private Sub Track_filas_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Track_filas.Scroll
        lbl_aviso.Visible = True
    End Sub

    Private Sub Track_columnas_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Track_columnas.Scroll
        lbl_aviso.Visible = True
    End Sub

    '---------------- timers ----------------

    ''' <summary>Fade-in on opening (Load starts it at opacity 0).</summary>
    Private Sub Timer_aparece_pantalla_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_aparece_pantalla.Tick
        ' Opacity rises by 0.1 per tick, about 10 ticks from 0 to 1; the >= check and clamp cope
        ' with sums that do not land exactly on 1.
        G_transparencia_sei = G_transparencia_sei + 0.1
        If G_transparencia_sei >= 1 Then
            G_transparencia_sei = 1
            Timer_aparece_pantalla.Enabled = False
        End If
        Me.Opacity = G_transparencia_sei
    End Sub

    ''' <summary>Fade-out, then the catalogue closes.</summary>
    Private Sub Timer_desaparece_pantalla_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_desaparece_pantalla.Tick
        ' Fading starts from the current value, 1 after the fade-in, and the form closes once it
        ' reaches 0 or below.
        G_transparencia_sei = G_transparencia_sei - 0.1
        If G_transparencia_sei <= 0 Then
            Timer_desaparece_pantalla.Enabled = False
            Me.Close()
            Exit Sub
        End If
        Me.Opacity = G_transparencia_sei
    End Sub

    ''' <summary>Counts idle seconds; after a minute the screensaver closes in.</summary>
    Private Sub Timer_inactividad_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_inactividad.Tick
        ' Counts ticks since the last touch; clicks and moves on gallery buttons reset it to 0.
        G_contador_segundos_inactividad = G_contador_segundos_inactividad + 1
        ' The screensaver starts after 60 ticks, only with photos loaded and not while the halves
        ' already cover the screen.
        If G_contador_segundos_inactividad >= 60 And lst_fotos_protector.Items.Count > 0 And Not btn_bloquea_pantalla_arriba.Visible Then
            ' Both halves start at height 0, the bottom one at the form's bottom edge, so they can
            ' grow toward the middle.
            btn_bloquea_pantalla_arriba.Height = 0
            btn_bloquea_pantalla_abajo.Height = 0
            btn_bloquea_pantalla_abajo.Top = Me.Height
            btn_bloquea_pantalla_arriba.Visible = True
            btn_bloquea_pantalla_abajo.Visible = True
            btn_bloquea_pantalla_arriba.BringToFront()
            btn_bloquea_pantalla_abajo.BringToFront()
            ' Timer_mostrar_producto ends the photo show once this flag becomes true.
            G_saliendo_protector = False
            Timer_cierra_pantalla.Enabled = True
        End If
    End Sub

    ''' <summary>The two halves close over the screen, then the photos start.</summary>
    Private Sub Timer_cierra_pantalla_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_cierra_pantalla.Tick
        ' Each tick grows the halves by a fortieth of the height, at least 1 px; e.g. 800 px gives
        ' 20 px, so they meet after 20 ticks.
        Dim paso As Integer = Math.Max(1, Me.Height \ 40)
        btn_bloquea_pantalla_arriba.Height = Math.Min(Me.Height \ 2, btn_bloquea_pantalla_arriba.Height + paso)
        btn_bloquea_pantalla_abajo.Height = Math.Min(Me.Height \ 2, btn_bloquea_pantalla_abajo.Height + paso)
        ' The bottom half grows upward by moving its Top as its height rises.
        btn_bloquea_pantalla_abajo.Top = Me.Height - btn_bloquea_pantalla_abajo.Height
        If btn_bloquea_pantalla_arriba.Height >= Me.Height \ 2 Then
            Timer_cierra_pantalla.Enabled = False
            ' The photo box fills the whole client area, zoomed to keep each photo's proportions.
            pic_imagenes_protector.Size = Me.ClientSize
            pic_imagenes_protector.Location = New Point(0, 0)
            pic_imagenes_protector.SizeMode = PictureBoxSizeMode.Zoom
            pic_imagenes_protector.Visible = True
            pic_imagenes_protector.BringToFront()
            Timer_mostrar_producto.Enabled = True
        End If
    End Sub

    ''' <summary>Shows a random product photo each second until the user touches the screen.</summary>
    Private Sub Timer_mostrar_producto_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_mostrar_producto.Tick
        ' The exit flag is checked first, so the show stops before another photo loads.
        If G_saliendo_protector Then
            Timer_mostrar_producto.Enabled = False
            pic_imagenes_protector.Visible = False
            Timer_abre_pantalla.Enabled = True
            Exit Sub
        End If
        If lst_fotos_protector.Items.Count = 0 Then Exit Sub
        Dim azar As New System.Random()
        ' Random.Next excludes its upper bound, so the index always falls within the list.
        Dim foto As String = lst_fotos_protector.Items(azar.Next(0, lst_fotos_protector.Items.Count))
        If System.IO.File.Exists(foto) Then
            ' The old image is disposed only after the new one is shown; Image.FromFile keeps its
            ' file open until the image is disposed.
            Dim anterior As Image = pic_imagenes_protector.Image
            pic_imagenes_protector.Image = Image.FromFile(foto)
            If anterior IsNot Nothing Then anterior.Dispose()
        End If
    End Sub

    ''' <summary>The two halves open again and the catalogue is back.</summary>
    Private Sub Timer_abre_pantalla_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_abre_pantalla.Tick
        ' Same step as closing, so opening takes the same number of ticks.
        Dim paso As Integer = Math.Max(1, Me.Height \ 40)
        btn_bloquea_pantalla_arriba.Height = Math.Max(0, btn_bloquea_pantalla_arriba.Height - paso)
        btn_bloquea_pantalla_abajo.Height = Math.Max(0, btn_bloquea_pantalla_abajo.Height - paso)
        btn_bloquea_pantalla_abajo.Top = Me.Height - btn_bloquea_pantalla_abajo.Height
        ' Both halves shrink together, so the top one reaching 0 means the screen is open.
        If btn_bloquea_pantalla_arriba.Height = 0 Then
            Timer_abre_pantalla.Enabled = False
            btn_bloquea_pantalla_arriba.Visible = False
            btn_bloquea_pantalla_abajo.Visible = False
            btn_bloquea_pantalla_arriba.BackColor = Color.Black
            btn_bloquea_pantalla_abajo.BackColor = Color.Black
            ' The idle count restarts, so the next screensaver needs another 60 ticks.
            G_contador_segundos_inactividad = 0
        End If
    End Sub

    ''' <summary>A new cart line blinks once in the cart button.</summary>
    Private Sub Timer_aparece_item_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_aparece_item.Tick
        ' A one-shot timer: it turns itself off at its first tick and repaints the cart button
        ' once.
        Timer_aparece_item.Enabled = False
        btn_carrito.Refresh()
    End Sub
End Class
