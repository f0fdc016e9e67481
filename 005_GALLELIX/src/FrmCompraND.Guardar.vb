' Saves a debit note against a supplier purchase, from the form's fields and grid, either as a new
' note (tipo 0) or by replacing an existing one (tipo 1). GuardarND first runs a chain of checks,
' and any failed check shows a message and ends the save. It then opens three ADODB connections
' (the main database, the kardex database and the accounting database) and starts a transaction on
' each. Inside them it writes the note's payment row, header and detail, a journal entry numbered
' from the DIARIO counter, and the change to the purchase's balance in the supplier account table,
' then commits all three together. After the commit it checks that the entry balances, records
' cash and audit entries, and resets the form through NuevaND, while EscaparSQL doubles quotes in
' the values pasted into the SQL text.
Imports ADODB
Imports System.Math
Partial Public Class FrmCompraND
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' tipo is 0 for a new note and 1 to replace the note whose number is in txtnumero; any other
    ''' value skips both the new-only and the modify-only steps. Each failed check returns before
    ''' the transactions start, so nothing is written.
    ''' </summary>
    Public Sub GuardarND(ByVal tipo As Long)
        Dim I As Object, k As Object
        Dim p As Recordset
        Dim b As Connection
        '''''''''''''''''''''''''''
        Dim bandcuadre As Long
        ''''''''''''''''''''''''''
        Dim v As Double, p1 As Double

        'inicializamos los acumuladores
        Dim n As Double, m As Double
        '''''''''''''''''''''''''''
        Dim y As Object, x As String, w As Object
        Dim vcredito As Object, vcheque As Object
        '''''''''''''''''''''''''''
        Dim bd As Connection 'BASE PARA REGISTRAR EN LA BASE DE KARDEX
        Dim bkar As Connection 'BASE PARA ACTUALIZAR CUENTAS
        Dim per As Recordset
        Dim b1 As Recordset
        '''''''''''''''''''''''''''''''''''''''''''''''
        Dim q As Double
        Dim costoporc As Double
        Dim cuenta As String
        Dim fdp As Recordset
        '''''''''''''''''''''''''''''''''''''''''''''''
        Dim ncop As String = "notadebitoNDcab"
        ' re followed by the note number, for example CND1-25, is the reference put on every
        ' journal row of this note, and the key used to delete those rows when the note is
        ' modified.
        Dim re As String = "CND1-", ra As String = "N.DEBITO1", depend As String = "notadebitoNDdet", idsaldos As Double
        Dim num As String = "NOTA DE DEBITO1"
        '''''''''''''''''''''''''''''''
        Dim tbien As String
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim coss As Object, valoriva As Double
        Dim tc As Object
        Dim pm As Object
        Dim t3 As Object
        Dim cantidad As Object
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim bvat As Double
        Dim bvat0 As Double
        '''''''''''
        Dim tipocr As String
        Dim tipocn As String
        'INICIALIZO VARIABLE PARA EL NUMERO DE PEDIDO
        Dim npedido As Long
        Dim tcos As Object
        Dim diario As Long
        Dim tot As Double
        ' abono is the table holding the purchase's COMPRA row, which this note increases; v20 is
        ' the table holding the note's own payment row.
        Dim abono As String = "proveedorcuenta"
        Dim v10 As String, v20 As String = "proveedorcuentandND"
        Dim serieret As String
        ' Set only after all three commits, so the Catch knows whether a rollback still applies.
        Dim guardado As Boolean = False

        ' Totales runs first so the total, VAT and withholding fields read below match the grid.
        Call Totales()
        'PARA EL DEBE EN BASE A COMPRAS E INVENTARIO
        Dim v1 As Double

        tbien = cmbtipodoc.Text
        ' Only FACTURA is handled, and it assigns the same values as the declarations, so every
        ' document type ends up using these same tables and labels.
        Select Case tbien
            Case "FACTURA"
                num = "NOTA DE DEBITO1"
                ncop = "notadebitoNDcab"
                depend = "notadebitoNDdet"
                re = "CND1-"
                ra = "N.DEBITO1"
                v20 = "proveedorcuentandND"
                abono = "proveedorcuenta"

        End Select
        ''''''''''''''''''''''''''''''
        v = Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text)
        ' The payment split must equal the amount due, which is the total less both withholdings.
        ' For example, a total of 112 with withholdings of 1 and 3.36 needs cash, credit and
        ' cheque to add up to 107.64. Both sides are rounded to 2 decimals so floating-point noise
        ' does not block the save.
        v1 = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text))
        'TOTALAPAG = TOTAL - RETENCIONES
        If Round(v, 2) <> Round(v1, 2) Then
            MsgBox("El valor a redistribuir en contado, credito o cheque para el pago es diferente tiene que ser igual a " & v1, MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If
        ' Goods is the default, and the service option overrides it; the letter is saved as
        ' bienoservicio.
        tipocr = "B"
        If optionbien.Checked = True Then tipocr = "B"
        If optionservicio.Checked = True Then tipocr = "S"

        'SI DIO CLICK A MODIFICAR TOMAMOS EL NUMERO DE EMISION
        x = txtnum1.Text & "-" & txtnum2.Text & "-" & txtnum3.Text
        ' x joins the three parts of the supplier's document number with hyphens, for example
        ' 001-002-345, and is saved as the payment row's documento and the header's
        ' FACTURAPROVEEDOR. Only new FACTURA notes go through VerificaRetencion, and a result of 1
        ' stops the save.
        If cmbtipodoc.Text = "FACTURA" Then
            If tipo = 0 Then
                If VerificaRetencion() = 1 Then
                    Exit Sub
                End If
            End If
        End If
        ' When both withholding percentages are zero, the withholding number is cleared before the
        ' header is built from it.
        If cmbtipodoc.Text <> "NENTREGA" Then
            If Val(txtporcrenta.Text) = 0 And Val(txtporciva.Text) = 0 Then
                txtnumret.Text = ""
            End If
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        b = New Connection
        b.CursorLocation = CursorLocationEnum.adUseClient
        b.Open(NombreCONEXION & NombreBD & contraseñabd)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''verificamos cuenta contable y codigo de las bodegas
        For k = 1 To g.Rows - 1
            If Trim(g.TextMatrix(k, 10)) = "" Then
                MsgBox("Cuenta contable no seleccionado, imposible continuar")
                b.Close()
                Exit Sub
            End If
            p = New Recordset
            p.Open("select * from bodegas where codigo='" & EscaparSQL(g.TextMatrix(k, 0)) & "';", b)
            If p.EOF = True Then
                g.Row = k
                g.Col = 0
                MsgBox("no existe bodega ->[ " & g.TextMatrix(k, 0) & " ]", MsgBoxStyle.Information, "Informacion")
                g.Focus()
                p.Close()
                b.Close()
                Exit Sub
            End If
            p.Close()
        Next
        b.Close()

        ' A grid holding only the header and one row with no product code counts as having no
        ' products.
        If g.Rows = 2 And Trim(g.TextMatrix(1, 1)) = "" Then
            MsgBox("Ingrese por lo menos un producto", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If

        'VALIDAMOS EL NUMERO DE LA FACTURA
        If Trim(txtnum1.Text) = "" Or Trim(txtnum2.Text) = "" Or Trim(txtnum3.Text) = "" Then
            MsgBox("Ingrese numero de Factura de compra", MsgBoxStyle.Information, "INFORMACION")
            txtnum3.Focus()
            Exit Sub
        End If

        'para verficar que el codigo no exista
        If VerSiExisteCodigo() = 1 Then
            Exit Sub
        End If

        If Val(txtdescuentoporc.Text) > 100 Then
            MsgBox("Descuento no debe ser mayor a 100%", MsgBoxStyle.Information, "INFORMACION")
            txtdescuentoporc.Focus()
            Exit Sub
        End If

        If Val(txtivaporc.Text) > 100 Then
            MsgBox("IVA no debe ser mayor a 100%", MsgBoxStyle.Information, "INFORMACION")
            txtivaporc.Focus()
            Exit Sub
        End If

        ' DateDiff counts months from the expiry date to the note date. A positive count means the
        ' expiry month has already passed, for example 2 when expiry is two months earlier. A
        ' count below -12 means expiry is more than a year ahead, for example -13, and is rejected
        ' as wrong.
        If DateDiff("m", dtfechacaduca.Value, dtfecha.Value) > 0 Then
            MsgBox("Esta compra ya caduco hace " & DateDiff("m", dtfechacaduca.Value, dtfecha.Value) & " meses ", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If
        If DateDiff("m", dtfechacaduca.Value, dtfecha.Value) < -12 Then
            MsgBox("Fecha de caducidad incorrecta", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If
        'PARA VERIFICAR QUE LA VENTA NO SE HAGA EN UN AÑO CERRADO
        If VerificarCierre(Year(DateValue(dtfecha.Value))) = 1 Then
            MsgBox("Este año esta cerrado, IMPOSIBLE CONTINUAR", MsgBoxStyle.Information, "INFORMACION")
            Exit Sub
        End If

        ' A zero total only returns focus to the grid, with no message.
        If Val(txttotal.Text) = 0 Then
            g.Focus()
            Exit Sub
        End If

        If Trim(txtruc.Text) = "" Then
            txtruc.Focus()
            Exit Sub
        End If
        cuenta = ""
        ''''''''
        b = New Connection
        b.CursorLocation = CursorLocationEnum.adUseClient
        b.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' A new note must not reuse a number already present in the header table. On modify the
        ' row is expected to exist and is replaced later.
        If tipo = 0 Then
            p = New Recordset
            p.Open("select * from " & ncop & " where refingreso=" & Val(txtnumero.Text), b)
            If p.EOF = False Then
                MsgBox("Numero de Ingreso existente", MsgBoxStyle.Information, "Información")
                p.Close()
                b.Close()
                Exit Sub
            End If
            p.Close()
        End If
        b.Close()

        b = New Connection
        b.CursorLocation = CursorLocationEnum.adUseClient
        b.Open(NombreCONEXION & NombreBD & contraseñabd)
        p = New Recordset
        ' Only the supplier's existence by RUC is checked here; the fields read are not used.
        p.Open("select RUC,numeroautorizacion from PROVEEDORES where RUC='" & EscaparSQL(txtruc.Text) & "';", b)
        If p.EOF = True Then
            MsgBox("No existe proveedor", MsgBoxStyle.Information, "Información")
            txtruc.Focus()
            p.Close()
            b.Close()
            Exit Sub
        End If
        p.Close()
        b.Close()


        ' NumeroND runs only for new notes, and only after every check has passed.
        If tipo = 0 Then
            NumeroND()
        End If
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Abrimos la base para grabar en la tabla cabeceraingre que es la compra
        '''''''''''''''''
        b = New Connection
        b.CursorLocation = CursorLocationEnum.adUseClient
        b.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' bd reaches the kardex database and bkar the accounting database; both join the main
        ' connection's save so the three can be rolled back together.
        bd = New Connection
        bd.CursorLocation = CursorLocationEnum.adUseClient
        bd.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
        bkar = New Connection
        bkar.CursorLocation = CursorLocationEnum.adUseClient
        bkar.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Try
            b.BeginTrans()
            bd.BeginTrans()
            bkar.BeginTrans()
            ' When modifying, the stored note's amount first comes off the purchase it was saved
            ' against (the update below adds it to DEBE, and PAGA on a paid row, again), then the
            ' previous payment, header, detail and journal rows for this number are deleted so
            ' the re-insert below does not duplicate them. Journal rows are found by the prefix
            ' plus the number, for example CND1-25.
            If tipo = 1 Then
                p = AbrirMdl(b, "select contado+credito+cheque as valor,proveedor,nfactura from " & ncop & " where refingreso=?", Val(txtnumero.Text))
                If Not p.EOF Then EjecutarMdl(b, "UPDATE " & abono & " SET DEBE=DEBE-?,PAGA=PAGA-(CASE WHEN PAGA<>0 THEN ? ELSE 0 END) WHERE PROVEEDOR=? AND INGRESO=? AND DESCRIPCION='COMPRA'", p.Fields("valor").Value, p.Fields("valor").Value, p.Fields("proveedor").Value & "", Val(p.Fields("nfactura").Value & ""))
                p.Close()
                b.Execute("delete from " & v20 & " where ingreso=" & Val(txtnumero.Text))
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                'actualizamos los datos en N.debito es para la contabilidad
                b.Execute("delete from " & ncop & " where refingreso=" & Val(txtnumero.Text))
                b.Execute("delete from " & depend & " where refingreso=" & Val(txtnumero.Text))

                ' The journal rows live in the accounting database, so they are deleted through
                ' bkar, inside its transaction.
                bkar.Execute("delete from transacciones where referencia='" & re & Val(txtnumero.Text) & "'")

            End If

            ''''''''''''''
            b.Execute("insert into " & v20 & "(proveedor,fecha,ingreso,tipopago,descripcion,documento,fechacreacion,debe,paga,saldo,contado,credito,cheque,numcheque,banco)" & _
                       " values('" & IIf(txtruc.Text = "", " ", EscaparSQL(txtruc.Text)) & "'," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & "," & Val(txtnumero.Text) & ",'" & EscaparSQL(cmbtipopago.Text) & "','COMPRA','" & EscaparSQL(x) & "'," & sigfech & Format(Date.Now, FORMATF) & sigfech & "," & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & "," & Val(txtcontado.Text) + Val(txtcheque.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcontado.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcheque.Text) & ",'" & IIf(txtnumcheque.Text = "", "NE", EscaparSQL(txtnumcheque.Text)) & "','" & IIf(txtbanco.Text = "", "NE", EscaparSQL(txtbanco.Text)) & "')")


            If Val(txtporciva.Text) = 0 And Val(txtporcrenta.Text) = 0 Then
            Else
                If cmbtipodoc.Text = "FACTURA" Then
                    bvat = Val(txtvalorretiva.Text)
                    bvat0 = Val(txtvalorretrenta.Text)
                End If

            End If
            ' The payment row just inserted stores debe as the whole split, paga as cash plus
            ' cheque and saldo as credit. For example, 50 cash, 40 credit and 17.64 cheque give
            ' 107.64, 67.64 and 40. These three amounts also decide which payment lines the
            ' journal gets.
            w = Val(txtcontado.Text) 'CONTADO
            vcredito = Val(txtcredito.Text) 'CREDITO
            vcheque = Val(txtcheque.Text)
            y = txtnumcheque.Text
            ' Both stay 0, and they are saved as the header's tvalorsiniva and valorretencion.
            coss = 0
            pm = 0
            'VERIFICAR SI TIENE ABONO O NO 08-07-2015
            tipocn = "CO"
            If (w <> 0) Then
                tipocn = "CO" 'VERIFICAR A QUE TIPO DE CUENTA ESTA ME REFIERO SI COBRO O PAGO O APORTE O RETIRO
            Else
                tipocn = "CR"
            End If
            'VERIFICACION DE ABONOS
            fdp = New Recordset
            fdp.Open("select * from " & abono & " where descripcion='ABONO' and proveedor='" & EscaparSQL(txtruc.Text) & "' and ingreso=" & Val(txtnumfactura.Text) & "", b)
            fdp.Close()
            'CONSULTA PARA SACAR EL NUMERO DE AUTORIZACION DEL SRI PARA RETENCIONES
            v10 = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CAUTORIZACIONRET" & DIRECTORIOACTUAL, "")
            'CONSULTA PARA SACAR EL NUMERO DE SERIE PARA RETENCIONES
            serieret = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-")
            ' numeroretencion is the configured withholding series followed by the withholding
            ' number, so the default series with number 25 gives 001-001-25. The expiry is saved
            ' as text: a two-digit month, a slash and the year. nfactura, taken from
            ' txtnumfactura, ties the note to the purchase row that the balance update at the end
            ' changes. The header starts in the REGISTRO state.
            b.Execute("insert into " & ncop & _
                        "(REFINGRESO,fecha,FACTURAPROVEEDOR,PROVEEDOR,DESCRIPCION,ESTADO,DESCUENTO,IVA,PAGO,APAGAR,CONTADO,CREDITO,CHEQUE,NUMCHEQUE,banco,transporte,numeroretencion,valorretencion,bodegac,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,HORA,MINUTO,USUARIO,tsubtotalsiniva,tsubtotalconiva,fechacreacion,numeroautorizacion,codigoretencion,fechacaduca,codigosustento,numeroautorizacionretencion,bienoservicio,plazo,nfactura) " & _
                       " values(" & Val(txtnumero.Text) & "," & _
                       sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & EscaparSQL(x) & "','" & EscaparSQL(txtruc.Text) & "','" & EscaparSQL(txtconcepto.Text) & " ','REGISTRO'," & Val(txtdescuentoporc.Text) & "," & _
                       Val(txtivaporc.Text) & ",'" & EscaparSQL(cmbtipopago.Text) & "'," & Val(txttotal.Text) & "," & _
                       w & "," & vcredito & "," & vcheque & ",'" & EscaparSQL(y) & " " & "','" & IIf(txtbanco.Text = "", "NE", EscaparSQL(txtbanco.Text)) & "'," & Val(txttransporte.Text) & _
                       ",'" & serieret & Val(txtnumret.Text) & "'," & Val(pm) & ",'" & CODIGOBODEGA & "'," & _
                       Val(txtsubtotal.Text) & "," & _
                       Val(txtdescuento.Text) & "," & _
                       Val(txtsubtotal.Text) & "," & coss & "," & Val(txtiva0.Text) & "," & Val(txtvaloriva.Text) & "," & Val(txttotal.Text) & "," & Date.Now.Hour & "," & _
                       Date.Now.Minute & ",'" & usuario & "'," & Val(txtiva0.Text) & "," & Val(txtiva.Text) & "," & sigfech & Format(DateValue(Date.Now), FORMATF) & sigfech & ",'" & _
                       IIf(txtautoriza.Text = "", ".", EscaparSQL(txtautoriza.Text)) & "','" & _
                       IIf(txtcodret.Text = "", " ", EscaparSQL(txtcodret.Text)) & "','" & _
                       Format(Month(dtfechacaduca.Value), "00") & "/" & _
                       Year(dtfechacaduca.Value) & "','" & EscaparSQL(txtcodsust.Text) & "','" & v10 & " ','" & tipocr & "','" & Val(cmbplazo.Text) & "','" & EscaparSQL(txtnumfactura.Text) & "')")


            ' A new note moves the NUMERACION counter for the document named by num to this note's
            ' number. A modified note is marked MODIFICADO instead, and both states are later
            ' replaced by PROCESADO.
            If tipo = 0 Then
                b.Execute("UPDATE NUMERACION SET NUMERO=" & Val(txtnumero.Text) & " WHERE DOCUMENTO='" & num & "'")
            Else
                b.Execute("update " & ncop & " set estado='MODIFICADO' where refingreso=" & Val(txtnumero.Text) & "")

            End If
            ' DESCUENTO and IVA repeat values already inserted; the two withholding percentages
            ' are saved to the header only here.
            b.Execute("UPDATE " & ncop & " SET DESCUENTO=" & Val(txtdescuentoporc.Text) & " WHERE REFINGRESO=" & Val(txtnumero.Text) & ";")
            b.Execute("UPDATE " & ncop & " SET IVA=" & Val(txtivaporc.Text) & " WHERE REFINGRESO=" & Val(txtnumero.Text) & ";")


            '''''''''''''''''''''''''''
            b.Execute("UPDATE " & ncop & " SET RETENCIONIVA=" & Val(txtporciva.Text) & " WHERE REFINGRESO=" & Val(txtnumero.Text))
            b.Execute("UPDATE " & ncop & " SET RETENCIONIMPUESTO=" & Val(txtporcrenta.Text) & " WHERE REFINGRESO=" & Val(txtnumero.Text))
            'MARCAMOS QUE PRODUCTOS VAN SIN IVA
            For I = 1 To g.Rows - 1
                If Trim(g.TextMatrix(I, 0)) <> "" And Trim(g.TextMatrix(I, 1)) <> "" Then
                    b.Execute("insert into " & depend & "(refingreso,codigo,cantidad,COSTOMENOSDSCTO,COSTO,bodegas,CONOSINIVA,eti,unid,descripcionp) values (" & Val(txtnumero.Text) & ",'" _
                                & EscaparSQL(g.TextMatrix(I, 1)) & "'," & Val(g.TextMatrix(I, 3)) & "," & Val(g.TextMatrix(I, 4)) & "," & Val(g.TextMatrix(I, 4)) & ",'" & EscaparSQL(g.TextMatrix(I, 0)) & "','" & EscaparSQL(Mid(g.TextMatrix(I, 7) & " ", 1, 1)) & "','" & EscaparSQL(g.TextMatrix(I, 8)) & "'," & Val(g.TextMatrix(I, 9)) & ",'" & EscaparSQL(g.TextMatrix(I, 2)) & "')")
                End If
            Next

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'MIRAMOS EL NUMERO DE PEDIDO PARA LA VENTA
            Dim br As Recordset
            npedido = 0
            br = New Recordset
            br.Open("select max(numero) as num from kardex;", bd)
            If br.EOF = False Then
                npedido = Val(br.Fields("num").Value & "") + 1
            End If
            br.Close()
            p = New Recordset
            p.Open("select * from " & depend & " WHERE REFINGRESO=" & Val(txtnumero.Text) & ";", b)
            While p.EOF = False
                b1 = New Recordset
                b1.Open("select * from productos where codigo='" & p.Fields("codigo").Value & "'", b)
                If b1.EOF = False Then
                    idsaldos = b1.Fields("stock").Value
                    q = b1.Fields("PORCMAY").Value
                    costoporc = b1.Fields("PORCPVP").Value
                    p1 = b1.Fields("PORC3").Value
                End If
                b1.Close()
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''
                per = New Recordset
                per.Open("select productos.costo,productos.precio,productos.stock from productos where productos.codigo='" & p.Fields("CODIGO").Value & "' AND CBODEGA='" & p.Fields("BODEGAS").Value & "'", b)
                If per.EOF = False Then
                    cantidad = (p.Fields("cantidad").Value * p.Fields("unid").Value)
                End If
                per.Close()
                p.MoveNext()
            End While
            'ACTUALIZAMOS EL ESTADO EN COMPRAS A PROCESADO
            b.Execute("UPDATE " & ncop & " SET ESTADO='PROCESADO' WHERE REFINGRESO=" & Val(txtnumero.Text))
            'TENIENDO ACABADO LA ACTUALIZACION DE PRODUCTOS EMPEZAMOS CON LOS ASIENTOS
            p.Close()
            p = New Recordset
            ' The journal entry is built only when the header joins to its supplier. Otherwise the
            ' Else branch just closes the recordset and no entry is posted, although the other
            ' writes still commit.
            p.Open("select * from " & ncop & " CAB,PROVEEDORES WHERE CAB.PROVEEDOR=PROVEEDORES.RUC AND REFINGRESO=" & Val(txtnumero.Text) & "", b)
            If p.EOF = False Then
                'contabilidad
                v = p.Fields("tsubtotalsiniva").Value
                v1 = p.Fields("tsubtotalconiva").Value
                valoriva = p.Fields("tvaloriva").Value
                per = New Recordset
                ' cuenta becomes the ledger account of the bank named in txtbanco, for the cheque
                ' line. If no bank matches it stays empty, and the cheque line then finds no
                ' account and is not posted.
                per.Open("select * from bancos WHERE codigo='" & EscaparSQL(txtbanco.Text) & "'", b)
                If per.EOF = False Then
                    cuenta = per.Fields("cuenta").Value
                End If
                per.Close()
                tc = ""
                p.Close()
                p = New Recordset
                ' tc is the supplier's payable account and receives the credit line.
                p.Open("select * from PROVEEDORES where ruc='" & EscaparSQL(Trim(txtruc.Text)) & "'", b)
                If p.EOF = False Then
                    tc = p.Fields("proveedorcuenta").Value
                End If
                p.Close()
                ''''''''''''
                p = New Recordset
                ' Detail lines are split by CONOSINIVA: lines marked '*' add to m and all others
                ' to n. Each line is rounded to cents before adding, so 3 × 0.333 adds 1.00. Their
                ' sum tot is the base for the discount line.
                p.Open("select CONOSINIVA,cantidad,costo from " & depend & " where refingreso=" & Val(txtnumero.Text) & "", b)
                While p.EOF = False
                    If p.Fields("conosiniva").Value = "*" Then
                        m = m + Round((p.Fields("CANTIDAD").Value * p.Fields("costo").Value), 2)
                    Else
                        n = n + Round((p.Fields("CANTIDAD").Value * p.Fields("costo").Value), 2)
                    End If
                    p.MoveNext()
                End While
                p.Close()
                tot = m + n
                '''''''''''''''''''''''''''''''''''''''''''''''''''
                p = New Recordset
                ' The entry takes the next DIARIO number, or 1 when that counter row is missing.
                p.Open("select NUMERO from numeracion where documento='DIARIO'", b)
                If p.EOF = False Then
                    diario = p.Fields("NUMERO").Value + 1
                Else
                    diario = 1
                End If
                p.Close()
                b.Execute("UPDATE NUMERACION SET NUMERO=" & diario & " WHERE documento='DIARIO'")
                tcos = Format((((tot / 100) * Val(txtdescuentoporc.Text))), "0.00")
                ''''''''''''''''''''''''''''''''''''''''''''''''descuento
                per = New Recordset
                ' The discount line is tot times the discount percentage, negated, so a tot of 200
                ' at 10% posts -20.00. It is posted only if the CDSCTOCUENTA setting names an
                ' existing account. Every journal line here shares diario, orden 1, origin ING,
                ' the note date's month as period, and a description made of the first 35
                ' characters of the concept and of the name.
                per.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CDSCTOCUENTA", "") & "'", bkar)
                If per.EOF = False Then
                    'para el descuento que es de color rojo
                    bkar.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & per.Fields("CUENTA").Value & "','" & per.Fields("NOMBRECUENTA").Value & "'," & diario & ",1,'" & EscaparSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & EscaparSQL(Mid(txtnombre.Text, 1, 35)) & "','" & re & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Format((((tot / 100) * Val(txtdescuentoporc.Text))), "0.00") * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Date.Now.Hour & "," & Date.Now.Minute & ",'" & usuario & "')")
                End If
                per.Close()
                'PONEMOS TODAS LAS CUENTAS
                '****************************************************
                For k = 1 To g.Rows - 1
                    per = New Recordset
                    per.Open("select * from CUENTAS where CUENTA='" & EscaparSQL(g.TextMatrix(k, 10)) & "'", bkar)
                    If per.EOF = False Then
                        bkar.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & per.Fields("CUENTA").Value & "','" & per.Fields("NOMBRECUENTA").Value & "'," & diario & ",1,'" & EscaparSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & EscaparSQL(Mid(txtnombre.Text, 1, 35)) & "','" & re & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & (Val(g.TextMatrix(k, 5))) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Date.Now.Hour & "," & Date.Now.Minute & ",'" & usuario & "')")
                    End If
                    per.Close()
                Next
                'VEMOS SI ESTA CONFIGURADA LA CUENTA DE IVA POR PAGAR
                per = New Recordset
                ' The VAT line posts txtvaloriva as a positive amount when the CIVACUENTA setting
                ' names an existing account.
                per.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIVACUENTA", "") & "'", bkar)
                If per.EOF = False Then
                    t3 = valoriva
                    bkar.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & per.Fields("CUENTA").Value & "','" & per.Fields("NOMBRECUENTA").Value & "'," & diario & ",1,'" & EscaparSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & EscaparSQL(Mid(txtnombre.Text, 1, 35)) & "','" & re & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtvaloriva.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Date.Now.Hour & "," & Date.Now.Minute & ",'" & usuario & "')")
                End If
                per.Close()
                'RETENCION IVA POR PAGAR
                per = New Recordset
                per.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CRETCUENTA", "") & "'", bkar)
                ' The withholdings are posted negative, as the payments are, which make up the total
                ' less them: income withholding to CRETCUENTA, VAT withholding to CCNECUENTA.
                If per.EOF = False Then
                    EjecutarMdl(bkar, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?,?,1,?,?,'ING',?,?,?,'REGISTRO',?,?,?)", per.Fields("CUENTA").Value & "", per.Fields("NOMBRECUENTA").Value & "", diario, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), re & Val(txtnumero.Text), Month(dtfecha.Value), Val(txtvalorretrenta.Text) * -1, DateValue(dtfecha.Value), Date.Now.Hour, Date.Now.Minute, usuario)
                End If
                per.Close()

                'consultamos la cuenta por pagar en la empresa
                per = New Recordset
                per.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCNECUENTA", "") & "'", bkar)
                If per.EOF = False Then
                    EjecutarMdl(bkar, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?,?,1,?,?,'ING',?,?,?,'REGISTRO',?,?,?)", per.Fields("CUENTA").Value & "", per.Fields("NOMBRECUENTA").Value & "", diario, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), re & Val(txtnumero.Text), Month(dtfecha.Value), Val(txtvalorretiva.Text) * -1, DateValue(dtfecha.Value), Date.Now.Hour, Date.Now.Minute, usuario)
                End If
                ''''''CAJA'''''CAJA'''''CAJA
                If w <> 0 Then
                    'PARA QUE REALICE EL ASIENTO CUANDO DE ALGUN VALOR EN CONTADO E IGUAL EN CREDITO PARA QUE NO HAGA ASIENTO
                    per.Close()
                    per = New Recordset
                    ' The cash amount is posted negative to the CCAJACUENTA account, only when the
                    ' cash amount is not zero. The open recordset is closed before it is reused.
                    per.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCAJACUENTA", "") & "'", bkar)
                    If per.EOF = False Then
                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''registramos solamente los valores en contado
                        bkar.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & per.Fields("CUENTA").Value & "','" & per.Fields("NOMBRECUENTA").Value & "'," & diario & ",1,'" & EscaparSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & EscaparSQL(Mid(txtnombre.Text, 1, 35)) & "','" & re & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcontado.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Date.Now.Hour & "," & Date.Now.Minute & ",'" & usuario & "')")
                    End If
                End If
                ' The credit amount is posted negative to the supplier's payable account tc.
                If vcredito <> 0 Then
                    per.Close()
                    per = New Recordset
                    per.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & tc & "'", bkar)
                    If per.EOF = False Then
                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''registramos solamente los valores en credito
                        bkar.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & per.Fields("CUENTA").Value & "','" & per.Fields("NOMBRECUENTA").Value & "'," & diario & ",1,'" & EscaparSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & EscaparSQL(Mid(txtnombre.Text, 1, 35)) & "','" & re & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcredito.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Date.Now.Hour & "," & Date.Now.Minute & ",'" & usuario & "')")
                    End If
                End If
                ' The cheque amount is posted negative to the bank account found earlier.
                If vcheque <> 0 Then

                    per.Close()
                    per = New Recordset
                    per.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & cuenta & "'", bkar)

                    If per.EOF = False Then
                        bkar.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & per.Fields("CUENTA").Value & "','" & per.Fields("NOMBRECUENTA").Value & "'," & diario & ",1,'" & EscaparSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & EscaparSQL(Mid(txtnombre.Text, 1, 35)) & "','" & re & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcheque.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Date.Now.Hour & "," & Date.Now.Minute & ",'" & usuario & "')")
                    End If
                End If
                ' Transport is posted positive to the CTRANSCUENTA account. The entry balances
                ' when the column 5 sum plus VAT plus transport, less the discount, equals the
                ' total. For example, 100 plus 12 on the debit side against 1 + 3.36 + 107.64 on
                ' the credit side.
                If Val(txttransporte.Text) <> 0 Then
                    per.Close()
                    per = New Recordset
                    per.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CTRANSCUENTA", "") & "'", bkar)
                    If per.EOF = False Then
                        bkar.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & per.Fields("CUENTA").Value & "','" & per.Fields("NOMBRECUENTA").Value & "'," & diario & ",1,'" & EscaparSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & EscaparSQL(Mid(txtnombre.Text, 1, 35)) & "','" & re & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txttransporte.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Date.Now.Hour & "," & Date.Now.Minute & ",'" & usuario & "')")
                    End If
                End If
                per.Close()
                ' This drops zero lines, such as a 0% discount line. The condition is on the
                ' amount only, so it applies to every zero-valued row in the table, not just this
                ' entry.
                bkar.Execute("delete from TRANSACCIONES WHERE VALOR=0")
            Else
                p.Close()
            End If
            ''''''''''''''''''''''
            p = New Recordset
            ' The note is added to the purchase's COMPRA row in the supplier account. If the row
            ' already has payments, DEBE and PAGA both grow, so DEBE 100 and PAGA 40 with a note
            ' of 30 become 130 and 70. Otherwise only DEBE grows, on the row whose PAGA is 0.
            p.Open("select * from " & abono & " WHERE PROVEEDOR='" & EscaparSQL(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA' AND DEBE<>0 AND PAGA<>0", b)
            If p.EOF = False Then
                b.Execute("UPDATE " & abono & " SET DEBE=DEBE+" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & ",PAGA=PAGA+" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & " WHERE PROVEEDOR='" & EscaparSQL(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA' AND DEBE<>0 AND PAGA<>0")
            Else
                'no existe abonado en parciales
                b.Execute("UPDATE " & abono & " SET DEBE=DEBE+" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & " WHERE PROVEEDOR='" & EscaparSQL(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA' AND PAGA=0")
            End If
            p.Close()
            ' The last of these three updates runs on every matching row, so the final SALDO is
            ' always DEBE minus PAGA; in the example it becomes 60.
            b.Execute("UPDATE " & abono & " SET SALDO=DEBE WHERE PROVEEDOR='" & EscaparSQL(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA'")
            b.Execute("UPDATE " & abono & " SET SALDO=0 WHERE PROVEEDOR='" & EscaparSQL(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA' AND DEBE=PAGA")
            b.Execute("UPDATE " & abono & " SET SALDO=DEBE-PAGA WHERE PROVEEDOR='" & EscaparSQL(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA'")
            ' guardado is set only after all three commits, so an error raised between commits
            ' still leads the Catch into its rollback branch.
            b.CommitTrans()
            bd.CommitTrans()
            bkar.CommitTrans()
            guardado = True
            b.Close()
            bd.Close()
            bkar.Close()

            'VERIFICAR CUADRE ASIENTOS
            bandcuadre = VerAsientoCuadre(diario)
            If bandcuadre <> 0 Then
                MsgBox("Diario ->" & diario & " descuadrado revise las cuentas que esten bien configuradas")
            End If
            ''''''''''''''''''''
            Dim dd As String
            ' The state passed to RegistrarCaja follows tipo. Its amounts are cash plus cheque,
            ' then each one separately; the credit amount is not included.
            If tipo = 0 Then
                dd = "REGISTRO"
            Else
                dd = "MODIFICADO"
            End If
            RegistrarCaja(DIRECTORIOACTUAL, DateValue(dtfecha.Value), Str(Date.Now.Hour), Val(txtnumero.Text), ra, 0, Val(txtcontado.Text) + Val(txtcheque.Text), dd, Val(txtcontado.Text), Val(txtcheque.Text))
            ''''''''''''''''''''''''''''''''
            If tipo = 1 Then
                MsgBox("Registro Actualizado", MsgBoxStyle.Information, "Ingreso")
            End If
            ' The audit record is written for both new and modified notes, and carries the
            ' document type.
            RegistrarAuditoria(txtnumero.Text, "REGISTRO DE N.DEBITO COMPRA: " & cmbtipodoc.Text, "COMPRAS", usuario)
            ''''''''''''''''
            g.Rows = 2
            NuevaND()
        Catch
            ' Before the commits, all three connections are rolled back together and closed; the error text is shown.
            If Not guardado Then
                b.RollbackTrans()
                bd.RollbackTrans()
                bkar.RollbackTrans()
                b.Close()
                bd.Close()
                bkar.Close()
            End If
            ' Errors from the steps after the commit also reach this point; the message is shown
            ' but the saved data stays.
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal, for example a'b
    ''' becomes a''b.
    ''' </summary>
    Private Function EscaparSQL(ByVal texto As String) As String
        Return Replace(texto, "'", "''")
    End Function
End Class
