''' <summary>
''' Collection of card sales (cobro de tarjeta): the card's sales not yet accredited, the ones the
''' bank paid marked, one entry CBTAR-&lt;diario&gt; (bank the net, commission and its VAT, the
''' card issuer's withholdings, against the card's account) and the sales marked as accredited
''' (tarjetapagada, fechacobrotarjeta, numdiario, numdocumento, comtarjetadig, comivadig), as the
''' sale and the purchase of the commission (card receipt F1) read them.
''' </summary>
Public Class FrmClixCobrarTarj

    Private Sub FrmClixCobrarTarj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        ' The collection date defaults to today and later becomes the entry's date and its period.
        dtfecha.Value = Date.Today
        ' After Cobrar the sale's columns, read only, then what the bank keeps of it, editable.
        For Each titulo As String In {"Factura", "Fecha", "Cliente", "Valor", "Comision", "IVA comision", "Ret. renta", "Ret. IVA"}
            ' Add returns the new index; with the mark column at 0 the titles take indexes 1 to 8,
            ' which is why the limits are 4 for read-only and 3 for the wider columns.
            Dim columna As Integer = g.Columns.Add(titulo, titulo)
            g.Columns(columna).ReadOnly = columna <= 4
            g.Columns(columna).Width = If(columna <= 3, 110, 75)
        Next
    End Sub

    Private Sub txttarjeta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttarjeta.KeyDown
        If e.KeyCode <> Keys.F1 Then Exit Sub
        ' The list shows the card name twice, so the text box receives the name, the key that
        ' sales and tarjetas are matched on.
        ElegirEnLista(txttarjeta, "select nombre,nombre as tarjeta from tarjetas order by nombre", "TARJETA                     |TARJETA                     ", NombreBD, contraseñabd)
        CargarVentas()
    End Sub

    Private Sub txtbanco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbanco.KeyDown
        If e.KeyCode <> Keys.F1 Then Exit Sub
        ElegirEnLista(txtbanco, "select codigo,banco from bancos order by codigo", "CODIGO        |BANCO                              ", NombreBD, contraseñabd, lblbanco)
        ' The bank's ledger account becomes the debit line of the entry.
        txtcuentabanco.Text = TextoDe(BaseEmpresa(), "select cuenta from bancos where codigo=?", Trim(txtbanco.Text))
    End Sub

    ' The card's sales not yet accredited, each with its commission, the VAT on it and the
    ' issuer's withholdings from the card's percentages (the cells stay editable).
    Private Sub CargarVentas()
        ' Cleared first, so an unknown card leaves an empty grid.
        g.Rows.Clear()
        Dim tarjeta As DataRow = FilaDe(BaseEmpresa(), "select porcentajecomision,retencioniva,retencionrenta from tarjetas where nombre=?", Trim(txttarjeta.Text))
        If tarjeta Is Nothing Then Exit Sub
        ' The VAT rate on the commission comes from the settings, 12 when unset.
        Dim ivacompra As Double = Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIVA", "12"))
        ' Pending means not deleted, with a card amount, and tarjetapagada null or anything other
        ' than SI.
        For Each venta As DataRow In TablaDe(BaseEmpresa(), "select refegreso,fecha,cliente,valortarjeta,iva from egresocab where tarjetacred=? and estado<>'ELIMINADO' and valortarjeta>0 and (tarjetapagada is null or tarjetapagada<>'SI') order by fecha,refegreso", Trim(txttarjeta.Text)).Rows
            Dim valor As Double = Val(venta("valortarjeta") & "")
            ' Takes the sale's VAT out of the card amount: 112 at 12% gives a subtotal of 100.
            Dim subtotal As Double = valor / (1 + Val(venta("iva") & "") / 100)
            ' Worked through for 112 with a 4% commission, 30% VAT withholding and 1% income
            ' withholding: commission 4.48, its VAT 0.54, income withholding 1.00 on the subtotal,
            ' and VAT withholding 3.60 on the 12 of VAT.
            Dim comision As Double = Math.Round(valor * Val(tarjeta("porcentajecomision") & "") / 100, 2)
            g.Rows.Add(False, venta("refegreso"), Format(venta("fecha"), "yyyy/MM/dd"), venta("cliente"), valor, comision, Math.Round(comision * ivacompra / 100, 2),
                Math.Round(subtotal * Val(tarjeta("retencionrenta") & "") / 100, 2), Math.Round((valor - subtotal) * Val(tarjeta("retencioniva") & "") / 100, 2))
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Commits the cell being edited, so a box just ticked or an amount just typed is counted.
        g.EndEdit()
        Dim marcadas As List(Of DataGridViewRow) = g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CBool(r.Cells(0).Value)).ToList()
        If marcadas.Count = 0 Or Trim(txtcuentabanco.Text) = "" Or Trim(txtdocumento.Text) = "" Then
            MsgBox("Marque las ventas cobradas, el banco y el numero de documento", MsgBoxStyle.Information, "Cobro de tarjetas")
            Exit Sub
        End If
        ' Column 4 the sale's value, 5-8 what the bank keeps; the bank gets the rest.
        Dim suma = Function(c As Integer) Math.Round(marcadas.Sum(Function(r) Val(r.Cells(c).Value & "")), 2)
        ' With the example row, retained is 4.48 + 0.54 + 1.00 + 3.60 = 9.62.
        Dim retenido As Double = suma(5) + suma(6) + suma(7) + suma(8)
        ' Six lines that sum to zero: the bank gets the value minus retained (102.38 in the
        ' example), the four deduction accounts get their sums, and the card's account is credited
        ' the full value (-112).
        Dim lineas(,) As Object = {{txtcuentabanco.Text, suma(4) - retenido}, {GetSetting(NOMBREINFACO, "DATOSBASICOS", "VCOMISIONTARJETASCUENTA", ""), suma(5)},
            {GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIVACUENTA", ""), suma(6)}, {GetSetting(NOMBREINFACO, "DATOSBASICOS", "FRETCUENTA", ""), suma(7)},
            {GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCECUENTA", ""), suma(8)}, {TextoDe(BaseEmpresa(), "select cuenta from tarjetas where nombre=?", Trim(txttarjeta.Text)), -suma(4)}}

        Dim nombres(5) As String
        For i As Integer = 0 To 5
            ' A line with a non-zero amount needs an existing account name, checked before any
            ' transaction opens; zero lines may point at an unset account, since they are never
            ' written.
            nombres(i) = TextoDe(BaseContable(), "select nombrecuenta from cuentas where cuenta=?", Trim(lineas(i, 0)))
            If lineas(i, 1) <> 0 And nombres(i) = "" Then
                MsgBox("No existe la cuenta contable '" & lineas(i, 0) & "' del cobro, revise el banco, la tarjeta y los parametros", MsgBoxStyle.Critical, "Cobro de tarjetas")
                Exit Sub
            End If
        Next
        Dim numdiario As Long
        Dim referencia As String
        ' The entry goes to the accounting database, and the numbering and sale marks go to the
        ' company one, each in its own transaction.
        Dim cn As ADODB.Connection = ConectarMdl(BaseContable())
        Dim cnb As ADODB.Connection = ConectarMdl(BaseEmpresa())
        Try
            cn.BeginTrans()
            cnb.BeginTrans()
            Dim rs As ADODB.Recordset = AbrirMdl(cnb, "select NUMERO from numeracion where documento='DIARIO'")
            ' The next entry number is the stored DIARIO number plus one, or 1 when that row is
            ' missing, and it is saved back inside the same transaction.
            If rs.EOF = False Then numdiario = Val(rs.Fields("NUMERO").Value & "") + 1 Else numdiario = 1
            rs.Close()
            EjecutarMdl(cnb, "update numeracion set numero=? where documento='DIARIO'", numdiario)
            ' Padded to nine digits: entry 42 gives CBTAR-000000042.
            referencia = "CBTAR-" & Format(numdiario, "000000000")
            Dim orden As Integer = 0
            For i As Integer = 0 To 5
                ' Zero lines are skipped, and orden counts only the written ones, so the orders
                ' run 1, 2, 3 without gaps.
                If lineas(i, 1) = 0 Then Continue For
                orden = orden + 1
                ' The description is cut to 100 characters, origen is ING, and periodo is the
                ' month of the collection date.
                EjecutarMdl(cn, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                    Trim(lineas(i, 0)), nombres(i), numdiario, orden, Mid("COBRO TARJETA " & txttarjeta.Text & " DOC. " & txtdocumento.Text, 1, 100), referencia, "ING", Month(dtfecha.Value), Math.Round(lineas(i, 1), 2), DateValue(dtfecha.Value), "REGISTRO", Now.Hour, Now.Minute, usuario)
            Next
            For Each r As DataGridViewRow In marcadas
                ' Each marked sale is closed with the date, entry number and bank document, plus
                ' its commission and commission VAT as text, which drops it from the pending
                ' query.
                EjecutarMdl(cnb, "update egresocab set tarjetapagada='SI',fechacobrotarjeta=?,numdiario=?,numdocumento=?,comtarjetadig=?,comivadig=? where refegreso=?",
                    DateValue(dtfecha.Value), CStr(numdiario), Trim(txtdocumento.Text), CStr(Val(r.Cells(5).Value & "")), CStr(Val(r.Cells(6).Value & "")), r.Cells(1).Value & "")
            Next
            ' Accounting commits first, then the company database.
            cn.CommitTrans()
            cnb.CommitTrans()
        Catch ex As Exception
            ' Any error rolls back both and leaves the grid as it was for another try; Finally
            ' still closes both connections.
            cn.RollbackTrans()
            cnb.RollbackTrans()
            MsgBox("No se registro el cobro: " & ex.Message, MsgBoxStyle.Critical, "Cobro de tarjetas")
            Exit Sub
        Finally
            cn.Close()
            cnb.Close()
        End Try
        MsgBox("Cobro de tarjeta registrado " & referencia & " con el asiento contable N." & numdiario, MsgBoxStyle.Information, "Cobro de tarjetas")
        ' The document number is cleared and the grid reloaded, so the sales just collected no
        ' longer appear.
        txtdocumento.Text = ""
        CargarVentas()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
