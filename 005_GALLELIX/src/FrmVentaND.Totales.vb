' Keeps the totals of a note being entered in grid g in step with its lines, checks its product
' codes, and lists saved notes in grids g1 and g2. Each grid keystroke in column 3 or later, or
' any change to the discount or VAT percentage, calls Totales. Totales reads quantity and price
' from each row, writes line totals back to column 5, and fills the subtotal, discount, VAT,
' withholding and payment fields from them. Rows marked "*" in column 7 form the VAT-bearing base,
' and all other rows form the zero-rate base. VerSiExisteCodigo looks each code up in productos,
' Button10 and Button11 query the note header table joined to clientes, and a double-click on g1
' passes the selected reference to PresentarND.
Imports ADODB
Partial Public Class FrmVentaND
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F1 opens a pick list of BANCOS ordered by name. The chosen code is copied into txtbanco only
    ''' when CodigoSeleccionado is non-empty afterwards, so an empty selection leaves the field
    ''' unchanged.
    ''' </summary>
    Private Sub TextBox19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbanco.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,BANCO from BANCOS order by BANCO", "CODIGO   |  BANCO                            ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then txtbanco.Text = CodigoSeleccionado
        End If
    End Sub
    ''' <summary>
    ''' Enter is turned into a Tab keystroke so the user moves to the next control, and the other
    ''' Enter handlers in this class do the same.
    ''' </summary>
    Private Sub txtcontado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcontado.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    ''' <summary>
    ''' Restricts typed input to digits, '.', '-' and backspace. Any other character has its KeyChar
    ''' replaced before the box receives it.
    ''' </summary>
    Private Sub txtcontado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontado.KeyPress
        If InStr(1, "0123456789.-" & vbBack, e.KeyChar) = 0 Then e.KeyChar = ""
    End Sub
    ''' <summary>
    ''' Cell text is built by hand: each typed key is appended to the current cell of g, except in
    ''' column 0. Backspace, Enter, Escape, '|' and the apostrophe are never appended. Keeping the
    ''' apostrophe out matches VerSiExisteCodigo, which rejects codes that contain one.
    ''' </summary>
    Private Sub g_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles g.KeyPressEvent
        If e.keyAscii <> 8 And e.keyAscii <> 13 And e.keyAscii <> 27 And e.keyAscii <> 124 And e.keyAscii <> 39 Then
            If g.Col <> 0 Then g.Text = g.Text & Chr(e.keyAscii)
        End If
        ' Column 3 and the columns after it feed the totals, so editing them recalculates at once.
        ' Typing in columns 0 to 2 does not trigger a recalculation.
        If g.Col > 2 Then
            Totales()
            g.Focus()
        End If
        ' This runs after Totales in the same keypress, so the totals are recalculated once the
        ' quantity is clamped. When check1 is ticked, quantities above stock are kept.
        If g.Col = 3 And Val(g.TextMatrix(g.Row, 3)) > Val(g.TextMatrix(g.Row, 6)) Then
            If check1.CheckState = CheckState.Unchecked Then
                MsgBox("Stock no disponible, MAXIMO ->" & Val(g.TextMatrix(g.Row, 6)), MsgBoxStyle.Information, "INFORMACION")
                g.TextMatrix(g.Row, 3) = Val(g.TextMatrix(g.Row, 6))
                Totales()
                g.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recomputes every derived amount from the rows of g and the percentage boxes. Each step reads
    ''' fields written by earlier steps, so txtiva must be set before txtvaloriva, and txttotal must
    ''' be set before the withholdings and the payment split.
    ''' </summary>
    Sub Totales()
        g.Visible = False
        Dim SSTotal0 As Object
        Dim ssubtotaliva0 As Double
        Dim ssubtotaliva As Double
        Dim i As Object
        Dim St As Double = 0
        Dim St0 As Double = 0
        Dim cantidad As Double
        ' Row 0 is the header, so the loop starts at 1. Val turns blank or non-numeric cells into
        ' 0, so empty rows add nothing. Example: quantity 3 and price 2.5 write "7.50" into column
        ' 5.
        For i = 1 To g.Rows - 1
            cantidad = cantidad + Val(g.TextMatrix(i, 3))
            g.TextMatrix(i, 5) = Format(Val(g.TextMatrix(i, 3)) * Val(g.TextMatrix(i, 4)), "0.00")
            ' Each line amount is rounded to two decimals before it is summed, so the subtotal
            ' matches the sum of the displayed line totals.
            If g.TextMatrix(i, 7) = "*" Then
                SSTotal0 = System.Math.Round(Val(g.TextMatrix(i, 3)) * Val(g.TextMatrix(i, 4)), 2)
                st = st + Val(SSTotal0)
            Else
                ssubtotaliva0 = System.Math.Round(Val(g.TextMatrix(i, 3)) * Val(g.TextMatrix(i, 4)), 2)
                st0 = st0 + Val(ssubtotaliva0)
            End If
        Next
        lblcant.Text = cantidad
        ' The subtotal is shown before the discount is taken off.
        txtsubtotal.Text = Format(st + st0, "0.00")
        ' These resets matter because the lines below write txtiva and txtiva0 only when their
        ' base is non-zero. Without them, a base that drops to zero would keep its previous value.
        txtiva.Text = 0
        txtiva0.Text = 0
        txtdescuento.Text = 0
        ' The discount amount is taken from both bases, and the lines below reduce both
        ' bases by the same percentage. With a starred base of 100, an unstarred base of 50, 10%
        ' discount and 12% VAT: discount 15.00, txtiva 90.00, txtiva0 45.00, VAT 10.80, total
        ' 145.80 plus transport.
        txtdescuento.Text = Format(Val(txtdescuentoporc.Text) * (st + st0) / 100, "0.00")
        If st <> 0 Then txtiva.Text = Format(Val(st) - Val(txtdescuentoporc.Text) * Val(st) / 100, "0.00")
        If st0 <> 0 Then txtiva0.Text = Format(Val(st0) - Val(txtdescuentoporc.Text) * Val(st0) / 100, "0.00")
        ' VAT is charged only on the discounted starred base. The zero-rate base enters the total
        ' untaxed, and transport is added with neither VAT nor discount.
        txtvaloriva.Text = Format(Val(txtiva.Text) * Val(txtivaporc.Text) / 100, "0.00")
        txttotal.Text = Format(Val(txtiva.Text) + Val(txtiva0.Text) + Val(txtvaloriva.Text) + Val(txttransporte.Text), "0.00")
        g.Visible = True
        ' Income withholding is a percentage of both discounted bases, and VAT withholding is a
        ' percentage of the VAT amount. Example: bases of 200 and 0 at 1% give 2.00; VAT of 24.00
        ' at 30% gives 7.2.
        txtvalorretrenta.Text = System.Math.Round((Val(txtiva.Text) + Val(txtiva0.Text)) * (Val(txtporcrenta.Text) / 100), 2)
        txtvalorretiva.Text = System.Math.Round(Val(txtvaloriva.Text) * (Val(txtporciva.Text) / 100), 2)
        ' Only CONTADO and CREDITO overwrite the payment fields, putting the amount due (total
        ' minus both withholdings) into cash or credit. Example: a total of 145.80 with
        ' withholdings of 1.35 and 3.24 gives 141.21. Any other payment type leaves the split as
        ' the user entered it.
        If cmbtipopago.Text = "CONTADO" Then
            cmbplazo.Text = 0
            txtcredito.Text = 0
            txtcheque.Text = 0
            txtnumcheque.Text = ""
            txtbanco.Text = ""
            txtcontado.Text = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text))
        End If
        If cmbtipopago.Text = "CREDITO" Then
            txtcontado.Text = 0
            txtcheque.Text = 0
            txtnumcheque.Text = ""
            txtbanco.Text = ""
            txtcredito.Text = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text))
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 and stops at the first rejected row, selecting that row and focusing g. Otherwise
    ''' it falls through and returns the Long default of 0. When check1 is ticked, neither the
    ''' apostrophe test nor a failed lookup rejects a row, and rows with blank codes are skipped.
    ''' </summary>
    Function VerSiExisteCodigo() As Long
        Dim X As Object
        Dim rr As Recordset
        Dim A1 As New ADODB.Connection
        A1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' One client-side connection serves every lookup and is closed on each exit path.
        A1.Open(NombreCONEXION & NombreBD & contraseñabd)
        For X = 1 To g.Rows - 1
            If check1.CheckState = CheckState.Unchecked Then
                ' A code containing an apostrophe is rejected before any query is run.
                If InStr(1, g.TextMatrix(X, 1), "'") <> 0 Then
                    VerSiExisteCodigo = 1
                    MsgBox("Codigo no existe->" & g.TextMatrix(X, 1), MsgBoxStyle.Information, "INFORMACION")
                    A1.Close()
                    g.Row = X
                    g.Focus()
                    Exit Function
                End If
            End If
            If Trim(g.TextMatrix(X, 1)) <> "" Then
                rr = New Recordset
                ' Doubling apostrophes keeps the code inside the SQL literal. An empty result
                ' (EOF) means the code is not in productos.
                rr.Open("select codigo from productos where codigo='" & Replace(g.TextMatrix(X, 1), "'", "''") & "'", A1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If rr.EOF = True Then
                    If check1.CheckState = CheckState.Unchecked Then
                        VerSiExisteCodigo = 1
                        MsgBox("Codigo no existe->" & g.TextMatrix(X, 1), MsgBoxStyle.Information, "INFORMACION")
                        rr.Close()
                        A1.Close()
                        g.Row = X
                        g.Focus()
                        Exit Function
                    End If
                End If
                rr.Close()
            End If
        Next
        A1.Close()
    End Function
    Sub ImpresionDeNC()

    End Sub
    Sub ImprimirAsientoContableCompraVenta(ByVal compr, ByVal num, ByVal valor)
    End Sub
    ''' <summary>
    ''' Changing the discount percentage re-runs Totales on every keystroke, so the discount, bases,
    ''' VAT, total and payment fields follow immediately.
    ''' </summary>
    Private Sub txtdescuentoporc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdescuentoporc.TextChanged
        Totales()
    End Sub
    ''' <summary>
    ''' The VAT percentage drives txtvaloriva and, through it, the total and the VAT withholding, so
    ''' it also triggers a full recalculation.
    ''' </summary>
    Private Sub txtivaporc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtivaporc.TextChanged
        Totales()
    End Sub
    Private Sub txtnum1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub txtnum2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub txtnum3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub txtconcepto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtconcepto.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub txtconcepto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtconcepto.TextChanged
    End Sub
    Private Sub txtnombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnombre.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub txtdir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdir.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub txttelf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttelf.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub cmbplazo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbplazo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub txtcredito_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcredito.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    ''' <summary>
    ''' Button5 shows the panel of saved notes, and Buttons 6 to 9 hide it again.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        TabControl.Visible = True
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TabControl.Visible = False
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        TabControl.Visible = False
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        TabControl.Visible = False
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        TabControl.Visible = False
    End Sub
    ''' <summary>
    ''' Lists notes dated between dtdesde and dthasta, newest reference first. The Select Case sets
    ''' the same names as the defaults, so every document type reads notacreditondcab.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim cabeceraCompra As String = "notacreditondcab"
        Dim DetalleCompra As String = "notacreditonddet"
        Dim objrs As Recordset
        Dim objcnnv As Connection
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                cabeceraCompra = "notacreditondcab"
                DetalleCompra = "notacreditonddet"
        End Select
        With g1
            ' Resetting to one row keeps only the header, so repeated clicks replace the list
            ' rather than append to it. The grid stays hidden while it is being filled.
            .Rows = 1
            objcnnv = New Connection
            objcnnv.CursorLocation = CursorLocationEnum.adUseClient
            objcnnv.Open(NombreCONEXION & NombreBD & contraseñabd)
            objrs = New Recordset
            ' Both date bounds are inclusive, formatted with FORMATF and wrapped in sigfech. The
            ' join keeps only notes whose cliente matches a RUC in clientes.
            objrs.Open("SELECT cab.refegreso, DESCRIPCION, FECHA, cab.ESTADO, cliente,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & cabeceraCompra & " cab,clientes c Where FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & "  AND cab.cliente=c.RUC ORDER BY cab.REFeGRESO DESC; ", objcnnv, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            .FormatString = "REF                      |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC       |   RUC CLIENTE        |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  "
            .Visible = False
            Do While Not objrs.EOF
                .Rows = .Rows + 1
                ' Column 4 (# FAC) is never filled. The amounts in columns 7 to 12 are formatted
                ' to two decimals, and the two withholding columns are copied as stored.
                .TextMatrix(.Rows - 1, 0) = objrs.Fields("refegreso").Value
                .TextMatrix(.Rows - 1, 1) = objrs.Fields("descripcion").Value
                .TextMatrix(.Rows - 1, 2) = Format(DateValue(objrs.Fields("fecha").Value), "dd/MM/yyyy")
                .TextMatrix(.Rows - 1, 3) = objrs.Fields("estado").Value
                .TextMatrix(.Rows - 1, 5) = objrs.Fields("cliente").Value
                .TextMatrix(.Rows - 1, 6) = objrs.Fields("NOMBRE").Value
                .TextMatrix(.Rows - 1, 7) = Format(objrs.Fields("TSUBTOTALSINIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 8) = Format(objrs.Fields("TSUBTOTALCONIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 9) = Format(objrs.Fields("TRANSPORTE").Value, "0.00")
                .TextMatrix(.Rows - 1, 10) = Format(objrs.Fields("IVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 11) = Format(objrs.Fields("TVALORIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 12) = Format(objrs.Fields("TTOTAL").Value, "0.00")
                .TextMatrix(.Rows - 1, 13) = objrs.Fields("RETENCIONIMPUESTO").Value
                .TextMatrix(.Rows - 1, 14) = objrs.Fields("RETENCIONIVA").Value
                objrs.MoveNext()
            Loop
            .Visible = True
            objrs.Close()
            objcnnv.Close()
        End With
    End Sub
    ''' <summary>
    ''' Column 0 of the clicked row holds the reference, which is copied into txtnumero and then
    ''' passed to PresentarND.
    ''' </summary>
    Private Sub g1_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles g1.DblClick
        txtnumero.Text = g1.TextMatrix(g1.Row, 0)
        PresentarND(txtnumero.Text)
    End Sub
    Private Sub g1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g1.Enter
    End Sub
    ''' <summary>
    ''' Runs the same listing as Button10 into g2, but filters by the customer code in txtproveedor
    ''' instead of by dates.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim cabeceraCompra As String = "notacreditondcab"
        Dim DetalleCompra As String = "notacreditonddet"
        Dim objrs As Recordset
        Dim objcnnv As Connection
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                cabeceraCompra = "notacreditondcab"
                DetalleCompra = "notacreditonddet"
        End Select
        With g2
            .Rows = 1
            objcnnv = New Connection
            objcnnv.CursorLocation = CursorLocationEnum.adUseClient
            objcnnv.Open(NombreCONEXION & NombreBD & contraseñabd)
            objrs = New Recordset
            ' Apostrophes in txtproveedor are doubled so the whole text stays inside the SQL
            ' literal compared with cab.cliente.
            objrs.Open("SELECT cab.refegreso, DESCRIPCION, FECHA, cab.ESTADO, cliente,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & cabeceraCompra & " cab,clientes c Where cab.cliente=c.RUC and cab.cliente='" & Replace(txtproveedor.Text, "'", "''") & "' ORDER BY cab.REFeGRESO DESC; ", objcnnv, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            .FormatString = "REF                      |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC       |   RUC CLIENTE        |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  "
            .Visible = False
            Do While Not objrs.EOF
                .Rows = .Rows + 1
                .TextMatrix(.Rows - 1, 0) = objrs.Fields("refegreso").Value
                .TextMatrix(.Rows - 1, 1) = objrs.Fields("descripcion").Value
                .TextMatrix(.Rows - 1, 2) = Format(DateValue(objrs.Fields("fecha").Value), "dd/MM/yyyy")
                .TextMatrix(.Rows - 1, 3) = objrs.Fields("estado").Value
                .TextMatrix(.Rows - 1, 5) = objrs.Fields("cliente").Value
                .TextMatrix(.Rows - 1, 6) = objrs.Fields("NOMBRE").Value
                .TextMatrix(.Rows - 1, 7) = Format(objrs.Fields("TSUBTOTALSINIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 8) = Format(objrs.Fields("TSUBTOTALCONIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 9) = Format(objrs.Fields("TRANSPORTE").Value, "0.00")
                .TextMatrix(.Rows - 1, 10) = Format(objrs.Fields("IVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 11) = Format(objrs.Fields("TVALORIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 12) = Format(objrs.Fields("TTOTAL").Value, "0.00")
                .TextMatrix(.Rows - 1, 13) = objrs.Fields("RETENCIONIMPUESTO").Value
                .TextMatrix(.Rows - 1, 14) = objrs.Fields("RETENCIONIVA").Value
                objrs.MoveNext()
            Loop
            .Visible = True
            objrs.Close()
            objcnnv.Close()
        End With
    End Sub
End Class
