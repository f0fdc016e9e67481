' Supports a sales-return form: it edits and totals the item grid g, checks its product codes
' against the database and lists stored return headers in g1 and g2. Typing in g writes straight
' into cell text, and keystrokes in columns 3 and up, plus edits to the discount or tax
' percentage, rerun Totales. Totales rebuilds the line amounts, bases, tax, withholdings and the
' cash or credit split in the form's text boxes. The grid uses column 3 for quantity, 4 for price,
' 5 for the line amount, 6 for stock and 7 for a "*" tax mark. When check1 is checked, the stock
' cap and the product-code checks are skipped.
Imports ADODB
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmVentaNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F1 opens PresentarLista over BANCOS sorted by name. The chosen codigo replaces txtbanco only
    ''' when CodigoSeleccionado comes back non-empty, so cancelling the list keeps the old value.
    ''' </summary>
    Private Sub TextBox19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbanco.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,BANCO from BANCOS order by BANCO", "CODIGO   |  BANCO                            ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then txtbanco.Text = CodigoSeleccionado
        End If
    End Sub

    Private Sub txtcontado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcontado.KeyDown
        ' Enter becomes a Tab so focus moves to the next control in tab order. The other KeyDown
        ' handlers below repeat this pattern.
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtcontado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontado.KeyPress
        ' Only digits, the period, the minus sign and backspace are let through; any other
        ' character is overwritten in KeyChar.
        If InStr(1, "0123456789.-" & vbBack, e.KeyChar) = 0 Then e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' The flex grid has no in-cell editor, so this handler builds the cell text itself by
    ''' appending each typed character to the current cell.
    ''' </summary>
    Private Sub g_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles g.KeyPressEvent
        Dim puntito As Long
        Dim cadena As String
        ' Backspace (8), Enter (13), Esc (27), the pipe (124) and the single quote (39) are never
        ' appended. Column 0 is never written.
        If e.keyAscii <> 8 And e.keyAscii <> 13 And e.keyAscii <> 27 And e.keyAscii <> 124 And e.keyAscii <> 39 Then
            If g.Col <> 0 Then g.Text = g.Text & Chr(e.keyAscii)
        End If
        ' Totals are recomputed on every key in columns 3 and up. This runs before the decimal and
        ' stock checks below, so the decimal correction only shows up in the totals on the next
        ' recalculation; the stock check recalculates them itself.
        If g.Col > 2 Then
            Totales()
            g.Focus()
        End If
        ' The quantity column allows at most two digits after the first period. For example,
        ' "1.234" gives cadena "234" of length 3, which raises the message and empties the whole
        ' cell, while "1.23" passes.
        If g.Col = 3 Then
            puntito = InStr(g.Text, ".")
            If puntito <> 0 Then
                cadena = Mid(g.Text, puntito + 1, 20)
                If Len(cadena) > 2 Then
                    MsgBox("No se puede ingresar mas de 2 decimales en cantidad")
                    g.Text = ""
                End If
            End If
        End If
        ' Quantity (column 3) is compared with stock (column 6) through Val. With check1
        ' unchecked, typing 15 against a stock of 10 resets the cell to 10 and recomputes the
        ' totals. With check1 checked, the larger quantity stays.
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
    ''' Rows marked "*" in column 7 form the taxed base. Every other row goes into the untaxed sum.
    ''' Example: 2 x 10.00 marked "*", 1 x 5.00 unmarked, 10% discount, 12% tax and no transport
    ''' give a subtotal of 25.00, a discount of 2.50, txtiva 18.00, txtiva0 4.50, tax 2.16 and a
    ''' total of 24.66.
    ''' </summary>
    Sub Totales()
        Dim I As Object
        Dim aaa
        Dim nograbaiva, sinivav As Double
        Dim conivav, cantidad As Double
        sinivav = 0
        nograbaiva = 0 : cantidad = 0
        ' The grid stays hidden while every row is rewritten and is shown again after the totals,
        ' so the cells are not repainted one at a time.
        g.Visible = False
        ' Row 0 is the header row. Each data row gets column 5 rewritten as quantity times price,
        ' so a row with empty cells shows 0.00.
        For I = 1 To g.Rows - 1
            cantidad = cantidad + Val(g.TextMatrix(I, 3))
            g.TextMatrix(I, 5) = Format(Val(g.TextMatrix(I, 3)) * Val(g.TextMatrix(I, 4)), "0.00")
            If g.TextMatrix(I, 7) = "*" Then
                ' Each line amount is rounded to two decimals before it is added, so both bases
                ' are sums of rounded amounts.
                aaa = Math.Round((Val(g.TextMatrix(I, 3)) * Val(g.TextMatrix(I, 4))), 2)
                sinivav = sinivav + Val(aaa)
            Else
                Dim vr As Double
                vr = Math.Round((Val(g.TextMatrix(I, 3)) * Val(g.TextMatrix(I, 4))), 2)
                nograbaiva = nograbaiva + Val(vr)
            End If
        Next
        lblcant.Text = cantidad
        txtsubtotal.Text = Format(sinivav + nograbaiva, "0.00")
        txtiva.Text = 0
        txtiva0.Text = 0
        txtdescuento.Text = 0
        ' The discount is taken on the whole subtotal, and the same percentage is then taken off
        ' each base separately. A base that is zero leaves its box at 0 from the reset above.
        txtdescuento.Text = Format((Val(txtdescuentoporc.Text) * (sinivav + nograbaiva)) / 100, "0.00")
        If sinivav <> 0 Then txtiva.Text = Format(Val(sinivav) - ((Val(txtdescuentoporc.Text) * Val(sinivav)) / 100), "0.00")
        If nograbaiva <> 0 Then txtiva0.Text = Format(Val(nograbaiva) - ((Val(txtdescuentoporc.Text) * Val(nograbaiva)) / 100), "0.00")
        ' Tax is charged only on the discounted taxed base in txtiva. Transport is added to the
        ' total untaxed.
        txtvaloriva.Text = Format((Val(txtiva.Text) * Val(txtivaporc.Text)) / 100, "0.00")
        txttotal.Text = Format(Val(txtiva.Text) + Val(txtiva0.Text) + Val(txtvaloriva.Text) + Val(txttransporte.Text), "0.00")
        g.Visible = True
        ' Both withholdings read the already formatted boxes back through Val. Income withholding
        ' applies txtporcrenta to both discounted bases, and VAT withholding applies txtporciva to
        ' the tax amount. With the figures from the summary, 2% and 30% give 0.45 and 0.65.
        txtvalorretrenta.Text = Math.Round(((Val(txtiva.Text) + Val(txtiva0.Text)) * (Val(txtporcrenta.Text) / 100)), 2)
        txtvalorretiva.Text = Math.Round(Val(txtvaloriva.Text) * (Val(txtporciva.Text) / 100), 2)
        ' The cash or credit amount is txttotal less both withholdings. CONTADO puts it all in cash
        ' and CREDITO puts it all in credit. Any other payment type leaves the split fields
        ' untouched.
        If cmbtipopago.Text = "CONTADO" Then
            ' Only the cash case zeroes cmbplazo. The credit case below keeps the chosen term and
            ' clears only cash and cheque data.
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
    ''' Returns 1 at the first rejected row, after showing a message, moving g.Row to that row and
    ''' focusing the grid. Returns 0 when every row passes. One connection serves all rows and is
    ''' closed on every return path. Rows with a blank code are skipped.
    ''' </summary>
    Function VerSiExisteCodigo() As Long
        Dim conse As Long
        Dim i As Object
        Dim Rq As Recordset
        Dim Cmd As ADODB.Command
        Dim Cn As Connection
        Cn = New Connection
        Cn.CursorLocation = CursorLocationEnum.adUseClient
        Cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        For i = 1 To g.Rows - 1
            If check1.CheckState = CheckState.Unchecked Then
                ' A code containing a single quote is rejected before any query runs. This applies
                ' only while check1 is unchecked.
                If InStr(1, g.TextMatrix(i, 1), "'") <> 0 Then
                    conse = 1

                    MsgBox("Codigo no existe->" & g.TextMatrix(i, 1), MsgBoxStyle.Information, "INFORMACION")
                    Cn.Close()
                    g.Row = i
                    g.Focus()
                    Return conse
                End If
            End If
            If Trim(g.TextMatrix(i, 1)) <> "" Then
                Cmd = New ADODB.Command
                Cmd.ActiveConnection = Cn
                Cmd.CommandText = "select codigo from productos where codigo=?"
                ' The code goes in as a parameter whose declared size follows its length, with a
                ' minimum of 1. A new command and recordset are built for each row.
                Cmd.Parameters.Append(Cmd.CreateParameter("codigo", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(g.TextMatrix(i, 1))), g.TextMatrix(i, 1)))
                Rq = New Recordset
                Rq.Open(Cmd)
                ' EOF means no productos row has this code. With check1 checked, unknown codes are
                ' accepted and the loop continues.
                If Rq.EOF = True Then
                    If check1.CheckState = CheckState.Unchecked Then
                        conse = 1
                        MsgBox("Codigo no existe->" & g.TextMatrix(i, 1), MsgBoxStyle.Information, "INFORMACION")
                        Rq.Close()
                        Cn.Close()
                        g.Row = i
                        g.Focus()
                        Return conse
                    End If
                End If
                Rq.Close()
            End If
        Next
        Cn.Close()
        VerSiExisteCodigo = conse
    End Function
    Sub ImpresionDeNC()


    End Sub
    Public Sub ImprimirAsientoContableCompraVenta(ByVal compr, ByVal num, ByVal valor)

    End Sub

    ''' <summary>
    ''' Each keystroke in the discount or tax percentage box reruns Totales, so the totals follow
    ''' the field as it is typed.
    ''' </summary>
    Private Sub txtdescuentoporc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdescuentoporc.TextChanged
        Totales()
    End Sub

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
    ''' Button5 shows TabControl, and Buttons 6 to 9 hide it again.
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
    ''' cmbtipodoc picks the header table: FACTURA, NVENTA or NENTREGA. Any other text falls back to
    ''' notacreditocab.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim cabfac As String = "notacreditocab"
        Dim detfac As String = "notacreditodet"
        Select Case (cmbtipodoc.Text)
            Case "FACTURA"
                cabfac = "notacreditocab"
                detfac = "notacreditodet"
            Case "NVENTA"
                cabfac = "notacreditonvcab"
                detfac = "notacreditonvdet"
            Case "NENTREGA"
                cabfac = "notacreditonecab"
                detfac = "notacreditonedet"
        End Select
        ' g1 is cut back to its header row first, so each search replaces the previous listing
        ' instead of adding to it.
        With g1
            .Rows = 1
            Dim Cn As Connection
            Cn = New Connection
            Cn.CursorLocation = CursorLocationEnum.adUseClient
            Cn.Open(NombreCONEXION & NombreBD & contraseñabd)

            Dim O As Recordset
            O = New Recordset
            ' The date bounds are inclusive and are built into the SQL text as FORMATF-formatted
            ' dates wrapped in sigfech. Headers are joined to clientes on RUC and sorted with the
            ' newest refegreso first.
            O.Open("SELECT cab.refegreso, DESCRIPCION, FECHA, cab.ESTADO, cliente,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " &
                                 cabfac & " cab,clientes c Where FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech &
                                  "  AND cab.cliente=c.RUC ORDER BY cab.REFeGRESO DESC; ",
                                 Cn, CursorTypeEnum.adOpenForwardOnly,
                                  LockTypeEnum.adLockReadOnly)
            .FormatString = "REF                      |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC       |   RUC CLIENTE        |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  "
            .Visible = False
            ' Each record adds one row. Column 4 (# FAC) is never filled, and the two withholding
            ' columns are copied without number formatting.
            Do While Not O.EOF
                .Rows = .Rows + 1
                .TextMatrix(.Rows - 1, 0) = O.Fields("refegreso").Value
                .TextMatrix(.Rows - 1, 1) = O.Fields("descripcion").Value
                ' The stored date passes through DateValue and is shown as day/month/year.
                .TextMatrix(.Rows - 1, 2) = Format(DateValue(O.Fields("fecha").Value), "dd/MM/yyyy")
                .TextMatrix(.Rows - 1, 3) = O.Fields("estado").Value
                .TextMatrix(.Rows - 1, 5) = O.Fields("cliente").Value
                .TextMatrix(.Rows - 1, 6) = O.Fields("NOMBRE").Value
                .TextMatrix(.Rows - 1, 7) = Format(O.Fields("TSUBTOTALSINIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 8) = Format(O.Fields("TSUBTOTALCONIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 9) = Format(O.Fields("TRANSPORTE").Value, "0.00")
                .TextMatrix(.Rows - 1, 10) = Format(O.Fields("IVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 11) = Format(O.Fields("TVALORIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 12) = Format(O.Fields("TTOTAL").Value, "0.00")
                .TextMatrix(.Rows - 1, 13) = O.Fields("RETENCIONIMPUESTO").Value
                .TextMatrix(.Rows - 1, 14) = O.Fields("RETENCIONIVA").Value
                O.MoveNext()
            Loop
            .Visible = True
            O.Close()
            Cn.Close()
        End With
    End Sub

    ''' <summary>
    ''' Column 0 of the clicked row holds refegreso. It is copied into txtnumero and then handed to
    ''' PresentarNC.
    ''' </summary>
    Private Sub g1_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles g1.DblClick
        txtnumero.Text = g1.TextMatrix(g1.Row, 0)
        PresentarNC(txtnumero.Text)
    End Sub

    Private Sub g1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g1.Enter
    End Sub

    ''' <summary>
    ''' Uses the same table choice as the date search, but filters only by the client RUC typed in
    ''' txtproveedor, passed as a parameter. The results fill g2 instead of g1.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim cabfac As String = "notacreditocab"
        Dim detfac As String = "notacreditodet"
        Select Case (cmbtipodoc.Text)
            Case "FACTURA"
                cabfac = "notacreditocab"
                detfac = "notacreditodet"
            Case "NVENTA"
                cabfac = "notacreditonvcab"
                detfac = "notacreditonvdet"
            Case "NENTREGA"
                cabfac = "notacreditonecab"
                detfac = "notacreditonedet"
        End Select
        With g2
            ' g2 is reset to its header row before the query, so an empty result leaves only the
            ' titles set by FormatString.
            .Rows = 1
            Dim Cn As Connection
            Cn = New Connection
            Cn.CursorLocation = CursorLocationEnum.adUseClient
            Cn.Open(NombreCONEXION & NombreBD & contraseñabd)

            Dim Cmd As ADODB.Command
            Cmd = New ADODB.Command
            Cmd.ActiveConnection = Cn
            Cmd.CommandText = "SELECT cab.refegreso, DESCRIPCION, FECHA, cab.ESTADO, cliente,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " &
                                 cabfac & " cab,clientes c Where cab.cliente=c.RUC and cab.cliente=? ORDER BY cab.REFeGRESO DESC; "
            Cmd.Parameters.Append(Cmd.CreateParameter("cliente", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(txtproveedor.Text)), txtproveedor.Text))

            Dim O As Recordset
            O = New Recordset
            O.Open(Cmd)
            .FormatString = "REF                      |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC       |   RUC CLIENTE        |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  "
            .Visible = False
            ' The rows map to the same columns as in the date search. Column 4 is left empty here
            ' too.
            Do While Not O.EOF
                .Rows = .Rows + 1
                .TextMatrix(.Rows - 1, 0) = O.Fields("refegreso").Value
                .TextMatrix(.Rows - 1, 1) = O.Fields("descripcion").Value
                .TextMatrix(.Rows - 1, 2) = Format(DateValue(O.Fields("fecha").Value), "dd/MM/yyyy")
                .TextMatrix(.Rows - 1, 3) = O.Fields("estado").Value
                .TextMatrix(.Rows - 1, 5) = O.Fields("cliente").Value
                .TextMatrix(.Rows - 1, 6) = O.Fields("NOMBRE").Value
                .TextMatrix(.Rows - 1, 7) = Format(O.Fields("TSUBTOTALSINIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 8) = Format(O.Fields("TSUBTOTALCONIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 9) = Format(O.Fields("TRANSPORTE").Value, "0.00")
                .TextMatrix(.Rows - 1, 10) = Format(O.Fields("IVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 11) = Format(O.Fields("TVALORIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 12) = Format(O.Fields("TTOTAL").Value, "0.00")
                .TextMatrix(.Rows - 1, 13) = O.Fields("RETENCIONIMPUESTO").Value
                .TextMatrix(.Rows - 1, 14) = O.Fields("RETENCIONIVA").Value
                O.MoveNext()
            Loop
            .Visible = True
            O.Close()
            Cn.Close()
        End With
    End Sub
End Class
