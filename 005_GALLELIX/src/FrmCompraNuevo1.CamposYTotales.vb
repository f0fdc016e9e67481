' Purchase entry screen logic: F1 lookups, per-key editing of the item grid, recalculation of
' purchase totals, retentions and payment split, checks for duplicate retention numbers and
' unknown product codes, and a list of the current supplier's earlier purchases. Each edit of a
' quantity, price or percentage field calls Totales, so the totals and the cash or credit amount
' are rebuilt from the grid and the text boxes on every change. Grid g holds warehouse code in
' column 0, product code in column 1, quantity in column 3, unit price in column 4, line amount in
' column 5, and a "*" in column 7 for taxed lines. F1 lookups go through PresentarLista and then
' read the chosen code from CodigoSeleccionado, which is empty when nothing is picked.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Image
Partial Public Class FrmCompraNuevo1
    Inherits System.Windows.Forms.Form

    Private Sub txtcodret_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodret.KeyDown
        ' Enter is turned into Tab so the user can move through the fields with the keyboard; the
        ' same pattern is used by the other KeyDown handlers below.
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
        Dim cp As String = ""
        If e.KeyCode = Keys.F1 Then

            ' The percentage is joined to the concept as text, so the conversion has to match the
            ' database engine: CSTR for Access, CAST for the others.
            If TipoBase = "ACCESS" Then
                cp = "CSTR(porcentaje)"
            Else
                cp = "CAST(porcentaje AS NVARCHAR(10))"
            End If
            PresentarLista("select codigo," & cp & " +'%-> ' +concepto from TablaRetencionesRenta order by codigo", "CODIGO   |  CONCEPTO                                                                                                                ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtcodret.Text = CodigoSeleccionado
                Dim cone As New ADODB.Connection
                cone.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                cone.Open(NombreCONEXION & NombreBD & contraseñabd)
                Dim rs As New ADODB.Recordset
                ' The chosen row is read again to fill in its percentage. Setting
                ' txtporcrenta.Text raises its TextChanged, which runs Totales, so the income
                ' retention is recalculated at once.
                rs.Open("select * from TablaRetencionesRenta where codigo='" & Replace(txtcodret.Text, "'", "''") & "'", cone)
                If rs.EOF = False Then
                    txtporcrenta.Text = Convert.ToString(rs.Fields("porcentaje").Value, Globalization.CultureInfo.InvariantCulture)
                    ' Val reads only "." as the decimal separator, so the Text assignment above
                    ' uses the invariant culture. Under a comma culture, 8.5 still becomes "8.5",
                    ' Val gives 8.5, and the values match.
                    If Val(txtporcrenta.Text) <> rs.Fields("porcentaje").Value Then
                        ' If the value does not match, the code is cleared but the percentage that
                        ' was already written stays in the box.
                        MsgBox("porcentaje de Retencion no corresponde a este codigo", MsgBoxStyle.Critical, "Error")
                        txtcodret.Text = ""
                    End If
                End If
                rs.Close()
                cone.Close()
                ' NumeroRetencion runs after every pick, including one where the code was just
                ' cleared.
                NumeroRetencion()
            End If
        End If
    End Sub

    Private Sub txtcodsust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodsust.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,concepto from TablaCodigosSustento order by codigo", "CODIGO   |  CONCEPTO                                                                                                                 ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtcodsust.Text = CodigoSeleccionado
            End If
        End If
    End Sub

    Private Sub TextBox19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbanco.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,BANCO from BANCOS order by BANCO", "CODIGO   |  BANCO                            ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtbanco.Text = CodigoSeleccionado
            End If
        End If
    End Sub
    Private Sub txtcontado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcontado.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtcontado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontado.KeyPress
        ' Only digits, '.', '-' and backspace get through. Any other key is replaced by the null
        ' char, which drops the keystroke.
        If InStr(1, "0123456789.-" & vbBack, e.KeyChar) = 0 Then
            e.KeyChar = vbNullChar
        End If
    End Sub

    Private Sub g_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles g.KeyPressEvent
        ' Backspace (8), Enter (13), Escape (27), '|' (124) and the apostrophe (39) are left to
        ' the grid and never written into a cell.
        If e.keyAscii <> 8 And e.keyAscii <> 13 And e.keyAscii <> 27 And e.keyAscii <> 124 And e.keyAscii <> 39 Then
            If g.Col <> 0 Then
                ' When cambio_de_columna is set, the first key replaces the cell text and clears
                ' the flag, so the later keys in the same cell are appended.
                If cambio_de_columna = True Then
                    g.Text = Chr(e.keyAscii)
                    cambio_de_columna = False
                Else
                    g.Text = g.Text & Chr(e.keyAscii)
                End If
            End If
        End If
        ' Totals are rebuilt on every key typed in column 3 or later, before the stock check
        ' below.
        If g.Col > 2 Then
            Totales()
            g.Focus()
        End If
        If g.Col = 3 Then
            Dim cone As New ADODB.Connection
            cone.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cone.Open(NombreCONEXION & NombreBD & contraseñabd)


            Dim rs As New ADODB.Recordset
            rs.Open("select * from PRODUCTOS where CODIGO='" & Replace(g.get_TextMatrix(g.Row, 1), "'", "''") & "' and cbodega='" & Replace(g.get_TextMatrix(g.Row, 0), "'", "''") & "'", cone)

            If rs.EOF = False Then
                ' The stock warning fires only when the product has a maximum above zero, so a
                ' zero maximum means no limit. Example: column 6 holds 40, the quantity is 15 and
                ' the maximum is 50, so 55 > 50 and the warning shows. The entry is kept anyway.
                If Val(g.get_TextMatrix(g.Row, 6)) + Val(g.get_TextMatrix(g.Row, 3)) > rs.Fields("maximo").Value And rs.Fields("maximo").Value > 0 Then
                    MsgBox("Producto con sobre stock " & vbNewLine & "lo maximo es -> " & rs.Fields("maximo").Value, MsgBoxStyle.Information, "ADVERTENCIA")
                    g.Focus()
                End If
            End If
            rs.Close()
            cone.Close()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds line amounts, subtotals, discount, VAT, total, both retentions and the cash or
    ''' credit amount from the grid and the percentage boxes.
    ''' </summary>
    Public Sub Totales()
        ' The grid stays hidden while many cells are rewritten, so it is not redrawn after each
        ' write.
        g.Visible = False
        Dim bvv As Object
        Dim vvacum As Double = 0
        Dim dato As Double
        Dim cantidad As Double = 0
        Dim vvacumiva0 As Double = 0
        For i = 1 To g.Rows - 1 'aqui va todos los totales
            cantidad = cantidad + Val(g.get_TextMatrix(i, 3))
            ' Line amount = quantity × unit price, kept as text with two decimals, e.g. 3 × 2.5
            ' gives "7.50".
            g.set_TextMatrix(i, 5, Format(Val(g.get_TextMatrix(i, 3)) * Val(g.get_TextMatrix(i, 4)), "0.00"))
            ' Lines marked "*" add to the taxed base vvacum; all other lines add to the zero-rate
            ' base vvacumiva0.
            If g.get_TextMatrix(i, 7) = "*" Then
                bvv = Math.Round(Val(g.get_TextMatrix(i, 5)), 2)
                vvacum = vvacum + Val(bvv)
            Else
                dato = Math.Round(Val(g.get_TextMatrix(i, 5)), 2)
                vvacumiva0 = vvacumiva0 + Val(dato)
            End If
        Next
        lblcant.Text = cantidad
        txtsubtotal.Text = Format(vvacum + vvacumiva0, "0.00")
        ' These are reset first because the two If blocks below only write a base that is nonzero;
        ' an empty base must show 0 and not the previous value.
        txtiva.Text = 0
        txtiva0.Text = 0
        txtdescuento.Text = 0
        ' The discount amount is taken from both bases, as the same percentage is taken off both
        ' bases below. For example, taxed 100, zero-rate 50 and 10% give discount 15.00, txtiva
        ' 90.00 and txtiva0 45.00.
        txtdescuento.Text = Format(Val(txtdescuentoporc.Text) * (vvacum + vvacumiva0) / 100, "0.00")
        If vvacum <> 0 Then
            txtiva.Text = Format(Val(vvacum) - Val(txtdescuentoporc.Text) * Val(vvacum) / 100, "0.00")
        End If
        If vvacumiva0 <> 0 Then
            txtiva0.Text = Format(Val(vvacumiva0) - Val(txtdescuentoporc.Text) * Val(vvacumiva0) / 100, "0.00")
        End If
        ' VAT is charged on the discounted taxed base plus TXTICE. Example: taxed base 90.00, ICE
        ' 0 and 12% give 10.80.
        txtvaloriva.Text = Format(((Val(txtiva.Text) + Val(TXTICE.Text)) * Val(txtivaporc.Text)) / 100, "0.00")
        ' Total = taxed base + zero-rate base + VAT + transport + ICE, e.g. 90 + 45 + 10.80 + 0 +
        ' 0 = 145.80.
        txttotal.Text = Format(Val(txtiva.Text) + Val(txtiva0.Text) + Val(txtvaloriva.Text) + Val(txttransporte.Text) + Val(TXTICE.Text), "0.00")
        g.Visible = True


        ' Income retention applies to both discounted bases minus baseimp2. Example: 135.00 with
        ' baseimp2 0 at 1% gives 1.35.
        txtvalorretrenta.Text = Format(((Val(txtiva.Text) + Val(txtiva0.Text) - Val(baseimp2.Text)) * (Val(txtporcrenta.Text) / 100)), "0.00")

        ' VAT retention applies to the VAT minus valoriva2. Example: 10.80 at 30% gives 3.24.
        txtvalorretiva.Text = Format(((Val(txtvaloriva.Text) - Val(valoriva2.Text)) * (Val(txtporciva.Text) / 100)), "0.00")
        If cmbtipopago.Text = "CONTADO" Then
            If txttipoflujo.Text = "" Then
                ' When the flow type is empty, it is filled from the default stored in the
                ' registry settings under DATOSBASICOS.
                txttipoflujo.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CTIPOFLUJO", "")
            End If
            cmbplazo.Text = 0
            txtcredito.Text = 0
            txtcheque.Text = 0
            txtnumcheque.Text = ""
            txtbanco.Text = ""
            ' Cash due = total minus both pairs of retentions minus the advance. It is stored
            ' without Format, so the box can show more than two decimals.
            txtcontado.Text = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text) + Val(valorretrta2.Text) + Val(valorretiva2.Text)) - Val(txtanticipo.Text)
        End If
        If cmbtipopago.Text = "CREDITO" Then
            txttipoflujo.Text = ""
            txtcontado.Text = 0
            txtcheque.Text = 0
            txtnumcheque.Text = ""
            txtbanco.Text = ""
            ' Same formula as the cash case, but the amount goes to credit and the cash and cheque
            ' fields are zeroed.
            txtcredito.Text = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text) + Val(valorretrta2.Text) + Val(valorretiva2.Text)) - Val(txtanticipo.Text)
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 and shows the purchase that already uses it when the retention number is taken by
    ''' a purchase that is not deleted and has the same series. Otherwise returns 0.
    ''' </summary>
    Public Function VerificaRetencion() As Long
        VerificaRetencion = 0
        ' A blank or zero number is not checked. Val also drops leading zeros, so "00012" is
        ' looked up as '12'.
        If Val(txtnumret.Text) = 0 Then Exit Function
        Dim cone As New ADODB.Connection
        cone.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cone.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        ' The series comes from a registry key named after DIRECTORIOACTUAL, with "001-001-" as
        ' the default.
        rs.Open("select * from INGRESOCAB where estado<>'ELIMINADO' and numeroretencion='" & Val(txtnumret.Text) & "' and serieret='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-") & "'", cone)
        If rs.EOF = False Then
            VerificaRetencion = 1
            MsgBox("Numero de Retencion existente en la compra [" & rs.Fields("refingreso").Value & "]    " & rs.Fields("facturaproveedor").Value & " ingrese otro numero", MsgBoxStyle.Critical, "Informacion")

        End If
        rs.Close()
        cone.Close()

    End Function
    ''' <summary>
    ''' Returns 1 for the first grid row whose product code is not found, and moves the focus to
    ''' that row. Returns 0 when every non-blank code exists. The connection is closed on each way
    ''' out.
    ''' </summary>
    Public Function VerSiExisteCodigo() As Long
        VerSiExisteCodigo = 0
        Dim cone As New ADODB.Connection
        cone.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cone.Open(NombreCONEXION & NombreBD & contraseñabd)

        For i = 1 To g.Rows - 1
            ' A code that contains an apostrophe is reported as missing without any lookup, so the
            ' query below is only built from codes without quotes.
            If InStr(1, g.get_TextMatrix(i, 1), "'") <> 0 Then
                VerSiExisteCodigo = 1
                MsgBox("Codigo no existe->" & g.get_TextMatrix(i, 1), MsgBoxStyle.Information, "INFORMACION")
                cone.Close()
                g.Row = i
                g.Focus()
                Exit Function
            End If

        ' Blank rows are skipped, so empty grid lines do not count as missing codes.
        If Trim(g.get_TextMatrix(i, 1)) <> "" Then

                Dim rs As New ADODB.Recordset
                rs.Open("select codigo from productos where codigo='" & g.get_TextMatrix(i, 1) & "'", cone)
                If rs.EOF = True Then
                    VerSiExisteCodigo = 1
                    MsgBox("Codigo no existe->" & g.get_TextMatrix(i, 1), MsgBoxStyle.Information, "INFORMACION")
                    rs.Close()
                    cone.Close()
                    g.Row = i
                    g.Focus()
                    Exit Function
                End If
                rs.Close()
            End If
        Next
        cone.Close()
    End Function
    Public Sub ImprimirRetencion()

    End Sub

    Public Sub ImprimirAsientoContableCompraVenta(ByVal compr, ByVal num, ByVal valor)

    End Sub
    Private Sub txtporcrenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtporcrenta.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtporcrenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtporcrenta.TextChanged
        Totales()
    End Sub
    Private Sub txtporciva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtporciva.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub txtporciva_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtporciva.TextChanged
        Totales()
        NumeroRetencion()
    End Sub

    Private Sub txtdescuentoporc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdescuentoporc.TextChanged
        Totales()
    End Sub

    Private Sub txtivaporc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtivaporc.TextChanged
        Totales()
    End Sub

   Private Sub txtnum1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnum1.DoubleClick
        Dim bc As Long
        bc = Val(txtnum1.Text)
        ' Double-click adds one and pads to at least three digits: "007" becomes "008", an empty
        ' box becomes "001", and "999" becomes "1000".
        txtnum1.Text = Format(bc + 1, "000")
    End Sub
    Private Sub txtnum1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnum1.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub txtnum2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnum2.DoubleClick
        Dim bc As Long
        bc = Val(txtnum2.Text)
        txtnum2.Text = Format(bc + 1, "000")
    End Sub
    Private Sub txtnum2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnum2.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub txtnum3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnum3.KeyDown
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

    Private Sub txttelf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttelf.TextChanged

    End Sub

    Private Sub txtautoriza_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtautoriza.DoubleClick

        ' Builds the authorization text from the date as two-digit day, two-digit month and
        ' four-digit year, then a fixed "01", the RUC, a fixed "2", the three document number
        ' parts, and a fixed letter suffix.
        Dim datoaut As String = Format(dtfecha.Value.Day, "00") & Format(Month(dtfecha.Value), "00") & Year(dtfecha.Value) & "01" & txtruc.Text & "2" & txtnum1.Text & txtnum2.Text & txtnum3.Text & "ABCDEFGHIJ"
        txtautoriza.Text = datoaut
    End Sub
    Private Sub txtautoriza_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtautoriza.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub


    Private Sub cmbplazo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbplazo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub txtcredito_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcredito.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Button5 shows the tab control; Buttons 6 to 9 hide it again.
        tabcontrol.Visible = True
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        tabcontrol.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        tabcontrol.Visible = False
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        tabcontrol.Visible = False
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        tabcontrol.Visible = False

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        Presentarcompras("")

    End Sub

    Private Sub g1_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub g1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub



    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Call presentarcompraproveedor()

    End Sub
    ''' <summary>
    ''' Fills DataGridView2 with the purchases of the supplier in txtproveedor, newest reference
    ''' first.
    ''' </summary>
    Public Sub presentarcompraproveedor()

        Dim TCABCOMPRA As String = "ingresocab"
        Dim TDETCOMPRA As String = "ingresodet"

        ' The document type picks the header and detail tables. Any other type keeps the initial
        ' invoice tables.
        Select Case cmbtipodoc.Text

            Case "FACTURA"
                TCABCOMPRA = "ingresocab"
                TDETCOMPRA = "ingresodet"

            Case "NVENTA"
                TCABCOMPRA = "ingresonvcab"
                TDETCOMPRA = "ingresonvdet"

            Case "NENTREGA"
                TCABCOMPRA = "ingresonecab"
                TDETCOMPRA = "ingresonedet"

            Case "LCOMPRA"
                TCABCOMPRA = "lcompracab"
                TDETCOMPRA = "lcompradet"

        End Select
        With DataGridView2
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim MiConexion As New OleDb.OleDbConnection
            MiConexion.ConnectionString = NombreCONEXION & NombreBD & contraseñabd
            Dim MiDataSet As New DataSet
            Dim MiDataTable As New DataTable
            Dim rs As New ADODB.Recordset
            ' The query returns 16 columns. Widths are set below for 0–14 only, so column 15 keeps
            ' its default width, while all 16 get headers.
            Dim SelectSQL As String = "SELECT cab.refingreso,DESCRIPCION, FECHA, cab.ESTADO, FACTURAPROVEEDOR, PROVEEDOR," & _
                  "NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA,cab.serieret + cab.NUMERORETENCION From " & TCABCOMPRA & " cab,PROVEEDORES p " & _
                  "Where cab.PROVEEDOR=p.RUC and cab.proveedor=? " & _
                       "ORDER BY cab.REFINGRESO DESC; "
            Dim MiDataAdapter As New OleDb.OleDbDataAdapter(SelectSQL, MiConexion)
            ' OLE DB placeholders are positional, so this value fills the single ? and the
            ' "@proveedor" name plays no part.
            MiDataAdapter.SelectCommand.Parameters.AddWithValue("@proveedor", txtproveedor.Text)
            MiConexion.Open()
            MiDataAdapter.Fill(MiDataTable)
            .DataSource = MiDataTable
            MiConexion.Close()
            .Columns(0).Width = 100
            .Columns(1).Width = 100
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100
            .Columns(6).Width = 300
            .Columns(7).Width = 100
            .Columns(8).Width = 100
            .Columns(9).Width = 100
            .Columns(10).Width = 100
            .Columns(11).Width = 100
            .Columns(12).Width = 100
            .Columns(13).Width = 100
            .Columns(14).Width = 100
            .Columns(0).HeaderText = "REF"
            .Columns(1).HeaderText = "DESCRIPCION"
            .Columns(2).HeaderText = "FECHA"
            .Columns(3).HeaderText = "ESTADO"
            .Columns(4).HeaderText = "# FAC PROVEED."
            .Columns(5).HeaderText = "RUC PROVEEDOR"
            .Columns(6).HeaderText = "NOMBRE"
            .Columns(7).HeaderText = "SUBT. IVA 0%"
            .Columns(8).HeaderText = "SUBT. IVA %"
            .Columns(9).HeaderText = "TRANSPORTE"
            .Columns(10).HeaderText = "IVA %"
            .Columns(11).HeaderText = "IVA"
            .Columns(12).HeaderText = "TOTAL"
            .Columns(13).HeaderText = "RET IMPTO"
            .Columns(14).HeaderText = "RET IVA"
            .Columns(15).HeaderText = "NUM.RETENCION"
            .VirtualMode = True
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .Columns(1).HeaderCell.Style.BackColor = Color.GreenYellow

        End With
    End Sub
End Class
