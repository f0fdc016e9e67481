' Sets up the touch sales screen when the form loads, then builds a grid of product or category
' buttons. The load ensures the SEI table exists, counts launches in the registry and stops after
' 100. It then sizes the tool buttons, maximizes the window and calls crear_galeria. crear_galeria
' builds the button grid from the stored row and column settings, records the grid size in shared
' globals and starts in category mode.
Imports ADODB
Partial Public Class FrmVentaTouch
    Inherits System.Windows.Forms.Form

    Dim d As Integer

    Private Sub FrmVentaTouch_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Up to the launch count, any failing step is skipped and the load carries on with the
        ' next line, so a failed connection or table creation does not stop the screen from opening.
        On Error Resume Next
        Dim conn As Connection
        conn = New Connection
        conn.CursorLocation = CursorLocationEnum.adUseClient
        ' The connection string is the three global parts joined end to end.
        conn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim VID As Integer
        ' The table is created only when the check reports it missing. Any failure here is skipped
        ' by Resume Next.
        If Not COMPRUEBA_SI_EXISTE_TABLA("SEI") Then
            conn.Execute("CREATE TABLE SEI([seleccion] [int] NULL,	[codigo] [nvarchar](22) NULL,[cantidad] [float] NULL)")
        End If
        conn.Close()

        ' The launch count is kept in the registry, defaults to 0 and is raised by one on each
        ' load. A stored 100 becomes 101, so the message shows and the load ends before any layout
        ' is done.
        VID = GetSetting("GALLELIX", "SEI", "INGRESOS", 0)
        VID = VID + 1
        SaveSetting("GALLELIX", "SEI", "INGRESOS", VID)
        If VID > 100 Then
            MsgBox("Finalizo el periodo de prueba por favor contactese para una versión completa...")
            Exit Sub
        End If
        ' From here on a failing step stops the load and the error is shown.
        On Error GoTo ErrorCarga

        Dim tamaño As Integer
        ' Each tool button is one seventh of the form height at this point, before the window is
        ' maximized below. A height of 700 gives 100-pixel squares, stacked downward from
        ' btn_carrito.
        tamaño = CInt(Me.Height / 7)

        btn_carrito.Width = tamaño
        btn_carrito.Height = tamaño

        btn_categorias.Width = tamaño
        btn_categorias.Height = tamaño
        btn_categorias.Top = btn_carrito.Top + btn_carrito.Height

        btn_derecha.Width = tamaño
        btn_derecha.Height = tamaño
        btn_derecha.Top = btn_categorias.Top + btn_categorias.Height

        btn_izquierda.Width = tamaño
        btn_izquierda.Height = tamaño
        btn_izquierda.Top = btn_derecha.Top + btn_derecha.Height

        btn_configuracion.Width = tamaño
        btn_configuracion.Height = tamaño
        ' These four buttons sit on the bottom two rows, 10 pixels above the form's lower edge.
        ' Their left positions are not set here.
        btn_configuracion.Top = Me.Height - (tamaño * 2) - 10

        btn_salir.Width = tamaño
        btn_salir.Height = tamaño
        btn_salir.Top = Me.Height - (tamaño * 1) - 10


        btn_vaciar_carrito.Width = tamaño
        btn_vaciar_carrito.Height = tamaño
        btn_vaciar_carrito.Top = Me.Height - (tamaño * 2) - 10

        btn_exportar_seleccion.Width = tamaño
        btn_exportar_seleccion.Height = tamaño
        btn_exportar_seleccion.Top = Me.Height - (tamaño * 1) - 10


        Me.WindowState = FormWindowState.Maximized
        Me.AllowTransparency = True
        ' The form starts fully transparent, and the shared value is reset to 0 before
        ' Timer_aparece_pantalla is enabled.
        Me.Opacity = 0
        G_transparencia_sei = 0
        Timer_aparece_pantalla.Enabled = True

        ' The stored rows default to 5 and the columns to 4.
        crear_galeria(GetSetting("GALLELIX", "SEI", "FILAS", "5"), GetSetting("GALLELIX", "SEI", "COLUMNAS", 4))

        ' Colours are stored as ARGB integers and default to white.
        Me.BackColor = Color.FromArgb(GetSetting("GALLELIX", "SEI", "COLOR_FONDO", Color.White.ToArgb))
        Panel_herramientas.BackColor = Color.FromArgb(GetSetting("GALLELIX", "SEI", "COLOR_FONDO", Color.White.ToArgb))
        Panel_calculadora.BackColor = Color.White
        Panel_configuracion.BackColor = Color.White
        Panel_clave.BackColor = Color.White

        btn_color_letras_herramientas.ForeColor = Color.FromArgb(GetSetting("GALLELIX", "SEI", "COLOR_LETRAS_HERRAMIENTAS", btn_color_letras_herramientas.ForeColor.ToArgb))

        ' Centres the panel, for example (1280 / 2) - (400 / 2) = 440 for a 400-pixel panel on a
        ' 1280-pixel form.
        Panel_calculadora.Left = (Me.Width / 2) - (Panel_calculadora.Width / 2)
        Panel_calculadora.Top = (Me.Height / 2) - (Panel_calculadora.Height / 2)

        Panel_configuracion.Left = (Me.Width / 2) - (Panel_configuracion.Width / 2)
        Panel_configuracion.Top = (Me.Height / 2) - (Panel_configuracion.Height / 2)

        Panel_clave.Left = (Me.Width / 2) - (Panel_clave.Width / 2)
        Panel_clave.Top = (Me.Height / 2) - (Panel_clave.Height / 2)

        Panel_numero_sei.Left = (Me.Width / 2) - (Panel_numero_sei.Width / 2)
        Panel_numero_sei.Top = (Me.Height / 2) - (Panel_numero_sei.Height / 2)

        ' The two lock buttons cover the top and bottom halves of the form and start hidden.
        btn_bloquea_pantalla_arriba.Width = Me.Width
        btn_bloquea_pantalla_arriba.Height = Me.Height / 2
        btn_bloquea_pantalla_arriba.Top = 0
        btn_bloquea_pantalla_arriba.Left = 0
        btn_bloquea_pantalla_arriba.Visible = False

        btn_bloquea_pantalla_abajo.Width = Me.Width
        btn_bloquea_pantalla_abajo.Height = Me.Height / 2
        btn_bloquea_pantalla_abajo.Top = Me.Height / 2
        btn_bloquea_pantalla_abajo.Left = 0
        btn_bloquea_pantalla_abajo.Visible = False

        ' The inactivity timer runs only when the protector setting is true.
        If GetSetting("GALLELIX", "SEI", "PROTECTOR", False) Then
            Timer_inactividad.Enabled = True
        End If

        cargar_fotos_protector()
        Exit Sub

ErrorCarga:
        MsgBox(Err.Description)
    End Sub
    Sub crear_galeria(ByVal botones_x As Integer, ByVal botones_y As Integer)
        cargar_configuraciones()

        Dim margen As Integer = 10
        Dim ancho_boton_y As Integer
        Dim ancho_boton_x As Integer
        Dim posicion_boton_x As Integer
        Dim posicion_boton_y As Integer

        ' The grid uses the form width minus the tools panel, and the full height, less the
        ' margin. With a 1280×800 form, a 200-pixel panel and a 5×4 grid, each cell is Int(1070 /
        ' 5) = 214 wide and Int(790 / 4) = 197 high. Each button is 10 pixels smaller, at 204×187.
        ancho_boton_x = Me.Width - Panel_herramientas.Width - margen
        ancho_boton_y = Me.Height - margen
        posicion_boton_x = CInt(Int(ancho_boton_x / botones_x))
        posicion_boton_y = CInt(Int(ancho_boton_y / botones_y))

        ' The first argument sets how many cells go across, because the outer loop value
        ' multiplies the cell width. The second sets how many cells go down.
        For y As Integer = 1 To botones_x
            For x As Integer = 1 To botones_y
                ' The botones field is reused for every new button, so after the loop it holds
                ' only the last button created.
                botones = New Button
                botones.Width = posicion_boton_x
                botones.Height = posicion_boton_y
                botones.Location = New Point(posicion_boton_x * y - posicion_boton_x + margen, posicion_boton_y * x - posicion_boton_y + margen)
                botones.Size = New Size(posicion_boton_x - margen, posicion_boton_y - margen)
                botones.Text = "texto x " & y & " y " & x
                botones.Visible = True
                botones.Name = "boton" & y & x

                botones.Font = New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Pixel)


                botones.BackColor = Color.White
                botones.Image = btn_mano_icono.BackgroundImage
                botones.ImageAlign = ContentAlignment.TopLeft
                botones.TextAlign = ContentAlignment.BottomCenter
                botones.ForeColor = Color.FromArgb(GetSetting("GALLELIX", "SEI", "COLOR_LETRAS_CATALOGO", btn_color_letras_catalogo.ForeColor.ToArgb))

                ' When no border setting is stored, the checkbox's current state decides.
                If GetSetting("GALLELIX", "SEI", "BORDE_CATALOGO", chk_borde_catalogo.Checked) Then
                    botones.FlatAppearance.BorderSize = 1
                    botones.FlatStyle = FlatStyle.Standard
                Else
                    botones.FlatAppearance.BorderSize = 0
                    botones.FlatStyle = FlatStyle.Flat
                End If

                botones.Font = New Font(botones.Font, FontStyle.Bold)

                botones.BringToFront()
                ' Every cell shares the same four handlers.
                AddHandler botones.Click, AddressOf botones_Click
                AddHandler botones.MouseDown, AddressOf botones_MouseDown
                AddHandler botones.MouseMove, AddressOf botones_MouseMove
                AddHandler botones.MouseUp, AddressOf botones_MouseUp
                Me.Controls.Add(botones)

            Next
        Next
        ' A hidden button named "final" is added after all the grid cells.
        botones = New Button
        botones.Visible = False
        botones.Name = "final"
        Me.Controls.Add(botones)

        ' The shared globals hold the cell count, for example 5 × 4 = 20, along with both
        ' dimensions. They also set category mode on screen 1 before cargar_categorias_productos
        ' runs.
        G_pics_numero = botones_x * botones_y
        G_pics_x = botones_x
        G_pics_y = botones_y
        G_tipo = "Categorias"
        G_pantalla_numero = 1
        cargar_categorias_productos()

    End Sub

End Class
