' Drives the debit-note purchase form: F1 on a lookup field opens a pick list and copies the
' chosen code back, Enter moves focus to the next control, and Totales turns the item grid g plus
' the percentage fields into subtotals, discount, tax, withholdings and the payment split. Pick
' lists pass their result through the shared CodigoSeleccionado and DescripcionSeleccionado
' values, which each handler reads after PresentarLista returns. Every database step opens its own
' ADODB connection from NombreCONEXION, NombreBD and contraseñabd and closes it before leaving.
' VerificaRetencion and VerSiExisteCodigo return 1 to stop the caller and 0 to let it go on, and
' Button13 loads earlier notes for a product into g4.
Imports ADODB
Imports System.Data.SqlClient

Partial Public Class FrmCompraND
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On F1, after a code is picked, the code's stored porcentaje is read back and compared with
    ''' the rate already typed in txtporcrenta. For example, a rate of 1 against a code stored with
    ''' 2 shows the error and empties the code. If no row matches, the picked code is kept as it is.
    ''' </summary>
    Private Sub txtcodret_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodret.KeyDown
        Dim Op As ADODB.Connection
        Dim Rs As ADODB.Recordset
        If e.KeyCode = Keys.Return Then
            ' SendKeys turns Enter into Tab, so Enter moves to the next field; the same step is
            ' repeated in the KeyDown handlers below.
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,str(porcentaje)+'%-> ' +concepto from TablaRetencionesRenta order by codigo", "CODIGO   |  CONCEPTO                                                 ", NombreBD, contraseñabd)
            ' An empty CodigoSeleccionado means the list was closed without a choice, so the field
            ' is left unchanged.
            If CodigoSeleccionado <> "" Then
                txtcodret.Text = CodigoSeleccionado
                Op = New ADODB.Connection
                Op.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                Op.Open(NombreCONEXION & NombreBD & contraseñabd)
                Rs = New ADODB.Recordset
                ' Single quotes in the code are doubled so the value stays inside the SQL string
                ' literal.
                Rs.Open("select * from TablaRetencionesRenta where codigo='" & Replace(txtcodret.Text, "'", "''") & "'", Op, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not Rs.EOF Then
                    ' Val of an empty rate field is 0, so any code whose stored percentage is not
                    ' zero is rejected while the rate is blank.
                    If Val(txtporcrenta.Text) <> Rs.Fields("porcentaje").Value Then
                        MsgBox("porcentaje de Retencion no corresponde a este codigo", MsgBoxStyle.Critical, "Error")
                        txtcodret.Text = ""
                    End If
                End If
                ' The recordset is closed before the connection that owns it.
                Rs.Close()
                Op.Close()
            End If
        End If
    End Sub

    Private Sub txtcodsust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodsust.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,concepto from TablaCodigosSustento order by codigo", "CODIGO   |  CONCEPTO                                             ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtcodsust.Text = CodigoSeleccionado
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the bank field with the code picked from the BANCOS list, which is ordered by bank
    ''' name rather than by code.
    ''' </summary>
    Private Sub TextBox19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbanco.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,BANCO from BANCOS order by BANCO", "CODIGO   |  BANCO                            ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtbanco.Text = CodigoSeleccionado
            End If
        End If
    End Sub

    Private Sub txtcontado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcontado.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtcontado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontado.KeyPress
        ' Keeps only digits, the point, the minus sign and backspace; any other key is replaced by
        ' the null character so nothing is inserted. Repeated points still get through, and Val
        ' then reads only the leading number, so "1.2.3" counts as 1.2.
        If InStr(1, "0123456789.-" & vbBack, e.KeyChar) = 0 Then
            e.KeyChar = vbNullChar
        End If
    End Sub

    ''' <summary>
    ''' The grid has no cell editor, so each typed character is appended to the current cell by
    ''' hand. Backspace, Enter, Escape, the pipe and the apostrophe are never appended, and column 0
    ''' is never written to.
    ''' </summary>
    Private Sub g_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles g.KeyPressEvent
        If e.keyAscii <> 8 And e.keyAscii <> Keys.Return And e.keyAscii <> Keys.Escape And e.keyAscii <> Asc("|") And e.keyAscii <> Asc("'") Then
            If g.Col <> 0 Then
                g.Text = g.Text & Chr(e.keyAscii)
            End If
        End If
        ' Column 3 holds the quantity and column 6 the available stock. While check1 is unchecked,
        ' a quantity over stock is cut back to it: typing 12 against a stock of 10 shows the
        ' maximum and sets the cell to 10.
        If g.Col = 3 And Val(g.TextMatrix(g.Row, 3)) > Val(g.TextMatrix(g.Row, 6)) Then
            If check1.CheckState = CheckState.Unchecked Then
                MsgBox("Stock no disponible, MAXIMO ->" & Val(g.TextMatrix(g.Row, 6)), MsgBoxStyle.Information, "INFORMACION")
                g.TextMatrix(g.Row, 3) = Val(g.TextMatrix(g.Row, 6))
                Call Totales()
                g.Focus()
            End If
        End If

        ' Every key typed in column 3 or above recomputes the totals at once, so the figures
        ' follow the grid as the user types. After a stock cut in column 3, Totales runs a second
        ' time here.
        If g.Col > 2 Then
            Call Totales()
            g.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Per row, column 5 gets quantity (column 3) times price (column 4). The rounded product is
    ''' added to the taxed sum xsuma2 when column 7 holds "*", and to the zero-rate sum v otherwise.
    ''' Example: taxed 100.00 and zero-rate 50.00 with 10% discount and 12% tax give txtiva 90.00,
    ''' txtiva0 45.00, tax 10.80 and a total of 145.80 plus transport.
    ''' </summary>
    Sub Totales()
        Dim xvalor1 As Object, xsuma2 As Double, xsuma1 As Double, i As Object, xsum As Double, v As Double
        ' The grid is hidden while its cells are rewritten and shown again once the totals are
        ' set, which avoids a repaint for each cell.
        g.Visible = False
        xsuma2 = 0
        xsum = 0
        v = 0
        ' Row 0 is skipped, so only item rows from 1 upward are summed.
        For i = 1 To g.Rows - 1
            xsum = xsum + Val(g.TextMatrix(i, 3))
            ' The shown line total is formatted to two places, while the sums use Math.Round on
            ' each line, so the sums match the line values shown.
            g.TextMatrix(i, 5) = Format(Val(g.TextMatrix(i, 3)) * Val(g.TextMatrix(i, 4)), "0.00")
            If g.TextMatrix(i, 7) = "*" Then
                xvalor1 = Math.Round(Val(g.TextMatrix(i, 3)) * Val(g.TextMatrix(i, 4)), 2)
                xsuma2 = xsuma2 + Val(xvalor1)
            Else
                xsuma1 = Math.Round(Val(g.TextMatrix(i, 3)) * Val(g.TextMatrix(i, 4)), 2)
                v = v + Val(xsuma1)
            End If
        Next

        Me.lblcant.Text = xsum
        Me.txtsubtotal.Text = Format(xsuma2 + v, "0.00")
        ' Both bases start at 0 because the two lines below only overwrite a base whose sum is not
        ' zero.
        Me.txtiva.Text = 0
        Me.txtiva0.Text = 0

        Me.txtdescuento.Text = 0

        ' The discount shown is taken from both subtotals. For example, 10% on a taxed 100.00 and
        ' a zero-rate 50.00 gives 15.00.
        Me.txtdescuento.Text = Format(Val(txtdescuentoporc.Text) * (xsuma2 + v) / 100, "0.00")
        If xsuma2 <> 0 Then Me.txtiva.Text = Format(Val(xsuma2) - ((Val(txtdescuentoporc.Text) * Val(xsuma2)) / 100), "0.00")
        If v <> 0 Then Me.txtiva0.Text = Format(Val(v) - ((Val(txtdescuentoporc.Text) * Val(v)) / 100), "0.00")

        ' Tax is charged only on the discounted taxed base, never on the zero-rate base or on
        ' transport.
        Me.txtvaloriva.Text = Format(Val(Me.txtiva.Text) * Val(Me.txtivaporc.Text) / 100, "0.00")
        ' Transport is added to the total after tax, so it is not taxed.
        Me.txttotal.Text = Format(Val(Me.txtiva.Text) + Val(Me.txtiva0.Text) + Val(Me.txtvaloriva.Text) + Val(Me.txttransporte.Text), "0.00")
        g.Visible = True

        ' The income withholding applies to both discounted bases: 135.00 at 1% gives 1.35.
        Me.txtvalorretrenta.Text = Math.Round((Val(Me.txtiva.Text) + Val(Me.txtiva0.Text)) * (Val(Me.txtporcrenta.Text) / 100), 2)

        ' The tax withholding is a share of the tax amount itself: 10.80 at 30% gives 3.24.
        Me.txtvalorretiva.Text = Math.Round(Val(Me.txtvaloriva.Text) * (Val(Me.txtporciva.Text) / 100), 2)

        ' For cash payment the credit and cheque fields are cleared and the cash amount is the
        ' total less both withholdings, such as 145.80 - (1.35 + 3.24) = 141.21. Any payment type
        ' other than the two handled here leaves the payment fields untouched.
        If cmbtipopago.Text = "CONTADO" Then
            cmbplazo.Text = 0
            txtcredito.Text = 0
            txtcheque.Text = 0
            txtnumcheque.Text = ""
            txtbanco.Text = ""
            Me.txtcontado.Text = Val(Me.txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text))
        End If
        If cmbtipopago.Text = "CREDITO" Then
            Me.txtcontado.Text = 0
            txtcheque.Text = 0
            txtnumcheque.Text = ""
            txtbanco.Text = ""
            Me.txtcredito.Text = Val(Me.txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text))
        End If
    End Sub

    ''' <summary>
    ''' Returns 1, after a message naming the existing purchase, when the retention number is
    ''' already in INGRESOCAB, and 0 otherwise. A blank or zero number returns 0 without a query.
    ''' The number goes through Val first, so "00123" is looked up as '123'.
    ''' </summary>
    Function VerificaRetencion() As Long
        Dim op As ADODB.Connection
        Dim Rs1 As ADODB.Recordset
        VerificaRetencion = 0
        If Val(Me.txtnumret.Text) = 0 Then Exit Function
        op = New ADODB.Connection
        op.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        op.Open(NombreCONEXION & NombreBD & contraseñabd)
        Rs1 = New ADODB.Recordset
        Rs1.Open("select * from INGRESOCAB where numeroretencion='" & Val(Me.txtnumret.Text) & "'", op, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not Rs1.EOF Then
            VerificaRetencion = 1
            MsgBox("Numero de Retencion existente en la compra [" & Rs1.Fields("refingreso").Value & "]    " & Rs1.Fields("facturaproveedor").Value & " ingrese otro numero", MsgBoxStyle.Critical, "Informacion")
        End If
        Rs1.Close()
        op.Close()
    End Function

    ''' <summary>
    ''' Checks the grid rows in order and stops at the first bad code, returning 1, showing it and
    ''' moving the grid to that row; otherwise it returns 0. A code is bad if it holds an apostrophe
    ''' or is not in productos, and only while check1 is unchecked; blank codes are skipped. One
    ''' connection serves all rows and is closed on each way out.
    ''' </summary>
    Function VerSiExisteCodigo() As Long
        Dim Op As New ADODB.Connection
        Dim Rs As ADODB.Recordset
        Dim X As Object
        VerSiExisteCodigo = 0
        Op.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Op.Open(NombreCONEXION & NombreBD & contraseñabd)
        For X = 1 To g.Rows - 1
            If Me.check1.CheckState = CheckState.Unchecked Then
                ' A code with an apostrophe is refused before any query is built for it.
                If InStr(1, g.TextMatrix(X, 1), "'") <> 0 Then
                    VerSiExisteCodigo = 1
                    MsgBox("Codigo no existe->" & g.TextMatrix(X, 1), MsgBoxStyle.Information, "INFORMACION")
                    Op.Close()
                    g.Row = X
                    g.Focus()
                    Exit Function
                End If
            End If

            If Trim(g.TextMatrix(X, 1)) <> "" Then
                Rs = New ADODB.Recordset
                Rs.Open("select codigo from productos where codigo='" & Replace(g.TextMatrix(X, 1), "'", "''") & "'", Op, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Rs.EOF Then
                    If Me.check1.CheckState = CheckState.Unchecked Then
                        VerSiExisteCodigo = 1
                        MsgBox("Codigo no existe->" & g.TextMatrix(X, 1), MsgBoxStyle.Information, "INFORMACION")
                        Rs.Close()
                        Op.Close()
                        g.Row = X
                        g.Focus()
                        Exit Function
                    End If
                End If
                Rs.Close()
            End If

        Next X
        Op.Close()

    End Function

    Sub ImpresionDeND()

    End Sub

    Private Sub txtporcrenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtporcrenta.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The totals are recomputed on every change to a percentage field, so each keystroke in one
    ''' updates the figures at once.
    ''' </summary>
    Private Sub txtporcrenta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtporcrenta.TextChanged
        Call Totales()
    End Sub

    Private Sub txtporciva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtporciva.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtporciva_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtporciva.TextChanged
        Call Totales()
    End Sub


    Private Sub txtdescuentoporc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdescuentoporc.TextChanged
        Call Totales()
    End Sub

    Private Sub txtivaporc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtivaporc.TextChanged
        Call Totales()
    End Sub

    Private Sub txtnum1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnum1.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtnum2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnum2.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtnum3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnum3.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtconcepto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtconcepto.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtconcepto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtconcepto.TextChanged

    End Sub

    Private Sub txtnombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnombre.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtdir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdir.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txttelf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttelf.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txttelf_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttelf.TextChanged

    End Sub

    Private Sub txtautoriza_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtautoriza.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cmbplazo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbplazo.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtcredito_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcredito.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Button5 shows the tab control and Button9 hides it again.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.TabControl.Visible = True
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.TabControl.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.TabControl.Visible = False
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.TabControl.Visible = False
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.TabControl.Visible = False
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub g1_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.txtnumero.Text = Me.g1.TextMatrix(g1.Row, 0)
        Call PresentarND(Me.txtnumero.Text)
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Lists every debit note that holds the product code in txtcodigo, joined with its detail and
    ''' supplier, newest reference first. The join runs through the detail rows, so a note that has
    ''' the product on several lines appears once for each of them. Setting g4.Rows to 1 removes the
    ''' old rows and keeps only the first row.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim MyCnn As ADODB.Connection, Rs As ADODB.Recordset, tabla As String, tabla2 As String
        Dim tipodoc As String = Me.cmbtipodoc.Text

        tabla = "notadebitoNDcab" : tabla2 = "notadebitoNDdet"
        If tipodoc = "FACTURA" Then tabla = "notadebitoNDcab" : tabla2 = "notadebitoNDdet"
        g4.Rows = 1
        MyCnn = New ADODB.Connection
        MyCnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        MyCnn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Rs = New ADODB.Recordset
        Rs.Open("SELECT cab.NUMERORETENCION,cab.refingreso, DESCRIPCION, fecha, cab.ESTADO, FACTURAPROVEEDOR, PROVEEDOR,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & tabla & " CAB," & tabla2 & " DET,PROVEEDORES Where cab.PROVEEDOR=PROVEEDORES.RUC AND CODIGO='" & Replace(Me.txtcodigo.Text, "'", "''") & "' AND cab.refingreso = det.refingreso ORDER BY cab.REFINGRESO DESC; ", MyCnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        g4.FormatString = "REF  |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC PROVEED.         |   RUC PROVEEDOR     |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  |NUM.RETENCION"

        ' g4 stays hidden while the rows are added and is shown again after the last one.
        g4.Visible = False
        Do While Rs.EOF = False
            g4.Rows = g4.Rows + 1
            g4.TextMatrix(g4.Rows - 1, 0) = Rs.Fields("refingreso").Value
            g4.TextMatrix(g4.Rows - 1, 1) = Rs.Fields("descripcion").Value
            ' The stored date is parsed with DateValue and shown as day/month/year.
            g4.TextMatrix(g4.Rows - 1, 2) = Format(DateValue(Rs.Fields("fecha").Value), "dd/MM/yyyy")
            g4.TextMatrix(g4.Rows - 1, 3) = Rs.Fields("estado").Value
            g4.TextMatrix(g4.Rows - 1, 4) = Rs.Fields("FACTURAPROVEEDOR").Value
            g4.TextMatrix(g4.Rows - 1, 5) = Rs.Fields("PROVEEDOR").Value
            g4.TextMatrix(g4.Rows - 1, 6) = Rs.Fields("NOMBRE").Value
            g4.TextMatrix(g4.Rows - 1, 7) = Format(Rs.Fields("TSUBTOTALSINIVA").Value, "0.00")
            g4.TextMatrix(g4.Rows - 1, 8) = Format(Rs.Fields("TSUBTOTALCONIVA").Value, "0.00")
            g4.TextMatrix(g4.Rows - 1, 9) = Format(Rs.Fields("TRANSPORTE").Value, "0.00")
            g4.TextMatrix(g4.Rows - 1, 10) = Format(Rs.Fields("IVA").Value, "0.00")
            g4.TextMatrix(g4.Rows - 1, 11) = Format(Rs.Fields("TVALORIVA").Value, "0.00")
            g4.TextMatrix(g4.Rows - 1, 12) = Format(Rs.Fields("TTOTAL").Value, "0.00")
            g4.TextMatrix(g4.Rows - 1, 13) = Rs.Fields("RETENCIONIMPUESTO").Value
            g4.TextMatrix(g4.Rows - 1, 14) = Rs.Fields("RETENCIONIVA").Value
            g4.TextMatrix(g4.Rows - 1, 15) = Rs.Fields("NUMERORETENCION").Value
            Rs.MoveNext()
        Loop
        g4.Visible = True
        Rs.Close()
        MyCnn.Close()
    End Sub

    Private Sub txtproveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtproveedor.Text = CodigoSeleccionado
                txtnombreproveedor.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' F1 lists only the products of the current CODIGOBODEGA. The chosen code and description are
    ''' copied in, the shared selection values are emptied so the next lookup starts blank, and
    ''' PresentarProd then runs for the new code.
    ''' </summary>
    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select CODIGO,DESCRIPCION from PRODUCTOS WHERE CBODEGA='" & Replace(CODIGOBODEGA, "'", "''") & "' order by DESCRIPCION", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtcodigo.Text = CodigoSeleccionado
                txtdescripcionprod.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                Call PresentarProd()
            End If
        End If
    End Sub

    Private Sub txtcodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged

    End Sub
End Class
