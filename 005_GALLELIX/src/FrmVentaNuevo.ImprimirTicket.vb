' Prints a delivery-note ticket for the number typed in txtnumero, and recalculates totals when
' the tip percentage changes. The print handler opens its own ADODB connection and runs three
' queries in order: the header row joined to its client, the detail lines joined to products, then
' a summed discount. It draws everything on one page, moving a running vertical offset down after
' each row. The closing totals come from stored header columns rather than from the printed lines.
' The recordset and connection are closed in a Finally block whether or not drawing succeeds.
Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        Dim conelimina As New ADODB.Connection
        conelimina.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection string is built by joining three values, and this connection is closed
        ' only in the Finally block below.
        conelimina.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim pago, nombre, fecha, ruc, ciudad, direccion, telefono, descripcion As Object
        Dim cliente, descripcionproducto, formapago, pagotexto As String
        ' These Doubles start at 0, so if no header row is found every total prints as 0.00.
        Dim tvaloriva, iva, descuento, tsubtotalconiva, tsubtotalsiniva As Double
        Dim total As Double
        Dim subtotal, preciod As String
        Dim ttotal As Double
        Dim i As Integer
        Dim reco As New ADODB.Recordset
        Try
        printFont = New Font("Arial", 8)
        printFont_peq = New Font("Arial", 8)
        printFont_gra = New Font("Arial", 8)

        i = 1
        ruc = ""
        nombre = ""
        direccion = ""
        Dim abono As Double
        Dim efectivo As Double
        telefono = ""
        fecha = ""
        ciudad = ""
        descripcion = ""
        pago = ""
        Dim tipopagosri As Object
        tipopagosri = ""

        ' Single quotes in the note number are doubled before it goes into the SQL. The inner join
        ' to clientes means a note whose client is missing returns no row, and the empty defaults
        ' stay in place.
        reco.Open("select tipopagosri,tvaloriva,ttotal,pago,contado,credito,tsubtotalconiva,tsubtotalsiniva,ruc,nombre,clientes.ciudad,direccion,descripcion,pago,telefono,fecha,descuento,iva,guiaremision from notaentregacab,clientes where notaentregacab.cliente=clientes.ruc and notaentregacab.refegreso='" & Replace(txtnumero.Text.Trim, "'", "''") & "'", conelimina)
        ' Only the first matching header row is read.
        If reco.EOF = False Then
            ruc = reco.Fields("RUC").Value
            nombre = reco.Fields("NOMBRE").Value
            direccion = reco.Fields("DIRECCION").Value
            ciudad = reco.Fields("CIUDAD").Value
            descripcion = reco.Fields("DESCRIPCION").Value
            pago = reco.Fields("PAGO").Value
            telefono = reco.Fields("TELEFONO").Value
            fecha = reco.Fields("FECHA").Value
            descuento = reco.Fields("DESCUENTO").Value
            iva = reco.Fields("IVA").Value
            tsubtotalconiva = reco.Fields("TSUBTOTALCONIVA").Value
            tsubtotalsiniva = reco.Fields("TSUBTOTALSINIVA").Value

            efectivo = reco.Fields("contado").Value
            abono = reco.Fields("credito").Value
            pagotexto = reco.Fields("PAGO").Value
            ttotal = reco.Fields("ttotal").Value
            tvaloriva = reco.Fields("tvaloriva").Value

            tipopagosri = reco.Fields("TIPOPAGOSRI").Value
        End If
        reco.Close()

        ' The payment label depends only on the cash amount. For example, contado 0 and credito 25
        ' gives "Credito", while any non-zero contado gives "Efectivo".
        If efectivo = 0 Then
            formapago = "Credito"
        Else
            formapago = "Efectivo"
        End If

        ' This is the y coordinate for the next row: each text row adds 15, and section breaks add
        ' 20.
        Dim line As Long = 0

        ' The business details are read with GetSetting under the NOMBREINFACO key, section
        ' DATOSBASICOS.
        e.Graphics.DrawString(GetSetting(NOMBREINFACO, "DATOSBASICOS", "NOMBRECOMERCIAL"), printFont_gra, Brushes.Black, i, line, New StringFormat)
        line = line + 15
        e.Graphics.DrawString(Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "EMPRESA")), printFont, Brushes.Black, i, line, New StringFormat)
        line = line + 15
        e.Graphics.DrawString("RUC: " & Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "RUC")), printFont, Brushes.Black, i, line, New StringFormat)
        line = line + 15
        ' An address longer than 33 characters is drawn with printFont_peq instead of printFont.
        If Len(Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "DIRECCION"))) > 33 Then
            e.Graphics.DrawString("MATRIZ: " & Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "DIRECCION")), printFont_peq, Brushes.Black, i, line, New StringFormat)
        Else
            e.Graphics.DrawString("MATRIZ: " & Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "DIRECCION")), printFont, Brushes.Black, i, line, New StringFormat)
        End If
        line = line + 20

        e.Graphics.DrawString("NE # " & (txtnumero.Text.Trim), printFont_gra, Brushes.Black, i, line, New StringFormat)
        line = line + 15

        e.Graphics.DrawString("CLIENTE: " & nombre, printFont, Brushes.Black, i, line, New StringFormat)
        line = line + 15

        e.Graphics.DrawString("CI: " & ruc & " Telf:" & telefono, printFont, Brushes.Black, i, line, New StringFormat)

        line = line + 15
        ' Only the first 35 characters of the client address are printed.
        e.Graphics.DrawString("DIR: " & Mid(direccion, 1, 35), printFont, Brushes.Black, i, line, New StringFormat)
        line = line + 15
        ' TimeOfDay gives the time at printing, not the time the note was saved.
        e.Graphics.DrawString("Fecha NE: " & fecha & " Hora Impresion: " & TimeOfDay, printFont, Brushes.Black, i, line, New StringFormat)
        line = line + 15
        e.Graphics.DrawString("--------------------------------------------------------------------------", printFont, Brushes.Black, i, line, New StringFormat)
        line = line + 15

        e.Graphics.DrawString("Cant Descripcion", printFont, Brushes.Black, i, line, New StringFormat)

        ' Text is right-aligned by subtracting its measured width from a fixed right edge. If
        ' "Precio" measures 30, it is drawn at 1+220-30=191 and ends at x=221.
        Dim stringsize As SizeF = e.Graphics.MeasureString("Precio", printFont)
        Dim widthoftext As Double = stringsize.Width
        e.Graphics.DrawString("Precio", printFont, Brushes.Black, i + 220 - widthoftext, line, New StringFormat)

        stringsize = e.Graphics.MeasureString("Subtotal", printFont)
        widthoftext = stringsize.Width
        e.Graphics.DrawString("Subtotal", printFont, Brushes.Black, i + 265 - widthoftext, line, New StringFormat)

        line = line + 15
        e.Graphics.DrawString("--------------------------------------------------------------------------", printFont, Brushes.Black, i, line, New StringFormat)

        ' A detail line is returned only if its product code and warehouse (bodegas = cbodega)
        ' both match a product.
        reco.Open("select valorantesdesc,notaentregadet.descripcionp,notaentregadet.codigo,productos.conosiniva,descripcion,cantidad,notaentregadet.precio,cantidad*notaentregadet.precio as subtotal from notaentregadet,productos where notaentregadet.codigo=productos.codigo and productos.cbodega=notaentregadet.bodegas and notaentregadet.refegreso='" & Replace(txtnumero.Text.Trim, "'", "''") & "'", conelimina)

        Do While reco.EOF = False
            ' The quantity is held in cliente and printed as the first column.
            cliente = reco.Fields("CANTIDAD").Value
            ' The line's own description DESCRIPCIONP is used when it is neither null nor blank;
            ' otherwise the product's description is used, capped at 80 characters.
            If (Not IsDBNull(reco.Fields("DESCRIPCIONP").Value)) Then

                If reco.Fields("DESCRIPCIONP").Value.TRIM() <> "" Then
                    descripcionproducto = Mid(reco.Fields("DESCRIPCIONP").Value, 1, 80)
                Else
                    descripcionproducto = Mid(reco.Fields("DESCRIPCION").Value, 1, 80)
                End If

            Else
                descripcionproducto = Mid(reco.Fields("DESCRIPCION").Value, 1, 80)
            End If

            ' The price shown is the value before discount, formatted to three decimals here and
            ' to two when drawn.
            preciod = Format(reco.Fields("VALORANTESDESC").Value, "0.000")

            ' Line subtotal is quantity times the pre-discount price. For example, 3 × 2.5 gives
            ' "7.500", which prints as 7.50.
            subtotal = Format(reco.Fields("CANTIDAD").Value * reco.Fields("VALORANTESDESC").Value, "0.000")

            line = line + 15
            e.Graphics.DrawString(cliente, printFont, Brushes.Black, i, line, New StringFormat)
            e.Graphics.DrawString(Mid(descripcionproducto, 1, 20), printFont, Brushes.Black, i + 30, line, New StringFormat)

            stringsize = e.Graphics.MeasureString(Format(Val(preciod), "0.00"), printFont)
            widthoftext = stringsize.Width
            ' Detail amounts end at x=210 and x=250, left of the header labels, which end at 220
            ' and 265.
            e.Graphics.DrawString(Format(Val(preciod), "0.00"), printFont, Brushes.Black, i + 210 - widthoftext, line, New StringFormat)

            stringsize = e.Graphics.MeasureString(Format(Val(subtotal), "0.00"), printFont)
            widthoftext = stringsize.Width
            e.Graphics.DrawString(Format(Val(subtotal), "0.00"), printFont, Brushes.Black, i + 250 - widthoftext, line, New StringFormat)

            ' A description longer than 20 characters wraps: characters 21 to 80 go on an extra
            ' row at the left margin.
            If Len(descripcionproducto.Trim) > 20 Then
                line = line + 15
                e.Graphics.DrawString(Mid(descripcionproducto, 21, 60), printFont, Brushes.Black, i, line, New StringFormat)
            End If
            ' The running total adds quantity times the discounted price, rounded to two decimals
            ' for each line before summing.
            total = total + Val(Format(reco.Fields("CANTIDAD").Value * reco.Fields("precio").Value, "0.00"))

            reco.MoveNext()
        Loop
        reco.Close()

        Dim totaldescuento As Double

        reco = New ADODB.Recordset

        ' The discount is summed over all lines as quantity × (price before discount − price). For
        ' example, 2 units at 5.00 sold at 4.50 give 1.00.
        reco.Open("SELECT sum((CANTIDAD * valorantesdesc )- (CANTIDAD * PRECIO)) AS TOTALDESCUENTO FROM notaentregadet WHERE REFEGRESO ='" & Replace(txtnumero.Text.Trim, "'", "''") & "'", conelimina)

        If reco.EOF = False Then
            ' SUM over no matching rows returns NULL, which is turned into 0 here.
            totaldescuento = IIf(IsDBNull(reco.Fields("TOTALDESCUENTO").Value) = True, 0, reco.Fields("TOTALDESCUENTO").Value)
        Else
            totaldescuento = 0
        End If

        reco.Close()

        line = line + 20
        e.Graphics.DrawString("Descuento:", printFont, Brushes.Black, i, line, New StringFormat)
        stringsize = e.Graphics.MeasureString(Format(totaldescuento, "0.00"), printFont)
        widthoftext = stringsize.Width
        e.Graphics.DrawString(Format(totaldescuento, "0.00"), printFont, Brushes.Black, i + 250 - widthoftext, line, New StringFormat)

        line = line + 15
        e.Graphics.DrawString("Subtotal con iva:", printFont, Brushes.Black, i, line, New StringFormat)
        stringsize = e.Graphics.MeasureString(Format(tsubtotalconiva, "0.00"), printFont)
        widthoftext = stringsize.Width
        e.Graphics.DrawString(Format(tsubtotalconiva, "0.00"), printFont, Brushes.Black, i + 250 - widthoftext, line, New StringFormat)

        line = line + 15
        e.Graphics.DrawString("Subtotal sin iva:", printFont, Brushes.Black, i, line, New StringFormat)
        stringsize = e.Graphics.MeasureString(Format(tsubtotalsiniva, "0.00"), printFont)
        widthoftext = stringsize.Width
        e.Graphics.DrawString(Format(tsubtotalsiniva, "0.00"), printFont, Brushes.Black, i + 250 - widthoftext, line, New StringFormat)

        line = line + 15
        e.Graphics.DrawString("Valor del iva:", printFont, Brushes.Black, i, line, New StringFormat)
        stringsize = e.Graphics.MeasureString(Format(tvaloriva, "0.00"), printFont)
        widthoftext = stringsize.Width
        e.Graphics.DrawString(Format(tvaloriva, "0.00"), printFont, Brushes.Black, i + 250 - widthoftext, line, New StringFormat)

        line = line + 15
        e.Graphics.DrawString("TOTAL: ", printFont_gra, Brushes.Black, i, line, New StringFormat)
        ' TOTAL is the sum of the header's subtotal without IVA, subtotal with IVA and IVA amount.
        ' For example, 10.00 + 20.00 + 2.40 gives 32.40. The stored ttotal column is not used.
        stringsize = e.Graphics.MeasureString(Format(tsubtotalsiniva + tsubtotalconiva + tvaloriva, "0.00"), printFont_gra)
        widthoftext = stringsize.Width
        e.Graphics.DrawString(Format(tsubtotalsiniva + tsubtotalconiva + tvaloriva, "0.00"), printFont_gra, Brushes.Black, i + 250 - widthoftext, line, New StringFormat)

        Finally
            ' If an exception interrupts drawing while a recordset is open, it is closed here
            ' before the connection. With no Catch, the exception still reaches the caller.
            If reco.State = ADODB.ObjectStateEnum.adStateOpen Then reco.Close()
            conelimina.Close()
        End Try

        ' Every print job is one page, however many detail lines were drawn.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Every edit of the tip percentage re-runs Totales at once, including partial or empty input.
    ''' </summary>
    Private Sub txtpropinaporcentaje_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpropinaporcentaje.TextChanged
        Totales()
    End Sub

    Public Sub VerificarDeudaCliente()

    End Sub

End Class
