' Keeps a sale's totals in step with the line-item grid g. Keystrokes in g edit cells, check
' quantity decimals, stock and minimum levels, and then call Totales. Totales recomputes each
' row's price and amount, then the subtotals, discount, tax, tip, withholdings and payment split;
' changes to the discount or tax percentage also run it. The grid columns used are 0 (matched
' against cbodega), 1 product code, 3 quantity, 4 unit price, 5 line amount, 6 stock, 7 "*" for
' taxed rows, 9 factor, 10 discount percent and 11 undiscounted price. VerSiExisteCodigo checks
' every grid code against PRODUCTOS, and presentarvtacliente lists the customer's earlier
' documents of the selected type.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms.DataGridView
Imports ADODB
Imports VB = Microsoft.VisualBasic


Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F1 opens a bank pick list through PresentarLista, and CodigoSeleccionado is read after it
    ''' returns. An empty value leaves txtbanco unchanged.
    ''' </summary>
    Private Sub TextBox19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbanco.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,BANCO from BANCOS order by BANCO", "CODIGO   |  BANCO                            ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtbanco.Text = CodigoSeleccionado
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so the cursor moves to the next field; the other KeyDown handlers
    ''' below follow the same pattern.
    ''' </summary>
    Private Sub txtcontado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcontado.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub txtcontado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontado.KeyPress
        ' Accepts only digits, decimal point, minus and backspace; any other key is
        ' dropped. Each keystroke is checked alone, not the whole text.
        If InStr(1, "0123456789.-" & vbBack, e.KeyChar) = 0 Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Runs on every key typed in the grid. Guards come first and may leave with no edit; then the
    ''' cell is updated, checked and the totals recomputed.
    ''' </summary>
    Private Sub g_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles g.KeyPressEvent
        ' An existing FACTURA or NVENTA being updated (button shows "Actualizar") cannot have its
        ' detail edited at all.
        If cmbtipodoc.Text = "FACTURA" Or cmbtipodoc.Text = "NVENTA" Then
            If Button1.Text = "Actualizar" Then
                MsgBox("No se puede modificar detalle de venta en facturas y notas de venta")
                Exit Sub
            End If
        End If

        ' Column 7, the taxed-row marker, is never edited by typing.
        If g.Col = 7 Then
            Exit Sub
        End If
        If cmbtipodoc.Text = "FACTURA" Then
            ' For FACTURA, any gne row whose column 0 cell is green blocks editing. This loop
            ' moves gne.Row and gne.Col as it checks.
            For i As Long = 1 To gne.Rows - 1 Step 1

                gne.Row = i
                gne.Col = 0

                If gne.CellBackColor = Color.Green Then
                    MsgBox("Se estan cargando notas de entrega a factura, imposible cambiar los valores de producto")
                    Exit Sub
                End If
            Next
        End If

        Dim inte As Long
        ' Backspace, Enter, Escape, "|" and apostrophe are not added to the cell, and columns 0
        ' and 6 never take typed text. When cambio_de_columna is True the first key replaces the
        ' cell, and later keys append. For example, cell "12" with the flag set becomes "5" after
        ' typing 5, then "50" after typing 0.
        If e.keyAscii <> 8 And e.keyAscii <> 13 And e.keyAscii <> 27 And e.keyAscii <> 124 And e.keyAscii <> 39 Then
            If g.Col <> 0 Then
                If g.Col <> 6 Then
                    If cambio_de_columna = True Then
                        g.Text = Chr(e.keyAscii)
                        cambio_de_columna = False
                    Else
                        g.Text = g.Text & Chr(e.keyAscii)
                    End If
                End If
            End If
            GuardaDatosPerdido()

        End If
        If g.Col = 3 Then
            ' Quantity may have at most two decimals. "1.234" has three characters after the
            ' point, so the cell is cleared and the handler leaves before recalculating.
            inte = InStr(g.Text, ".")
            If inte <> 0 Then
                Dim numuti As String
                numuti = Mid(g.Text, inte + 1, 20)
                If Len(numuti) > 2 Then
                    MsgBox("No se puede ingresar mas de 2 decimales en cantidad")
                    g.Text = ""
                    Exit Sub
                End If
            End If
        End If
        ' Typing in any column after 2 recalculates. Focus is restored because Totales hides and
        ' reshows the grid.
        If g.Col > 2 Then
            Totales()
            g.Focus()
        End If

        ' Typing in the price column marks column 12 with "DIG".
        If g.Col = 4 Then
            g.set_TextMatrix(g.Row, 12, "DIG")
        End If
        ' Warns when quantity times column 9 exceeds the stock in column 6. Proformas are exempt,
        ' and the check runs only while the CONTROLSTOCK setting is 1, which is the default. The
        ' quantity is then clamped to column 6 divided by the factor. For example, quantity 5,
        ' factor 1 and stock 3 set the quantity to 3; factor 12 and stock 24 set it to 2.
        If g.Col = 3 And Val(g.get_TextMatrix(g.Row, 3)) * Val(g.get_TextMatrix(g.Row, 9)) > Val(g.get_TextMatrix(g.Row, 6)) Then
            If cmbtipodoc.Text <> "PROFORMA" Then
                If Val(GetSetting(NOMBREINFACO, "PARAMETROS", "CONTROLSTOCK", "1")) = 1 Then
                    MsgBox("Stock no disponible, MAXIMO ->" & Val(g.get_TextMatrix(g.Row, 6)), MsgBoxStyle.Information, Me.Text)
                    g.set_TextMatrix(g.Row, 3, Val(g.get_TextMatrix(g.Row, 6)) / Val(g.get_TextMatrix(g.Row, 9)))
                    Totales()
                    g.Focus()
                End If
            End If


        End If
        ' Warns when the stock left after this quantity falls under the product's MINIMO, but only
        ' when MINIMO is above zero. For example, stock 10, quantity 8 and MINIMO 5 leave 2, so
        ' the message asks for 3 more. A connection is opened and closed on each keystroke in
        ' column 3.
        If g.Col = 3 Then
            Dim cnn As New ADODB.Connection
            cnn.CursorLocation = CursorLocationEnum.adUseClient
            cnn.Open(NombreCONEXION & NombreBD & contraseñabd)
            Dim Rec As New ADODB.Recordset
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = cnn
            cmd.CommandText = "select * from PRODUCTOS where CODIGO=? and cbodega=?"
            cmd.Parameters.Append(cmd.CreateParameter("codigo", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, g.get_TextMatrix(g.Row, 1)))
            cmd.Parameters.Append(cmd.CreateParameter("cbodega", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, g.get_TextMatrix(g.Row, 0)))
            Rec.Open(cmd, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            ' When no product row matches code and cbodega, nothing is shown, and the recordset
            ' and connection are still closed.
            If Rec.EOF = False Then
                If Val(g.get_TextMatrix(g.Row, 6)) - Val(g.get_TextMatrix(g.Row, 3)) < Rec.Fields("MINIMO").Value And Rec.Fields("MINIMO").Value > 0 Then
                    Dim Stk As Object
                    Dim mini As Object
                    mini = Val(g.get_TextMatrix(g.Row, 6)) - Val(g.get_TextMatrix(g.Row, 3))
                    Stk = Rec.Fields("MINIMO").Value - mini
                    MsgBox("Producto por debajo de lo minimo" & vbCrLf & "Ingrese en stock un minimo de " & Stk & vbCrLf & "Para alcancar el minimo establecido -> " & Rec.Fields("minimo").Value, MsgBoxStyle.Information, "ADVERTENCIA")
                    g.Focus()
                End If
            End If
            Rec.Close()
            cnn.Close()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds every row's price and amount, then all document totals and the payment fields, from
    ''' the grid and the percentage text boxes. Val turns blank or non-numeric text into 0.
    ''' </summary>
    Public Sub Totales()
        ' The grid stays hidden while its cells are rewritten and is shown again before the
        ' withholdings are computed.
        g.Visible = False
        Dim porciva As Double
        Dim porcdesc As Double
        Dim Valor As Double
        Dim valcant As Object
        Dim cantidad As Double
        Dim subtotal As Double = 0
        Dim subtiva As Double = 0
        Dim subtiva0 As Double = 0
        Dim subcant As Double = 0
        Dim i As Long
        For i = 1 To g.Rows - 1 Step 1
            porciva = Val(g.get_TextMatrix(i, 11))
            porcdesc = Val(g.get_TextMatrix(i, 10))
            ' With a discount percent in column 10, the price in column 4 becomes column 11 less
            ' that percent, at three decimals. For example, 10 with 15% gives 8.5. Without a
            ' discount, column 11 copies column 4, so it keeps the undiscounted price for later
            ' discount edits.
            If porcdesc <> 0 Then
                Dim A As Double
                A = Format((porciva - (porciva * (porcdesc / 100))), "0.000")
                g.set_TextMatrix(i, 4, A)
            Else
                g.set_TextMatrix(i, 11, Val(g.get_TextMatrix(i, 4)))
            End If
            subcant = subcant + Val(g.get_TextMatrix(i, 3))
            ' The line amount is quantity times price at three decimals. Rows marked "*" add to
            ' the taxed subtotal and all others to the zero-rate subtotal.
            g.set_TextMatrix(i, 5, Format(Val(g.get_TextMatrix(i, 3)) * Val(g.get_TextMatrix(i, 4)), "0.000"))
            If g.get_TextMatrix(i, 7) = "*" Then
                valcant = Format(Val(g.get_TextMatrix(i, 3)) * Val(g.get_TextMatrix(i, 4)), "0.000")

                subtiva = subtiva + Val(valcant)
            Else
                cantidad = Format(Val(g.get_TextMatrix(i, 3)) * Val(g.get_TextMatrix(i, 4)), "0.000")
                subtiva0 = subtiva0 + Val(cantidad)
            End If
        Next
        lblcant.Text = subcant
        txtsubtotal.Text = Format(subtiva + subtiva0, "0.00")
        txtiva.Text = 0
        txtiva0.Text = 0
        txtdescuento.Text = 0
        ' The document discount percentage is applied to each subtotal separately. txtiva and
        ' txtiva0 then hold the net subtotals after discount. For example, a taxed subtotal of 100
        ' with 10% gives a discount of 10.00 and a net of 90.00.
        txtdescuento.Text = Format(Val(txtdescuentoporc.Text) * subtiva / 100, "0.00")
        TXTDESC0.Text = Format(Val(txtdescuentoporc.Text) * subtiva0 / 100, "0.00")
        If subtiva <> 0 Then
            txtiva.Text = Format(Val(subtiva) - Format((Val(txtdescuentoporc.Text) * Val(subtiva) / 100), "0.00"), "0.00")
        End If
        If subtiva0 <> 0 Then
            txtiva0.Text = Format(Val(subtiva0) - Format((Val(txtdescuentoporc.Text) * Val(subtiva0) / 100), "0.00"), "0.00")
        End If
        ' Tax is the taxed net times txtivaporc. For example, 90.00 at 12 gives 10.80.
        txtvaloriva.Text = Format(Val(txtiva.Text) * Val(txtivaporc.Text) / 100, "0.00")

        Dim propin As Double
        ' The tip is a percentage of both net subtotals combined, rounded to two decimals.
        propin = (Val(txtiva.Text) + Val(txtiva0.Text)) * (Val(txtpropinaporcentaje.Text) / 100)
        txtpropina.Text = Math.Round(propin, 2)
        ' The total includes the tip just recomputed above.
        txttotal.Text = Format(Val(txtiva.Text) + Val(txtpropina.Text) + Val(txtiva0.Text) + Val(txtvaloriva.Text) + Val(txttransporte.Text), "0.00")
        g.Visible = True

        ' Income withholding uses both net subtotals and txtporcrenta. Tax withholding uses the
        ' tax amount and txtporciva.
        txtvalorretrenta.Text = Math.Round((Val(txtiva.Text) + Val(txtiva0.Text)) * (Val(txtporcrenta.Text) / 100), 2)
        txtvalorretiva.Text = Math.Round(Val(txtvaloriva.Text) * (Val(txtporciva.Text) / 100), 2)
        ' CONTADO puts the whole payable amount (total less both withholdings less advance) into
        ' txtcontado and clears the credit and cheque fields. A blank flow type is filled from the
        ' saved VTIPOFLUJO setting.
        If cmbtipopago.Text = "CONTADO" Then
            If txttipoflujo.Text = "" Then
                txttipoflujo.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "VTIPOFLUJO", "")
            End If
            cmbplazo.Text = 0
            txtcredito.Text = 0
            txtcheque.Text = 0
            txtnumcheque.Text = ""
            txtbanco.Text = ""
            txtcontado.Text = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text)) - Val(txtanticipo.Text)

        End If
        ' CREDITO moves the same payable amount into txtcredito and clears the flow type.
        ' COMBINADO leaves the split fields as the user set them.
        If cmbtipopago.Text = "CREDITO" Then
            txttipoflujo.Text = ""
            txtcontado.Text = 0
            txtcheque.Text = 0
            txtnumcheque.Text = ""
            txtbanco.Text = ""
            txtcredito.Text = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text)) - Val(txtanticipo.Text)
        End If
        If cmbtipopago.Text = "COMBINADO" Then

        End If
        Dim desccab As Double
        Dim icona As Double
        ' The label shows the total line discount, the sum of (column 11 minus column 4) times
        ' quantity. For example, 10 and 8.5 with quantity 2 give 3.00.
        For i = 1 To g.Rows - 1
            desccab = (Val(g.get_TextMatrix(i, 11)) - Val(g.get_TextMatrix(i, 4))) * Val(g.get_TextMatrix(i, 3))
            icona = icona + desccab
        Next
        lbldescuento.Text = "Desc:" & Format(icona, "0.00")
    End Sub
    ''' <summary>
    ''' Returns 1 at the first row whose product code is rejected, after showing a message and
    ''' selecting that row. Otherwise it returns the default 0. Rows with a blank code are skipped,
    ''' and the connection is closed on every exit path.
    ''' </summary>
    Function VerSiExisteCodigo() As Long
        Dim cnn As New ADODB.Connection
        cnn.CursorLocation = CursorLocationEnum.adUseClient
        cnn.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim Rec As ADODB.Recordset
        Dim i
        For i = 1 To g.Rows - 1
            ' A code containing an apostrophe is rejected without querying the database.
            If InStr(1, g.get_TextMatrix(i, 1), "'") <> 0 Then
                VerSiExisteCodigo = 1
                MsgBox("Codigo no existe->" & g.get_TextMatrix(i, 1), MsgBoxStyle.Information, Me.Text)
                cnn.Close()
                g.Row = i
                g.Focus()
                Exit Function
            Else
                If Trim(g.get_TextMatrix(i, 1)) <> "" Then
                    Rec = New Recordset
                    Dim cmd As New ADODB.Command
                    cmd.ActiveConnection = cnn
                    cmd.CommandText = "select codigo from productos where codigo=? and cbodega=?"
                    cmd.Parameters.Append(cmd.CreateParameter("codigo", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, g.get_TextMatrix(i, 1)))
                    cmd.Parameters.Append(cmd.CreateParameter("cbodega", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, g.get_TextMatrix(i, 0)))
                    Rec.Open(cmd, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                    If Rec.EOF Then
                        VerSiExisteCodigo = 1
                        MsgBox("Codigo no existe->" & g.get_TextMatrix(i, 1), MsgBoxStyle.Information, Me.Text)
                        Rec.Close()
                        cnn.Close()
                        g.Row = i
                        g.Focus()
                        Exit Function
                    Else

                    End If
                    Rec.Close()
                End If
            End If

        Next

        cnn.Close()
    End Function

    Sub ImprimirAsientoContableCompraVenta(ByVal compr, ByVal num, ByVal valor)
    End Sub

    ''' <summary>
    ''' Every edit to the discount percentage, and below to the tax percentage, recalculates the
    ''' totals at once.
    ''' </summary>
    Private Sub txtdescuentoporc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdescuentoporc.TextChanged
        Totales()
    End Sub

    Private Sub txtivaporc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtivaporc.TextChanged

        Totales()
    End Sub

    Private Sub txtconcepto_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtconcepto.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtconcepto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtconcepto.TextChanged

    End Sub

    Private Sub txtnombre_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnombre.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtdir_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdir.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txttelf_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttelf.KeyDown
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


    ''' <summary>
    ''' Button5 shows the tab panel; Button6 through Button9 hide it.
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

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        PresentarVentas()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        presentarvtacliente()
    End Sub
    ''' <summary>
    ''' Fills DataGridView2 with the current customer's documents of the type chosen in cmbtipodoc.
    ''' An unlisted type falls back to the egresocab table.
    ''' </summary>
    Public Sub presentarvtacliente()

        Dim cab As String = "egresocab"
        Dim det As String = "egresodet"

        Select Case cmbtipodoc.Text
            Case "FACTURA"
                cab = "egresocab"
                det = "egresodet"
            Case "NVENTA"
                cab = "notaventacab"
                det = "notaventadet"
            Case "NENTREGA"
                cab = "notaentregacab"
                det = "notaentregadet"
            Case "PROFORMA"
                cab = "proformacab"
                det = "proformadet"
        End Select

        Dim grid As DataGridView = DataGridView2

        grid.VirtualMode = False
        grid.ForeColor = Color.Black
        Dim conec As System.Data.OleDb.OleDbConnection
        Dim comando As System.Data.OleDb.OleDbDataAdapter
        Dim mitabla As DataTable
        Dim conjunto As DataSet
        conec = New OleDb.OleDbConnection()
        conec.ConnectionString = NombreCONEXION & NombreBD & contraseñabd
        conjunto = New DataSet
        mitabla = New DataTable

        ' The table name comes only from the fixed choices above, and the customer RUC is a
        ' positional OleDb parameter taken from txtproveedor. Rows marked 'SALDO INICIAL' are
        ' excluded, and the newest reference comes first.
        comando = New OleDb.OleDbDataAdapter("SELECT cab.refegreso, DESCRIPCION, FECHA, cab.ESTADO, cliente,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & cab & " cab,clientes c Where cab.descripcion<>'SALDO INICIAL' AND cab.cliente=c.RUC and cab.cliente=? ORDER BY cab.REFeGRESO DESC; ", conec)
        comando.SelectCommand.Parameters.AddWithValue("?", txtproveedor.Text)

        conec.Open()
        comando.Fill(mitabla)
        grid.DataSource = mitabla

        conec.Close()
        ' Widths and headers by index assume the 14 columns of the SELECT in that exact order.
        ' Changing the column list means updating indexes 0 to 13.
        grid.Columns(0).Width = 100
        grid.Columns(1).Width = 100
        grid.Columns(2).Width = 100
        grid.Columns(3).Width = 100
        grid.Columns(4).Width = 100
        grid.Columns(5).Width = 300
        grid.Columns(6).Width = 100
        grid.Columns(7).Width = 100
        grid.Columns(8).Width = 100
        grid.Columns(9).Width = 100
        grid.Columns(10).Width = 100
        grid.Columns(11).Width = 100
        grid.Columns(12).Width = 100
        grid.Columns(13).Width = 100

        grid.Columns(0).HeaderText = "REF"
        grid.Columns(1).HeaderText = "DESCRIPCION"
        grid.Columns(2).HeaderText = "FECHA"
        grid.Columns(3).HeaderText = "ESTADO"
        grid.Columns(4).HeaderText = "RUC CLIENTE"
        grid.Columns(5).HeaderText = "NOMBRE"
        grid.Columns(6).HeaderText = "SUBT. IVA 0%"
        grid.Columns(7).HeaderText = "SUBT. IVA %"
        grid.Columns(8).HeaderText = "TRANSPORTE"
        grid.Columns(9).HeaderText = "IVA %"
        grid.Columns(10).HeaderText = "IVA"
        grid.Columns(11).HeaderText = "TOTAL"
        grid.Columns(12).HeaderText = "RET IMPTO"
        grid.Columns(13).HeaderText = "RET IVA"


        grid.VirtualMode = True
        grid.AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
        grid = Nothing
    End Sub

End Class
