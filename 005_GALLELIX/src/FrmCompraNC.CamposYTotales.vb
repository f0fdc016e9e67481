' Drives data entry on a purchase note form. Enter keys move focus, and F1 in code fields opens a
' lookup whose pick comes back through CodigoSeleccionado. Edits to the grid g or to the
' percentage boxes all lead into Totales. Totales reads every row of g and splits amounts into
' taxed and untaxed subtotals by the marker in column 7. It then writes discount, IVA,
' withholdings, total and the payment split back into text boxes, so those boxes are outputs that
' each call overwrites. VerificaRetencion and VerSiExisteCodigo return 1 after a warning and 0
' otherwise, while the remaining buttons list stored notes into g1 to g4 by date, supplier,
' reference range or product code.
Partial Public Class FrmCompraNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter advances focus as Tab would. F1 shows the retention code list, then reads the picked
    ''' code's row back and compares its porcentaje with the number already typed in txtporcrenta,
    ''' so a picked code is only kept when the two match. A code absent from the table is kept
    ''' without the check.
    ''' </summary>
    Private Sub txtcodret_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodret.KeyDown
        Dim conE As ADODB.Connection
        Dim res As ADODB.Recordset
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.F1 Then
            Call PresentarLista("select codigo,str(porcentaje)+'%-> ' +concepto from TablaRetencionesRenta order by codigo", "CODIGO   |  CONCEPTO                                                 ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtcodret.Text = CodigoSeleccionado
                conE = New ADODB.Connection
                conE.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                conE.Open(NombreCONEXION & NombreBD & contraseñabd)
                res = New ADODB.Recordset
                ' Quotes are doubled so a code containing an apostrophe still forms a valid SQL
                ' literal.
                res.Open("select * from TablaRetencionesRenta where codigo='" & Replace(txtcodret.Text, "'", "''") & "'", conE, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If res.EOF = False Then
                    ' With txtporcrenta at 2 and a picked code whose porcentaje is 1, the message
                    ' shows and txtcodret is cleared. txtporcrenta itself is left unchanged, so
                    ' the user must pick a code that fits it.
                    If Val(txtporcrenta.Text) <> res("porcentaje").Value Then
                        MsgBox("porcentaje de Retencion no corresponde a este codigo", vbCritical, "Error")
                        txtcodret.Text = ""
                    End If
                End If
                res.Close()
                conE.Close()
            End If
        End If
    End Sub

    Private Sub txtcodsust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodsust.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 fills the support code from the list; an empty pick leaves the previous text in
            ' place.
            Call PresentarLista("select codigo,concepto from TablaCodigosSustento order by codigo", "CODIGO   |  CONCEPTO                                             ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtcodsust.Text = CodigoSeleccionado
            End If
        End If
    End Sub

    Private Sub TextBox19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbanco.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Same lookup pattern for the bank: the list is ordered by bank name, but the box
            ' receives codigo.
            Call PresentarLista("select codigo,BANCO from BANCOS order by BANCO", "CODIGO   |  BANCO                            ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtbanco.Text = CodigoSeleccionado
            End If
        End If
    End Sub

    Private Sub txtcontado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcontado.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Only digits, '.', '-' and Backspace get through. Setting vbNullChar discards any other key.
    ''' </summary>
    Private Sub txtcontado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontado.KeyPress
        If InStr(1, "0123456789.-" & vbBack, e.KeyChar) = 0 Then
            e.KeyChar = vbNullChar
        End If
    End Sub

    Private Sub g_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles g.KeyPressEvent
        ' Keystrokes are appended to g's current cell here, except in column 0, which never takes
        ' typed text. Back, Return, Escape and character codes 124 and 39 are not appended.
        If (e.keyAscii <> Keys.Back) And (e.keyAscii <> Keys.Return) And (e.keyAscii <> Keys.Escape) And (e.keyAscii <> 124) And (e.keyAscii <> 39) Then
            If g.Col <> 0 Then
                g.Text = g.Text & Chr(e.keyAscii)
            End If
        End If
        ' While check1 is unchecked, column 3 is capped by column 6 on the same row. Typing 15
        ' where column 6 holds 10 shows the maximum and resets column 3 to 10. With check1
        ' checked, any quantity stands.
        If g.Col = 3 And Val(g.TextMatrix(g.Row, 3)) > Val(g.TextMatrix(g.Row, 6)) Then
            If check1.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                MsgBox("Stock no disponible, MAXIMO ->" & Val(g.TextMatrix(g.Row, 6)), vbInformation, "INFORMACION")
                g.TextMatrix(g.Row, 3) = Val(g.TextMatrix(g.Row, 6))
                Totales()
                g.Focus()
            End If

        End If

        ' Any edit past column 2 recomputes totals, so column 5 and the summary boxes follow each
        ' keystroke.
        If g.Col > 2 Then
            Totales()
            g.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes everything derived from g and the percentage boxes. Trace: row 1 has qty 2, price
    ''' 10, marked '*'; row 2 has qty 1, price 5, unmarked; discount 10, IVA 12, ICE and transport
    ''' 0, renta 2, IVA retention 30. This gives subtotal 25.00, discount 2.50, txtiva 18.00,
    ''' txtiva0 4.50, IVA 2.16, total 24.66, and withholdings 0.45 and 0.65, so cash is 24.66 less
    ''' 1.10.
    ''' </summary>
    Sub Totales()
        ' g stays hidden while its cells are rewritten and is shown again before the withholding
        ' step.
        g.Visible = False
        Dim sumaconiva As Double
        Dim sumasiniva As Double
        sumaconiva = 0
        Dim i As Object
        Dim total As Object
        Dim ST As Double
        Dim sumacant As Double
        ' Row 0 is the header, so data starts at 1; a grid with no data rows gives zero subtotals.
        For i = 1 To g.Rows - 1
            sumacant = sumacant + Val(g.TextMatrix(i, 3))
            ' Column 5 is rewritten as quantity times price, so a value typed there is replaced on
            ' the next recalculation.
            g.TextMatrix(i, 5) = Format(Val(g.TextMatrix(i, 3)) * Val(g.TextMatrix(i, 4)), "0.00")
            ' An asterisk in column 7 marks a taxed line, and every other value counts as untaxed.
            ' Each line is rounded to cents before it is summed.
            If g.TextMatrix(i, 7) = "*" Then
                total = Math.Round(Val(g.TextMatrix(i, 3)) * Val(g.TextMatrix(i, 4)), 2)
                sumaconiva = sumaconiva + Val(total)
            Else
                ST = Math.Round(Val(g.TextMatrix(i, 3)) * Val(g.TextMatrix(i, 4)), 2)
                sumasiniva = sumasiniva + Val(ST)
            End If
        Next
        lblcant.Text = sumacant
        txtsubtotal.Text = Format(sumaconiva + sumasiniva, "0.00")
        txtiva.Text = 0
        txtiva0.Text = 0
        txtdescuento.Text = 0
        ' The discount amount is taken on both subtotals. With taxed 100, untaxed 50 and 10%, this
        ' shows 15.00.
        txtdescuento.Text = Format(Val(txtdescuentoporc.Text) * (sumaconiva + sumasiniva) / 100, "0.00")
        If sumaconiva <> 0 Then
            ' txtiva and txtiva0 hold the two subtotals after the discount, not tax amounts. Each
            ' stays 0 when its subtotal is 0.
            txtiva.Text = Format(Val(sumaconiva) - Val(txtdescuentoporc.Text) * Val(sumaconiva) / 100, "0.00")
        End If
        If sumasiniva <> 0 Then
            txtiva0.Text = Format(Val(sumasiniva) - Val(txtdescuentoporc.Text) * Val(sumasiniva) / 100, "0.00")
        End If
        ' IVA is charged on the discounted taxed base plus ICE, and ICE is added again into the
        ' total along with transport.
        txtvaloriva.Text = Format((Val(txtiva.Text) + Val(TXTICE.Text)) * Val(txtivaporc.Text) / 100, "0.00")
        txttotal.Text = Format(Val(txtiva.Text) + Val(txtiva0.Text) + Val(txtvaloriva.Text) + Val(txttransporte.Text) + Val(TXTICE.Text), "0.00")
        g.Visible = True
        ' Income withholding uses both discounted bases, while IVA withholding is a percentage of
        ' the IVA amount. Both are rounded to cents.
        txtvalorretrenta.Text = Math.Round(((Val(txtiva.Text) + Val(txtiva0.Text)) * (Val(txtporcrenta.Text) / 100)), 2)
        txtvalorretiva.Text = Math.Round(Val(txtvaloriva.Text) * (Val(txtporciva.Text) / 100), 2)
        ' Each payment type zeroes the fields of the other; any other value of cmbtipopago leaves
        ' all payment fields as they are.
        If cmbtipopago.Text = "CONTADO" Then
            cmbplazo.Text = 0
            txtcredito.Text = 0
            txtcheque.Text = 0
            txtnumcheque.Text = ""
            txtbanco.Text = ""
            ' The cash amount is the total less both withholdings.
            txtcontado.Text = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text))
        End If
        If cmbtipopago.Text = "CREDITO" Then
            txtcontado.Text = 0
            txtcheque.Text = 0
            txtnumcheque.Text = ""
            txtbanco.Text = ""
            ' Credit gets the same net amount that the cash branch computes.
            txtcredito.Text = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text))
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 without touching the database when the number is blank or evaluates to 0. Returns
    ''' 1 after a warning when INGRESOCAB already holds that retention number. The caller must test
    ''' the result.
    ''' </summary>
    Function VerificaRetencion() As Long
        Dim con1 As ADODB.Connection
        Dim Res1 As ADODB.Recordset
        VerificaRetencion = 0
        If Val(txtnumret.Text) = 0 Then
            Exit Function
        End If
        con1 = New ADODB.Connection
        con1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        con1.Open(NombreCONEXION & NombreBD & contraseñabd)
        Res1 = New ADODB.Recordset
        ' Val turns the typed text into a number before it is quoted, so leading zeros and
        ' trailing text are dropped from the lookup value.
        Res1.Open("select * from INGRESOCAB where numeroretencion='" & Val(txtnumret.Text) & "'", con1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Res1.EOF = False Then
            VerificaRetencion = 1
            MsgBox("Numero de Retencion existente en la compra [" & Res1("refingreso").Value & "]    " & Res1("facturaproveedor").Value & " ingrese otro numero", vbCritical, "Informacion")
        End If
        Res1.Close()
        con1.Close()

    End Function

    ''' <summary>
    ''' Returns 1 on the first offending row, after selecting that row in g and focusing it;
    ''' otherwise returns 0. Blank codes are skipped, and with check1 checked, codes missing from
    ''' productos are accepted.
    ''' </summary>
    Function VerSiExisteCodigo() As Long
        Dim i As Object
        Dim con1 As New ADODB.Connection
        Dim Res1 As ADODB.Recordset
        VerSiExisteCodigo = 0
        con1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        con1.Open(NombreCONEXION & NombreBD & contraseñabd)
        For i = 1 To g.Rows - 1
            If check1.CheckState = System.Windows.Forms.CheckState.Unchecked Then

                ' While check1 is unchecked, a code containing an apostrophe is rejected before
                ' any query runs.
                If InStr(1, g.TextMatrix(i, 1), "'") <> 0 Then
                    VerSiExisteCodigo = 1
                    MsgBox("Codigo no existe->" & g.TextMatrix(i, 1), vbInformation, "INFORMACION")
                    ' Each early exit closes what it opened, because it skips the close at the end
                    ' of the loop.
                    con1.Close()
                    g.Row = i
                    g.Focus()
                    Exit Function
                End If
            End If
            If Trim(g.TextMatrix(i, 1)) <> "" Then
                Res1 = New ADODB.Recordset
                Res1.Open("select codigo from productos where codigo='" & Replace(g.TextMatrix(i, 1), "'", "''") & "'", con1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Res1.EOF = True Then
                    If check1.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                        VerSiExisteCodigo = 1
                        MsgBox("Codigo no existe->" & g.TextMatrix(i, 1), vbInformation, "INFORMACION")
                        Res1.Close()
                        con1.Close()
                        g.Row = i
                        g.Focus()
                        Exit Function
                    End If
                End If
                Res1.Close()
            End If
        Next
        con1.Close()
    End Function
    Sub ImpresionDeND()

    End Sub
    Private Sub txtporcrenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtporcrenta.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Each edit of a percentage box recomputes totals at once, partial input included.
    ''' </summary>
    Private Sub txtporcrenta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtporcrenta.TextChanged
        Totales()
    End Sub

    Private Sub txtporciva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtporciva.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtporciva_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtporciva.TextChanged
        Totales()
    End Sub

    Private Sub txtdescuentoporc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdescuentoporc.TextChanged
        Totales()
    End Sub

    Private Sub txtivaporc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtivaporc.TextChanged
        Totales()
    End Sub

    Private Sub txtnum1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnum1.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtnum2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnum2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtnum3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnum3.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtconcepto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtconcepto.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtconcepto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtconcepto.TextChanged

    End Sub

    Private Sub txtnombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnombre.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtdir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdir.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txttelf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttelf.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txttelf_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttelf.TextChanged

    End Sub

    Private Sub txtautoriza_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtautoriza.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cmbplazo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbplazo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtcredito_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcredito.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Button5 shows the TabControl; Button6 to Button9 each hide it.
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

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Filters are passed as placeholders with separate values. The date range is inclusive at
        ' both ends and uses only the date part of each picker.
        ListarNotas(g1, "fecha>=? and fecha<=?", dtdesde.Value.Date, dthasta.Value.Date)
    End Sub
    Private Sub g1_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g1.DblClick
        ' Column 0 of the clicked row is taken as the note number and handed to PresentarND as a
        ' Long.
        txtnumero.Text = g1.TextMatrix(g1.Row, 0)
        Call PresentarND(CLng(txtnumero.Text))
    End Sub
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ListarNotas(g2, "cab.proveedor=?", txtproveedor.Text)
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Reference bounds go through Val, so blank boxes become 0.
        ListarNotas(g3, "cab.refingreso>=? and cab.refingreso<=?", Val(txtdesde.Text), Val(txthasta.Text))
    End Sub


    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim numref As String
        Dim numret As String
        numref = "notadebitocab"
        numret = "notadebitodet"
        Dim res1 As ADODB.Recordset
        Dim con1 As ADODB.Connection
        ' Chooses the header and detail tables by document type; an unrecognised type keeps the
        ' FACTURA pair set above.
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                numref = "notadebitocab"
                numret = "notadebitodet"
            Case "NVENTA"
                numref = "notadebitonvcab"
                numret = "notadebitonvdet"
            Case "NENTREGA"
                numref = "notadebitonecab"
                numret = "notadebitonedet"
            Case "LCOMPRA"
                numref = "notadebitolccab"
                numret = "notadebitolcdet"
        End Select
        With g4
            ' Shrinks g4 to its header row before it is refilled.
            .Rows = 1

            con1 = New ADODB.Connection
            con1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            con1.Open(NombreCONEXION & NombreBD & contraseñabd)
            res1 = New ADODB.Recordset
            ' Header joins detail on refingreso and supplier on RUC, filtered by CODIGO equal to
            ' txtcodigo, with the newest reference first.
            res1.Open("SELECT cab.NUMERORETENCION,cab.refingreso, DESCRIPCION, fecha, cab.ESTADO, FACTURAPROVEEDOR, PROVEEDOR,NOMBRE, TSUBTOTALSINIVA, " & _
                      "TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & numref & " CAB," & numret & " DET,PROVEEDORES Where cab.PROVEEDOR=PROVEEDORES.RUC AND CODIGO='" & Replace(txtcodigo.Text, "'", "''") & "' AND cab.refingreso = det.refingreso " & _
                      "ORDER BY cab.REFINGRESO DESC; ", con1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            .FormatString = "REF  |DESCRIPCION                                                    | " & _
                    "FECHA        |ESTADO               | # FAC PROVEED.         |   RUC PROVEEDOR     |" & _
                    "NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | " & _
                    "TOTAL     | RET IMPTO | RET IVA  |NUM.RETENCION"
            .Visible = False
            While res1.EOF = False
                .Rows = .Rows + 1
                .TextMatrix(.Rows - 1, 0) = res1("refingreso").Value
                .TextMatrix(.Rows - 1, 1) = res1("descripcion").Value
                ' Dates are shown as day/month/year.
                .TextMatrix(.Rows - 1, 2) = Format(DateValue(res1("fecha").Value), "dd/MM/yyyy")
                .TextMatrix(.Rows - 1, 3) = res1("estado").Value
                .TextMatrix(.Rows - 1, 4) = res1("FACTURAPROVEEDOR").Value
                .TextMatrix(.Rows - 1, 5) = res1("PROVEEDOR").Value
                .TextMatrix(.Rows - 1, 6) = res1("NOMBRE").Value
                .TextMatrix(.Rows - 1, 7) = Format(res1("TSUBTOTALSINIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 8) = Format(res1("TSUBTOTALCONIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 9) = Format(res1("TRANSPORTE").Value, "0.00")
                .TextMatrix(.Rows - 1, 10) = Format(res1("IVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 11) = Format(res1("TVALORIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 12) = Format(res1("TTOTAL").Value, "0.00")
                .TextMatrix(.Rows - 1, 13) = res1("RETENCIONIMPUESTO").Value
                .TextMatrix(.Rows - 1, 14) = res1("RETENCIONIVA").Value
                .TextMatrix(.Rows - 1, 15) = res1("NUMERORETENCION").Value
                res1.MoveNext()
            End While
            .Visible = True
            res1.Close()
            con1.Close()
        End With
    End Sub

    ''' <summary>
    ''' Unlike the other lookups, this one clears CodigoSeleccionado and DescripcionSeleccionado
    ''' after copying them, so a later lookup cannot reuse an old pick.
    ''' </summary>
    Private Sub txtproveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            Call PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtproveedor.Text = CodigoSeleccionado
                txtnombreproveedor.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If

        End If
    End Sub
End Class
