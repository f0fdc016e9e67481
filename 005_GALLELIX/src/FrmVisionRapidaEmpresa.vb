''' <summary>
''' Shows a quick business snapshot: on load it fills one month's purchase and sales totals and a
''' set of inventory indicators, each taken from one aggregate SQL query. Each label's value comes
''' from a helper function that opens an ADODB connection chosen by a module name, runs a SUM or
''' COUNT built from a table, an expression and a WHERE text, and closes it. The threshold checks
''' then read the label texts back through Val and set a help message and a red marker. The date
''' picker re-runs only the monthly comparison, which also sizes three bars against a 240-pixel
''' width, and two buttons switch between the two group boxes.
''' </summary>
Public Class FrmVisionRapidaEmpresa

    
    ''' <summary>
    ''' Order matters here: every threshold check and the profit label read back label texts, so
    ''' each label must be filled before anything that reads it.
    ''' </summary>
    Private Sub FrmVisionRapidaEmpresa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        presentar_compras_vs_ventas()
        ' The warehouse count has no filter, while every product query below excludes cbodega
        ' '99', so rows in that warehouse never count toward any product indicator.
        lbl_bodegas.Text = PresentarCuentaRegistros("bodegas", "", "VENTAS")
        lbl_items.Text = PresentarCuentaRegistros("productos", " where cbodega<>'99'", "VENTAS")
        lbl_categorias.Text = PresentarCuentaDistintos("productos", "categoria", " where cbodega<>'99'", "VENTAS")
        ' The article figure sums stock, not rows, and only over items with conosiniva='*',
        ' whereas lbl_items counts every item outside warehouse 99.
        lbl_articulos.Text = PresentarSuma("productos", "stock", " where conosiniva='*' and cbodega<>'99'", "VENTAS")
        lbl_items_con_iva.Text = PresentarCuentaRegistros("productos", " where conosiniva='*' and cbodega<>'99'", "VENTAS")
        lbl_items_sin_iva.Text = PresentarCuentaRegistros("productos", " where conosiniva<>'*' and cbodega<>'99'", "VENTAS")
        lbl_items_debajo_minimo.Text = PresentarCuentaRegistros("productos", " where stock<minimo and cbodega<>'99'", "VENTAS")
        lbl_items_arriba_maximo.Text = PresentarCuentaRegistros("productos", " where stock>maximo and cbodega<>'99'", "VENTAS")
        lbl_costo_inventario.Text = Format(PresentarSuma("productos", "stock*costo", " where conosiniva='*' and cbodega<>'99'", "VENTAS"), "0.00")
        lbl_pvp_inventario.Text = Format(PresentarSuma("productos", "stock*precio", " where conosiniva='*' and cbodega<>'99'", "VENTAS"), "0.00")
        ' Profit is derived from the two formatted texts parsed back with Val; for example
        ' "150.00" and "100.00" give "50.00".
        lbl_utilidad_inventario.Text = Format(Val(lbl_pvp_inventario.Text) - Val(lbl_costo_inventario.Text), "0.00")
        ' An item counts if any one of its three prices is at or below its cost.
        lbl_items_mal_definidos.Text = PresentarCuentaRegistros("productos", " where (precio<=costo or preciom<=costo or precio3<=costo) and cbodega<>'99'", "VENTAS")
        lbl_items_stock_negativo.Text = PresentarCuentaRegistros("productos", " where stock<0 and cbodega<>'99'", "VENTAS")

        ' Each check only sets a message and turns its marker red when the threshold is hit;
        ' nothing here resets a marker, so otherwise it keeps its designer state. Exactly one
        ' warehouse triggers this reminder; zero warehouses do not.
        If Val(lbl_bodegas.Text) = 1 Then
            lbl_bodegas_ayuda.Text = "No se olvide de crear la bodega 99."
            lbl_bodegas_marcador.BackColor = Color.Red
        End If

        If Val(lbl_items.Text) = 0 Then
            lbl_items_ayuda.Text = "Cree items en mantenimiento de productos."
            lbl_items_marcador.BackColor = Color.Red
        End If

        If Val(lbl_categorias.Text) <= 1 Then
            lbl_categorias_ayuda.Text = "Agrupe sus productos en categorias."
            lbl_categorias_marcador.BackColor = Color.Red
        End If

        ' The threshold is 50 units of summed stock, so a few items with large stock pass.
        If Val(lbl_articulos.Text) < 50 Then
            lbl_articulos_ayuda.Text = "Bajo numero de articulos en su inventario."
            lbl_articulos_marcador.BackColor = Color.Red
        End If

        If Val(lbl_items_con_iva.Text) = 0 Then
            lbl_items_con_iva_ayuda.Text = "¿Esta seguro que usted no vende articulos con IVA?"
            lbl_items_con_iva_marcador.BackColor = Color.Red
        End If

        If Val(lbl_items_sin_iva.Text) = 0 Then
            lbl_items_sin_iva_ayuda.Text = "¿Esta seguro que usted no vende articulos sin IVA?"
            lbl_items_sin_iva_marcador.BackColor = Color.Red
        End If

        If Val(lbl_items_debajo_minimo.Text) > 0 Then
            lbl_items_debajo_minimo_ayuda.Text = "Reponga los items que estan con stock bajo."
            lbl_items_debajo_minimo_marcador.BackColor = Color.Red
        End If

        If Val(lbl_items_arriba_maximo.Text) > 0 Then
            lbl_items_arriba_maximo_ayuda.Text = "Revise items con sobre stock."
            lbl_items_arriba_maximo_marcador.BackColor = Color.Red
        End If

        ' Zero profit is flagged as well, so an empty inventory showing 0.00 turns this marker
        ' red.
        If Val(lbl_utilidad_inventario.Text) <= 0 Then
            lbl_utilidad_inventario_ayuda.Text = "Mal definido los Costos o PVP."
            lbl_utilidad_inventario_marcador.BackColor = Color.Red
        End If

        If Val(lbl_items_mal_definidos.Text) > 0 Then
            lbl_items_mal_definidos_ayuda.Text = "Precios mas bajos o iguales a Costos."
            lbl_items_mal_definidos_marcador.BackColor = Color.Red
        End If

        If Val(lbl_items_stock_negativo.Text) > 0 Then
            lbl_items_stock_negativo_ayuda.Text = "Existe items con stock negativo."
            lbl_items_stock_negativo_marcador.BackColor = Color.Red
        End If

        If Val(lbl_costo_inventario.Text) < 0 Then
            lbl_costo_inventario_ayuda.Text = "El costo no puede ser negativo."
            lbl_costo_inventario_marcador.BackColor = Color.Red
        End If

        If Val(lbl_pvp_inventario.Text) < 0 Then
            lbl_pvp_inventario_ayuda.Text = "El PVP no puede ser negativo."
            lbl_pvp_inventario_marcador.BackColor = Color.Red
        End If

    End Sub
    ''' <summary>
    ''' A NULL sum or an empty result returns 0.
    ''' </summary>
    Function PresentarSuma(ByVal tabla As String, ByVal campo As String, ByVal condicion As String, ByVal modulo As String) As Double
        ' The existing summary holds because NULL is mapped to 0 below and a Double that is never
        ' assigned returns 0.
        Dim mconsulta As New ADODB.Connection
        Dim RR As ADODB.Recordset
        mconsulta.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' COMPRAS and VENTAS open the same database, CONTABILIDAD opens a different one, and any
        ' other module text leaves the connection unopened before the query runs.
        If modulo = "COMPRAS" Then
            mconsulta.Open(NombreCONEXION & NombreBD & contraseñabd)
        End If
        If modulo = "VENTAS" Then
            mconsulta.Open(NombreCONEXION & NombreBD & contraseñabd)
        End If
        If modulo = "CONTABILIDAD" Then
            mconsulta.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        End If


        RR = New ADODB.Recordset
        ' The SQL is plain concatenation, so campo may be an expression such as stock*costo and
        ' condicion must be empty or a full WHERE clause; the alias cuenta is what is read below.
        RR.Open("select sum(" & campo & ") as cuenta from " & tabla & " " & condicion, mconsulta, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        ' A SUM without GROUP BY returns a single row, NULL when no rows match, so the NULL test
        ' below is the case that normally yields 0.
        If RR.EOF = False Then
            PresentarSuma = IIf(IsDBNull(RR.Fields("cuenta").Value), 0, RR.Fields("cuenta").Value)
        End If
        ' There is no error handling here, so a failing query raises its exception to the caller,
        ' the Load handler.
        RR.Close()
        mconsulta.Close()
    End Function

    Function PresentarCuentaDistintos(ByVal tabla As String, ByVal campo As String, ByVal condicion As String, ByVal modulo As String) As Long
        ' Any error in opening or querying jumps to salir; the result stays at the Long default of
        ' 0 and the message explains that such counters show zero.
        On Error GoTo salir
        Dim mconsulta As New ADODB.Connection
        Dim RR As ADODB.Recordset
        mconsulta.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If modulo = "COMPRAS" Then
            mconsulta.Open(NombreCONEXION & NombreBD & contraseñabd)
        End If
        If modulo = "VENTAS" Then
            mconsulta.Open(NombreCONEXION & NombreBD & contraseñabd)
        End If
        If modulo = "CONTABILIDAD" Then
            mconsulta.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        End If
        RR = New ADODB.Recordset
        RR.Open("select count(distinct " & campo & ") as cuenta from " & tabla & " " & condicion, mconsulta, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If RR.EOF = False Then
            ' COUNT returns a number even when no rows match, so no NULL test is needed here.
            PresentarCuentaDistintos = RR.Fields("cuenta").Value
        End If
        RR.Close()
        mconsulta.Close()
        ' Exit Function keeps a successful call from falling into the cleanup block.
        Exit Function
salir:
        ' Each object is closed only if it is open, because the error may happen before either one
        ' was opened.
        If Not RR Is Nothing AndAlso RR.State = ADODB.ObjectStateEnum.adStateOpen Then RR.Close()
        If Not mconsulta Is Nothing AndAlso mconsulta.State = ADODB.ObjectStateEnum.adStateOpen Then mconsulta.Close()
        MsgBox("Access no es compatible con el formato de busqueda para conteo avanzado por lo que todos los marcadores que utilicen esta busqueda saldran en cero...")
    End Function

    ''' <summary>
    ''' Counts rows in tabla matching condicion; an empty condicion counts the whole table, as done
    ''' for bodegas.
    ''' </summary>
    Function PresentarCuentaRegistros(ByVal tabla As String, ByVal condicion As String, ByVal modulo As String) As Long
        Dim mconsulta As New ADODB.Connection
        Dim RR As ADODB.Recordset
        mconsulta.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If modulo = "COMPRAS" Then
            mconsulta.Open(NombreCONEXION & NombreBD & contraseñabd)
        End If
        If modulo = "VENTAS" Then
            mconsulta.Open(NombreCONEXION & NombreBD & contraseñabd)
        End If
        If modulo = "CONTABILIDAD" Then
            mconsulta.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        End If

        RR = New ADODB.Recordset
        ' count(*) always yields one row, 0 when nothing matches.
        RR.Open("select count(*) as cuenta from " & tabla & " " & condicion, mconsulta, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If RR.EOF = False Then
            PresentarCuentaRegistros = RR.Fields("cuenta").Value
        End If
        RR.Close()
        mconsulta.Close()
    End Function

    ''' <summary>
    ''' The handler body is empty, so text changes on the warehouse marker do nothing.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_bodegas_marcador.TextChanged

    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the first group box and hides the second; Button2 does the reverse.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GroupBox1.Visible = True
        GroupBox2.Visible = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        GroupBox1.Visible = False
        GroupBox2.Visible = True
    End Sub

    ''' <summary>
    ''' A new date recomputes only the monthly purchase and sales figures; the inventory indicators
    ''' filled at load stay as they were.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        presentar_compras_vs_ventas()
    End Sub
    ''' <summary>
    ''' Sums ttotal from each document header table for the picker's month and year, leaving out
    ''' rows whose ESTADO is 'ELIMINADO'; every query uses the VENTAS connection.
    ''' </summary>
    Sub presentar_compras_vs_ventas()


        ' Month and year are inserted as plain numbers, so a picker set to March yields
        ' MONTH(FECHA) = 3 next to the matching YEAR test.
        lbl_ventas_facturas.Text = Format(presentar_compras_vs_ventas("EGRESOCAB", "ttotal", " WHERE (ESTADO <> 'ELIMINADO') AND (MONTH(FECHA) = " & DateTimePicker1.Value.Month & ") AND (YEAR(FECHA) = " & DateTimePicker1.Value.Year & ")", "VENTAS"), "0.00")
        lbl_nv_ventas.Text = Format(presentar_compras_vs_ventas("NOTAVENTACAB", "ttotal", " WHERE (ESTADO <> 'ELIMINADO') AND (MONTH(FECHA) = " & DateTimePicker1.Value.Month & ") AND (YEAR(FECHA) = " & DateTimePicker1.Value.Year & ")", "VENTAS"), "0.00")
        lbl_ne_ventas.Text = Format(presentar_compras_vs_ventas("NOTAENTREGACAB", "ttotal", " WHERE (ESTADO <> 'ELIMINADO') AND (MONTH(FECHA) = " & DateTimePicker1.Value.Month & ") AND (YEAR(FECHA) = " & DateTimePicker1.Value.Year & ")", "VENTAS"), "0.00")
        ' The purchase side reads four tables, INGRESOCAB, INGRESONVCAB, INGRESONECAB and
        ' LCOMPRACAB, against three on the sales side.
        lbl_compras_facturas.Text = Format(presentar_compras_vs_ventas("INGRESOCAB", "ttotal", " WHERE (ESTADO <> 'ELIMINADO') AND (MONTH(FECHA) = " & DateTimePicker1.Value.Month & ") AND (YEAR(FECHA) = " & DateTimePicker1.Value.Year & ")", "VENTAS"), "0.00")
        lbl_nv_compras.Text = Format(presentar_compras_vs_ventas("INGRESONVCAB", "ttotal", " WHERE (ESTADO <> 'ELIMINADO') AND (MONTH(FECHA) = " & DateTimePicker1.Value.Month & ") AND (YEAR(FECHA) = " & DateTimePicker1.Value.Year & ")", "VENTAS"), "0.00")
        lbl_ne_compras.Text = Format(presentar_compras_vs_ventas("INGRESONECAB", "ttotal", " WHERE (ESTADO <> 'ELIMINADO') AND (MONTH(FECHA) = " & DateTimePicker1.Value.Month & ") AND (YEAR(FECHA) = " & DateTimePicker1.Value.Year & ")", "VENTAS"), "0.00")
        lbl_lc_compras.Text = Format(presentar_compras_vs_ventas("LCOMPRACAB", "ttotal", " WHERE (ESTADO <> 'ELIMINADO') AND (MONTH(FECHA) = " & DateTimePicker1.Value.Month & ") AND (YEAR(FECHA) = " & DateTimePicker1.Value.Year & ")", "VENTAS"), "0.00")

        lbl_diferencia_facturas.Text = Format(Val(lbl_ventas_facturas.Text) - Val(lbl_compras_facturas.Text), "0.00")
        lbl_diferencia_nv.Text = Format(Val(lbl_nv_ventas.Text) - Val(lbl_nv_compras.Text), "0.00")
        lbl_diferencia_ne.Text = Format(Val(lbl_ne_ventas.Text) - Val(lbl_ne_compras.Text), "0.00")
        lbl_diferencia_lc.Text = Format(Val(lbl_lc_ventas.Text) - Val(lbl_lc_compras.Text), "0.00")

        ' Total purchases add four labels and total sales three, while the total difference adds
        ' all four per-type differences.
        lbl_total_compras.Text = Format(Val(lbl_compras_facturas.Text) + Val(lbl_nv_compras.Text) + Val(lbl_ne_compras.Text) + Val(lbl_lc_compras.Text), "0.00")
        lbl_totales_ventas.Text = Format(Val(lbl_ventas_facturas.Text) + Val(lbl_nv_ventas.Text) + Val(lbl_ne_ventas.Text), "0.00")
        lbl_diferencia_totales.Text = Format(Val(lbl_diferencia_facturas.Text) + Val(lbl_diferencia_nv.Text) + Val(lbl_diferencia_ne.Text) + Val(lbl_diferencia_lc.Text), "0.00")

        ' When both totals are zero all three bars take the full 240 width, which also avoids
        ' dividing by zero in the scaling below.
        If Val(lbl_total_compras.Text) = 0 And Val(lbl_totales_ventas.Text) = 0 Then
            txt_barra_ventas.Size = New Size(240, 20)
            txt_barra_compras.Size = New Size(240, 20)
            txt_barra_direfencia.Size = New Size(240, 20)
        Else
            ' The larger total gets the full 240 pixels and the smaller one is scaled to it; for
            ' purchases 200 and sales 150, the sales bar is 240*150/200 = 180 and the difference
            ' bar is 60, painted in the purchase bar's color.
            If Val(lbl_total_compras.Text) > Val(lbl_totales_ventas.Text) Then
                txt_barra_compras.Size = New Size(240, 20)
                txt_barra_ventas.Size = New Size(240 * Val(lbl_totales_ventas.Text) / Val(lbl_total_compras.Text), 20)
                txt_barra_direfencia.Size = New Size(Val(txt_barra_compras.Size.Width) - Val(txt_barra_ventas.Size.Width), 20)
                txt_barra_direfencia.BackColor = txt_barra_compras.BackColor

            Else
                ' This branch also covers equal totals, where both bars are 240 wide and the
                ' difference bar has zero width.
                txt_barra_ventas.Size = New Size(240, 20)
                txt_barra_compras.Size = New Size(240 * Val(lbl_total_compras.Text) / Val(lbl_totales_ventas.Text), 20)
                txt_barra_direfencia.Size = New Size(Val(txt_barra_ventas.Size.Width) - Val(txt_barra_compras.Size.Width), 20)
                txt_barra_direfencia.BackColor = txt_barra_ventas.BackColor
            End If

        End If


    End Sub

    ''' <summary>
    ''' Shares its name with the Sub above and is told apart by its parameters; it sums campo under
    ''' the alias TOTAL and returns 0 when the sum is NULL because no rows match.
    ''' </summary>
    Function presentar_compras_vs_ventas(ByVal tabla As String, ByVal campo As String, ByVal condicion As String, ByVal modulo As String) As Double
        Dim mconsulta As New ADODB.Connection
        Dim RR As ADODB.Recordset
        mconsulta.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If modulo = "COMPRAS" Then
            mconsulta.Open(NombreCONEXION & NombreBD & contraseñabd)
        End If
        If modulo = "VENTAS" Then
            mconsulta.Open(NombreCONEXION & NombreBD & contraseñabd)
        End If
        If modulo = "CONTABILIDAD" Then
            mconsulta.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        End If
        RR = New ADODB.Recordset
        RR.Open("select SUM(" & campo & ") AS TOTAL from " & tabla & " " & condicion, mconsulta, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If RR.EOF = False Then

            If IsDBNull(RR.Fields("TOTAL").Value) Then
                presentar_compras_vs_ventas = 0
            Else
                presentar_compras_vs_ventas = RR.Fields("TOTAL").Value
            End If
        End If
        RR.Close()
        mconsulta.Close()
    End Function

End Class
