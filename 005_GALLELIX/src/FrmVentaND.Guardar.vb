' Saves a customer debit note from this form, both when it is new (tipo 0) and when an existing
' one is edited (tipo 1). It first validates the payment split, warehouses, grid, percentages,
' closed year, total, customer and note number, and any failed check shows a message and returns
' before anything is written. It then opens three ADODB connections (main data, kardex,
' accounting) and begins a transaction on each. Inside them it removes an edited note's earlier
' rows, inserts the payment row, header and detail lines, posts a journal entry to transacciones,
' and raises the linked invoice's balance. After the commits it may post per-product cost lines,
' checks that the entry balances, records the cash register, prints, audits and resets the form.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports ADODB
Partial Public Class FrmVentaND
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, for example
    ''' D'ORO becomes D''ORO. Nearly every string concatenated into the SQL below passes through
    ''' here.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Only the statements inside the Try write data, so every Exit Sub before it leaves the
    ''' database untouched. The tipo = 0 tests send any value other than 0 down the edit branches,
    ''' but the step that deletes the earlier rows runs only when tipo is exactly 1.
    ''' </summary>
    Sub GuardarND(ByVal tipo As Long)
        'tipo 0 la GRABACION SE REALIZA EN LA NUEVA NOTA DE DEBITO
        'tipo 1 la GRABACION SE REALIZA CUANDO SE MODIFICA LA NOTA DE DEBITO
        Call Totales()
        Dim cn As ADODB.Connection
        Dim rs2 As ADODB.Recordset
        Dim rs3 As ADODB.Recordset
        Dim cancelacion As String
        cancelacion = "VENTA"
        Dim gasto As String
        Dim gastoc As String
        Dim detallegasto As String
        Dim detallegastoc As String
        Dim clientecuenta As String
        Dim clientecuentanc As String
        Dim rstcfg As ADODB.Recordset
        Dim numerot As String
        Dim n As Object
        Dim diario As Long

        Dim numeroe As String
        Dim refigreso As String
        Dim obsegreso As String
        Dim numerod As Long
        Dim numerob As String
        Dim Costo As Double
        Dim rstproductos As ADODB.Recordset
        Dim stock As Double
        ' Defaults for the names that drive every statement below: header table, detail table,
        ' customer account table, payment table, the reference prefix used in transacciones, and
        ' the movement type used in kardex.
        gasto = "notacreditondcab"
        gastoc = "notacreditonddet"
        clientecuentanc = "clientecuentancnd"
        ' numeroe plus the note number forms the reference of the journal lines, and numerot is
        ' the kardex compraoventa value. The edit path deletes by these same strings, so changing
        ' them would orphan rows saved under the old values.
        numeroe = "NDCLI-" 'los numeros de fac e iniciales para kardex
        numerot = "NDEBITO"
        clientecuenta = "clientecuenta"
        ' The FACTURA branch assigns exactly the defaults above, so as written every document type
        ' resolves to the same tables and prefixes.
        If cmbtipodoc.Text = "FACTURA" Then
            cancelacion = "VENTA"
            gasto = "notacreditondcab"
            gastoc = "notacreditonddet"

            clientecuentanc = "clientecuentancnd"
            numeroe = "NDCLI-" 'los numeros de fac e iniciales para kardex
            numerot = "NDEBITO"
            clientecuenta = "clientecuenta"
        End If

        Dim valordebe As Double
        Dim calculodebe As Double
        ' The cash, credit and cheque split must equal the total minus both withholdings, compared
        ' at 2 decimals. Example: total 27.40, income withholding 0.25, VAT withholding 0.72 gives
        ' valordebe 26.43, so a split of 20 + 6.43 + 0 passes and 20 + 6.40 fails.
        calculodebe = Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text)
        valordebe = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text))
        If Math.Round(calculodebe, 2) <> Math.Round(valordebe, 2) Then
            MsgBox("El valor a redistribuir en contado, credito o cheque para el pago es diferente tiene que ser igual a " & valordebe, MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If
        If cmbtipodoc.Text = "VENTA" Then
            If tipo = 0 Then
            End If
        End If
        If tipo = 0 Then

        End If

        If cmbtipodoc.Text <> "NENTREGA" Then

        End If

        ' The warehouse check uses its own short-lived connection. Row 0 of g is the header, so
        ' rows 1 to Rows - 1 are tested, and a row with a blank product code still needs a valid
        ' warehouse in column 0. On a miss the offending cell is selected and the save stops.
        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        For n = 1 To g.Rows - 1
            'VERIFICAMOS SI EXISTE LA BODEGA
            rs3 = New ADODB.Recordset
            rs3.Open("select * from bodegas where codigo='" & TextoSql(g.TextMatrix(n, 0)) & "';", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs3.EOF Then
                MsgBox("no existe bodega ->[ " & g.TextMatrix(n, 0) & " ]", MsgBoxStyle.Information, "Informacion")
                g.Row = n
                g.Col = 0
                g.Focus()
                rs3.Close()
                cn.Close()
                Exit Sub
            End If
            rs3.Close()
        Next
        cn.Close()

        ' A grid that holds only the header and one row with a blank product column counts as
        ' having no products.
        If g.Rows = 2 And Trim(g.TextMatrix(1, 1)) = "" Then
            MsgBox("Ingrese por lo menos un producto", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If

        ' A return of 1 from VerSiExisteCodigo ends the save, and that function shows its own
        ' feedback if any.
        If VerSiExisteCodigo() = 1 Then Exit Sub
        ' Only the upper bound of the discount and VAT percentages is enforced here.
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
        ' The closed-year test uses the year of the note date, not of today.
        If VerificarCierre(Year(DateValue(dtfecha.Value))) = 1 Then
            MsgBox("Este año esta cerrado, IMPOSIBLE CONTINUAR", MsgBoxStyle.Information, "INFORMACION")
            Exit Sub
        End If
        ' A zero total sends focus to the grid, and a blank customer RUC sends it to the RUC box,
        ' both without a message.
        If Val(txttotal.Text) = 0 Then g.Focus() : Exit Sub
        If Trim(txtruc.Text) = "" Then txtruc.Focus() : Exit Sub
        Dim Asiento As String
        Dim conta As ADODB.Connection
        Asiento = ""
        conta = New ADODB.Connection
        conta.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conta.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' For a new note, the number currently shown must not already exist as a header refegreso.
        ' This read runs on a separate connection outside the save transaction and before NumeroND
        ' produces the new number.
        If tipo = 0 Then
            'VERIFICAR SI EL NUMERO DE INGRESO YA EXISTE'
            rs2 = New ADODB.Recordset
            rs2.Open("select * from " & gasto & " where refegreso='" & TextoSql(txtnumero.Text) & "'", conta, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs2.EOF Then
                MsgBox("Numero de Egreso existente", MsgBoxStyle.Information, "Información")
                rs2.Close()
                conta.Close()
                Exit Sub
            End If
            rs2.Close()
        End If

        conta.Close()
        ' Only new notes get a fresh number. An edit keeps the shown number, and every delete,
        ' insert and update below is keyed on txtnumero.
        If tipo = 0 Then Call NumeroND() 'Nuevo Numero
        Dim rstcaja As ADODB.Recordset

        ' Three connections are used: main data (NombreBD) for payments, headers, details,
        ' products and customer accounts; kardex (NombreBDKAR); and accounting (NombreBDCON) for
        ' CUENTAS and transacciones. Each has its own transaction, so they are committed one after
        ' another rather than as a single unit.
        Dim oConbcocaja As ADODB.Connection
        oConbcocaja = New ADODB.Connection
        oConbcocaja.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        oConbcocaja.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim oConbcokar As ADODB.Connection
        oConbcokar = New ADODB.Connection
        oConbcokar.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        oConbcokar.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
        Dim oConbco As ADODB.Connection

        oConbco = New ADODB.Connection
        oConbco.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        oConbco.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

        ' Tells the Catch whether rollbacks are needed. It becomes True only after all three
        ' BeginTrans calls and goes back to False once all three commits have run.
        Dim transaccionabierta As Boolean = False
        Try


            oConbcocaja.BeginTrans()
            oConbcokar.BeginTrans()
            oConbco.BeginTrans()
            transaccionabierta = True
            ' Edit path: everything the earlier save of this note wrote is reversed or deleted,
            ' and the code below then writes it again from the form, as if it were new.
            If tipo = 1 Then
                Dim rstkarnd As ADODB.Recordset
                rstkarnd = New ADODB.Recordset
                rstkarnd.Open("select * from " & gastoc & " where refegreso='" & TextoSql(txtnumero.Text) & "'", oConbcocaja, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                While Not rstkarnd.EOF

                    rstkarnd.MoveNext()
                End While

                rstkarnd.Close()
                ' The stored note's amount comes off the invoice row it was saved against again:
                ' the save below adds it to DEBE (and PAGA, on a paid row), so without this step
                ' the invoice would carry the note twice.
                rstkarnd = AbrirMdl(oConbcocaja, "select * from " & gasto & " where refegreso=?", txtnumero.Text)
                If Not rstkarnd.EOF Then
                    ' The stored note amount is its contado plus credito plus cheque, with & ""
                    ' turning a Null field into an empty string that Val reads as 0. Example:
                    ' stored 50 + 0 + 10 = 60 takes an invoice row from DEBE 200 and PAGA 200 to
                    ' 140 and 140, while a row with PAGA 0 only loses 60 from DEBE.
                    Dim valornota As Double = Val(rstkarnd("contado").Value & "") + Val(rstkarnd("credito").Value & "") + Val(rstkarnd("cheque").Value & "")
                    EjecutarMdl(oConbcocaja, "UPDATE " & clientecuenta & " SET DEBE=DEBE-?,PAGA=PAGA-CASE WHEN PAGA<>0 THEN ? ELSE 0 END WHERE CLIENTE=? AND FACTURA=? AND DESCRIPCION='FACTURA'", valornota, valornota, rstkarnd("cliente").Value & "", rstkarnd("nfactura").Value & "")
                End If
                rstkarnd.Close()
                ' Payment rows are matched on factura equal to the note number, header and detail
                ' rows on refegreso, kardex rows on reference plus the NDEBITO type, and journal
                ' lines on the prefixed reference. These keys mirror how the inserts below store
                ' them.
                oConbcocaja.Execute("delete from " & clientecuentanc & " where factura='" & TextoSql(txtnumero.Text) & "'")
                oConbcocaja.Execute("delete from " & gasto & " where refegreso='" & TextoSql(txtnumero.Text) & "'")
                oConbcocaja.Execute("delete from " & gastoc & " where refegreso='" & TextoSql(txtnumero.Text) & "'")
                oConbcokar.Execute("delete from kardex where referencia='" & TextoSql(txtnumero.Text) & "' and compraoventa='" & numerot & "'")
                oConbco.Execute("delete from transacciones where referencia='" & numeroe & TextoSql(txtnumero.Text) & "'")
            End If

            'inserta el abono
            oConbcocaja.Execute("insert into " & clientecuentanc & "(cliente,fecha,factura,tipopago,descripcion,documento,fechacreacion,debe,paga,saldo,contado,credito,cheque,numcheque,banco)" & _
             " values('" & IIf(txtruc.Text = "", " ", TextoSql(txtruc.Text)) & "'," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & TextoSql(txtnumero.Text) & "','" & TextoSql(cmbtipopago.Text) & "','FACTURA','" & TextoSql(txtnumero.Text) & "'," & sigfech & Format(Date.Now, FORMATF) & sigfech & "," & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & "," & Val(txtcontado.Text) + Val(txtcheque.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcontado.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcheque.Text) & ",'" & IIf(txtnumcheque.Text = "", "NE", TextoSql(txtnumcheque.Text)) & "','" & IIf(txtbanco.Text = "", "NE", TextoSql(txtbanco.Text)) & "')")

            'inserta el encabezado
            Dim efectivo As Object
            Dim cheque As Object
            Dim credito As Object
            Dim numecheque As Object
            ' efectivo, credito and cheque decide further down which journal lines are written:
            ' cash account, customer account and bank account, each only when its amount is
            ' nonzero.
            efectivo = Val(txtcontado.Text)
            credito = Val(txtcredito.Text)
            cheque = Val(txtcheque.Text)
            numecheque = txtnumcheque.Text
            Dim retRTA As Object
            Dim retIVA As Object
            retRTA = 0
            retIVA = 0
            Dim serieret As String
            serieret = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-")
            Dim numeroautorizacion As String
            Dim tipocliente As String
            Dim tipoproveedor As String
            Dim idcliente As String
            Dim idproveedor As String
            Dim montocontable As Long
            Dim tipopago As String
            Dim tparcial As String
            tparcial = "1"
            tipocliente = "c"
            tipoproveedor = "c"
            montocontable = 0
            tipopago = "CO"
            If efectivo <> 0 Then tipopago = "CO" Else tipopago = "CR"
            'SABER SI ESTA ANTICIPADA
            rs2 = New ADODB.Recordset
            rs2.Open("select * from " & clientecuenta & " where descripcion='ABONO' and cliente='" & TextoSql(txtruc.Text) & "' and factura='" & TextoSql(txtnumfactura.Text) & "'", oConbcocaja, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs2.EOF Then
            End If
            rs2.Close()
            ' Inserts the header with ESTADO REGISTRO and nfactura holding the invoice the note
            ' applies to. DESCUENTO first receives the discount amount from txtdescuento, and the
            ' update below replaces it with the percentage. The fixed locals tparcial,
            ' tipocliente, tipoproveedor and montocontable fill TIPOPRECIO, tarjetacred,
            ' tipocredito and mesesplazo, and VENDEDOR, guiaremision and ttransporte are written
            ' as zeros.
            oConbcocaja.Execute("insert into " & gasto & "(REFEGRESO,fecha,CLIENTE,DESCRIPCION,ESTADO,DESCUENTO,transporte,IVA,contado,credito,cheque,numcheque,banco,APAGAR,PAGO,PLAZO,VENDEDOR,bodegac,guiaremision,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,tsubtotalsiniva,tsubtotalconiva,totalneto,HORA,MINUTO,USUARIO,TIPOPRECIO,numeroautorizacion,fechacreacion,tarjetacred,tipocredito,mesesplazo,RETENCIONIMPUESTO,RETENCIONIVA,nfactura)" & _
              " values('" & TextoSql(txtnumero.Text) & "'," & sigfech & Format(Me.dtfecha.Value, FORMATF) & sigfech & ",'" & TextoSql(txtruc.Text) & "','" & Replace(txtconcepto.Text, "'", "''") & " ','REGISTRO'," & Val(txtdescuento.Text) & "," & Val(txttransporte.Text) & "," & Val(txtivaporc.Text) & "," & Val(txtcontado.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcheque.Text) & ",'" & IIf(txtnumcheque.Text = "", "NE", TextoSql(txtnumcheque.Text)) & "','" & IIf(txtbanco.Text = "", "NE", TextoSql(txtbanco.Text)) & "'," & Val(txttotal.Text) & ",'" & TextoSql(cmbtipopago.Text) & "','" & Val(cmbplazo.Text) & "',0" & ",'" & CODIGOBODEGA & "','0'," & Val(txtsubtotal.Text) & "," & Val(txtdescuento.Text) & "," & Val(txtsubtotal.Text) & ",0," & Val(txtiva0.Text) & "," & Val(txtvaloriva.Text) & "," & Val(txttotal.Text) & "," & Val(txtiva0.Text) & "," & Val(txtiva.Text) & "," & Val(txttotal.Text) & "," & Now.Hour & "," & Now.Minute & ",'" & usuario & "'," & tparcial & "," & "'" & ObtenerNumeroautorizacion("NC") & "'," & sigfech & Format(DateValue(Date.Now), FORMATF) & sigfech & ",'" & tipocliente & "','" & tipoproveedor & "'," & montocontable & "," & Val(txtporcrenta.Text) & "," & Val(txtporciva.Text) & ",'" & TextoSql(txtnumfactura.Text) & "')")
            ' Only a new FACTURA note stores numeroegreso as the NDCLI numbering of the point of
            ' sale held in the FPUNTOVENTAND setting. Because this runs inside the main
            ' transaction, a rollback also undoes it.
            If tipo = 0 Then
                If cmbtipodoc.Text = "FACTURA" Then
                    oConbcocaja.Execute("UPDATE puntoemision SET numeracion=" & numeroegreso & " WHERE TIPO='NDCLI' AND punto_de_venta='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTAND", "001-001-") & "'")
                End If
            Else
                ' On an edit, the header just inserted is marked MODIFICADO.
                oConbcocaja.Execute("update " & gasto & " set estado='MODIFICADO' where refegreso='" & TextoSql(txtnumero.Text) & "'")
            End If


            ' Sets the header's percentage columns from the text boxes: discount percent over the
            ' amount inserted above, then VAT percent and both withholding percents.
            oConbcocaja.Execute("UPDATE " & gasto & " SET DESCUENTO=" & Val(txtdescuentoporc.Text) & " WHERE REFEGRESO='" & TextoSql(txtnumero.Text) & "';")
            oConbcocaja.Execute("UPDATE " & gasto & " SET IVA=" & Val(txtivaporc.Text) & " WHERE REFEGRESO='" & TextoSql(txtnumero.Text) & "';")
            oConbcocaja.Execute("UPDATE " & gasto & " SET RETENCIONIVA=" & Val(txtporciva.Text) & " WHERE REFEGRESO='" & TextoSql(txtnumero.Text) & "'")
            oConbcocaja.Execute("UPDATE " & gasto & " SET RETENCIONIMPUESTO=" & Val(txtporcrenta.Text) & " WHERE REFEGRESO='" & TextoSql(txtnumero.Text) & "'")

            Dim rstkardex As ADODB.Recordset
            rstkardex = New ADODB.Recordset
            ' The next kardex number is the current maximum plus one. On an empty table the
            ' maximum is Null, which & "" and Val turn into 0, so numerod becomes 1.
            rstkardex.Open("select max(numero) as num from kardex;", oConbcokar, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rstkardex.EOF Then numerod = Val(rstkardex("num").Value & "") + 1
            rstkardex.Close()

            ' Only rows with both a warehouse code and a product code are saved. The cost is read
            ' from productos for that product in that warehouse, and if no product row matches,
            ' Costo keeps the value of the previous saved row, or 0 on the first.
            For n = 1 To g.Rows - 1
                If Trim(g.TextMatrix(n, 0)) <> "" And Trim(g.TextMatrix(n, 1)) <> "" Then
                    'TOMAMOS EL VALOR DEL COSTO ACTUAL
                    rstproductos = New ADODB.Recordset
                    rstproductos.Open("select * from productos where codigo='" & TextoSql(g.TextMatrix(n, 1)) & "' and cbodega='" & TextoSql(g.TextMatrix(n, 0)) & "'", oConbcocaja, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Not rstproductos.EOF Then
                        Costo = rstproductos("costo").Value
                        stock = rstproductos("stock").Value
                    End If
                    rstproductos.Close()
                    'INSERTAMOS EL DETALLE DEL EEN NOTA DE CREDITO DE CLIENTES
                    oConbcocaja.Execute("insert into " & gastoc & "(refegreso,codigo,cantidad,costo,precio,bodegas,CONOSINIVA,eti,unid,descripcionp) values ('" & TextoSql(txtnumero.Text) & "','" & TextoSql(g.TextMatrix(n, 1)) & "'," & Val(g.TextMatrix(n, 3)) & "," & Costo & "," & Val(g.TextMatrix(n, 4)) & ",'" & TextoSql(g.TextMatrix(n, 0)) & "','" & TextoSql(Mid(g.TextMatrix(n, 7) & " ", 1, 1)) & "','" & TextoSql(g.TextMatrix(n, 8)) & "'," & Val(g.TextMatrix(n, 9)) & ",'" & TextoSql(g.TextMatrix(n, 2)) & "')")
                    Dim numerostk As Double
                    numerostk = Val(g.TextMatrix(n, 3)) * Val(g.TextMatrix(n, 9))
                End If
            Next

            'SACAMOS LA SUMA DEL IVA SAP SUBTOTAL IVA Y SUBTOTAL IVA
            'TODOS LOS CALCULOS
            rs2 = New ADODB.Recordset
            ' Joins the new header with CLIENTES on the RUC. If the customer has no CLIENTES row,
            ' no row comes back and the whole journal entry is skipped, while the invoice balance
            ' update after it still runs.
            rs2.Open("select * from " & gasto & " CAB,CLIENTES WHERE CAB.CLIENTE=CLIENTES.RUC AND REFEGRESO='" & TextoSql(txtnumero.Text) & "'", oConbcocaja, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Dim IVASINI As Double
            Dim IVACONI As Double
            Dim VALORIVA As Double
            Dim sumaventa As Double
            Dim sumaiva0 As Double
            Dim ivaventa As Object
            Dim CTAGASTOoIMPUESTO As String
            Dim cuentacheque As String
            Dim cheque1 As String
            Dim cheque2 As String
            Dim rstcuenta As ADODB.Recordset
            Dim rstbanco As ADODB.Recordset
            Dim cuentacontable As Object
            Dim cuentabanco As String
            Dim cuentacliente As Object
            If Not rs2.EOF Then
                IVASINI = rs2("tsubtotalsiniva").Value
                IVACONI = rs2("tsubtotalconiva").Value
                VALORIVA = rs2("tvaloriva").Value

                'obtenemos la cuenta del banco
                rstbanco = New Recordset
                ' The bank's ledger account comes from bancos by the code typed in txtbanco, and
                ' it is used only for the cheque line.
                rstbanco.Open("select * from bancos WHERE codigo='" & TextoSql(Me.txtbanco.Text) & "'", oConbcocaja, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not rstbanco.EOF Then cuentabanco = rstbanco("cuenta").Value
                rstbanco.Close()

                'OBTENEMOS LA CONTABILIDAD DEL CLIENTE
                cuentacliente = ""
                rs2 = New ADODB.Recordset
                ' The customer's ledger account comes from the clientecuenta column of CLIENTES,
                ' and it is used for the credit line.
                rs2.Open("select * from CLIENTES where ruc='" & TextoSql(Trim(txtruc.Text)) & "'", oConbcocaja, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not rs2.EOF Then cuentacliente = rs2("clientecuenta").Value
                rs2.Close()
                rs2 = New ADODB.Recordset
                ' Splits the stored detail by tax flag: lines flagged * add to sumaventa, all
                ' others add to sumaiva0, each line rounded to 2 decimals first. Example: * 2 × 10
                ' and blank 1 × 5 give sumaventa 20, sumaiva0 5 and totaldia 25.
                rs2.Open("select CONOSINIVA,cantidad,PRECIO from " & gastoc & " where refEgreso='" & TextoSql(txtnumero.Text) & "'", oConbcocaja, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                While Not rs2.EOF
                    If rs2.Fields("conosiniva").Value = "*" Then
                        sumaventa = sumaventa + Math.Round(rs2.Fields("CANTIDAD").Value * rs2.Fields("PRECIO").Value, 2)
                    Else
                        sumaiva0 = sumaiva0 + Math.Round(rs2.Fields("CANTIDAD").Value * rs2.Fields("PRECIO").Value, 2)
                    End If
                    rs2.MoveNext()
                End While
                rs2.Close()
                Dim totaldia As Double

                totaldia = sumaventa + sumaiva0
                Dim cuentagasto As String
                ' A PROFORMA posts no journal entry. Otherwise the next journal number is the
                ' DIARIO counter plus one, or 1 if there is no DIARIO row, in which case the
                ' UPDATE that follows changes nothing.
                If cmbtipodoc.Text <> "PROFORMA" Then
                    rs2 = New ADODB.Recordset
                    rs2.Open("select NUMERO from numeracion where documento='DIARIO'", oConbcocaja, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Not rs2.EOF Then diario = rs2("NUMERO").Value + 1 Else diario = 1
                    rs2.Close()
                    oConbcocaja.Execute("UPDATE NUMERACION SET NUMERO=" & diario & " WHERE documento='DIARIO'")

                    Dim descuento As Object
                    ' The percentage-based discount computed first, for example 25 at 10% giving
                    ' 2.50, is immediately replaced by the txtdescuento amount, and that amount is
                    ' what gets posted.
                    descuento = Format((totaldia / 100 * Val(txtdescuentoporc.Text)), "0.00")
                    descuento = Val(txtdescuento.Text)
                    rstcfg = New Recordset
                    ' Each line looks up its account code, taken from a setting under
                    ' DATOSBASICOS, in CUENTAS, and skips the line when the code is not found. A
                    ' skipped line leaves the entry unbalanced, which VerAsientoCuadre reports
                    ' later.
                    rstcfg.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FDSCTOCUENTA") & "'", oConbco, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    ' Discount, cash, credit, cheque and withholding lines carry positive values.
                    ' Sales, 0% sales, VAT and transport lines carry negative values.
                    If Not rstcfg.EOF Then
                        'GUARDAR TRANSACCION CONTABLES DESCUENTO
                        oConbco.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & rstcfg("CUENTA").Value & "','" & rstcfg("NOMBRECUENTA").Value & "'," & diario & ",1,'" & Replace(Mid(txtconcepto.Text, 1, 35), "'", "''") & "   " & Replace(Mid(txtnombre.Text, 1, 35), "'", "''") & "','" & numeroe & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & descuento & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                    'GUARDAR TRANSACCION CONTABLES VENTA
                    rstcfg = New Recordset
                    ' The sales line and the 0% line are written only for FACTURA. For any other
                    ' type the recordset is never opened, and the State test skips the insert
                    ' instead of reading a closed recordset.
                    If cmbtipodoc.Text = "FACTURA" Then rstcfg.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FVENTASCUENTA") & "'", oConbco, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If rstcfg.State = ObjectStateEnum.adStateOpen AndAlso Not rstcfg.EOF Then
                        oConbco.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & rstcfg("CUENTA").Value & "','" & rstcfg("NOMBRECUENTA").Value & "'," & diario & ",1,'" & Replace(Mid(txtconcepto.Text, 1, 35), "'", "''") & "   " & Replace(Mid(txtnombre.Text, 1, 35), "'", "''") & "','" & numeroe & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(sumaventa) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                    'GUARDAR TRANSACCION CONTABLES IVA 0%
                    rstcfg = New Recordset
                    If cmbtipodoc.Text = "FACTURA" Then rstcfg.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVA0CUENTA") & "'", oConbco, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If rstcfg.State = ObjectStateEnum.adStateOpen AndAlso Not rstcfg.EOF Then
                        oConbco.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & rstcfg("CUENTA").Value & "','" & rstcfg("NOMBRECUENTA").Value & "'," & diario & ",1,'" & Replace(Mid(txtconcepto.Text, 1, 35), "'", "''") & "   " & Replace(Mid(txtnombre.Text, 1, 35), "'", "''") & "','" & numeroe & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & sumaiva0 * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                    'GUARDAR TRANSACCION CONTABLES IVA 12%
                    rstcfg = New Recordset
                    ' The VAT line posts the negated txtvaloriva, the same figure stored in the
                    ' header's tvaloriva.
                    rstcfg.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVACUENTA") & "'", oConbco, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Not rstcfg.EOF Then
                        ivaventa = VALORIVA
                        oConbco.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & rstcfg("CUENTA").Value & "','" & rstcfg("NOMBRECUENTA").Value & "'," & diario & ",1,'" & Replace(Mid(txtconcepto.Text, 1, 35), "'", "''") & "   " & Replace(Mid(txtnombre.Text, 1, 35), "'", "''") & "','" & numeroe & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtvaloriva.Text) * -1 & "," & sigfech & Format(DateValue(Me.dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                    'GUARDAR TRANSACCION CONTABLES RETENCION RENTA
                    rstcfg = New Recordset
                    rstcfg.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FRETCUENTA") & "'", oConbco, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Not rstcfg.EOF Then
                        ' The withholding lines go through EjecutarMdl with ? placeholders, so
                        ' their values are passed in placeholder order rather than concatenated.
                        ' The description is still the first 35 characters of the concept, three
                        ' spaces, then the first 35 of the customer name.
                        EjecutarMdl(oConbco, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?,?,1,?,?,'ING',?,?,?,'REGISTRO',?,?,?)", rstcfg("CUENTA").Value & "", rstcfg("NOMBRECUENTA").Value & "", diario, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), numeroe & txtnumero.Text, Month(dtfecha.Value), Val(txtvalorretrenta.Text), DateValue(dtfecha.Value), Now.Hour, Now.Minute, usuario)
                    End If

                    'GUARDAR TRANSACCION CONTABLES RETENCION IVA
                    rstcfg = New Recordset
                    rstcfg.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCECUENTA") & "'", oConbco, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Not rstcfg.EOF Then
                        EjecutarMdl(oConbco, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?,?,1,?,?,'ING',?,?,?,'REGISTRO',?,?,?)", rstcfg("CUENTA").Value & "", rstcfg("NOMBRECUENTA").Value & "", diario, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), numeroe & txtnumero.Text, Month(dtfecha.Value), Val(txtvalorretiva.Text), DateValue(dtfecha.Value), Now.Hour, Now.Minute, usuario)
                    End If

                    'GUARDAR TRANSACCION CONTABLES CAJA
                    If efectivo <> 0 Then
                        rstcfg = New Recordset
                        rstcfg.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCAJACUENTA") & "'", oConbco, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        If Not rstcfg.EOF Then
                            oConbco.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & rstcfg("CUENTA").Value & "','" & rstcfg("NOMBRECUENTA").Value & "'," & diario & ",1,'" & Replace(Mid(txtconcepto.Text, 1, 35), "'", "''") & "   " & Replace(Mid(txtnombre.Text, 1, 35), "'", "''") & "','" & numeroe & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcontado.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                        End If
                    End If

                    'GUARDAR TRANSACCION CONTABLES CREDITO
                    If credito <> 0 Then
                        rstcfg = New Recordset
                        rstcfg.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & cuentacliente & "'", oConbco, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        If Not rstcfg.EOF Then
                            oConbco.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & rstcfg("CUENTA").Value & "','" & rstcfg("NOMBRECUENTA").Value & "'," & diario & ",1,'" & Replace(Mid(txtconcepto.Text, 1, 35), "'", "''") & "   " & Replace(Mid(txtnombre.Text, 1, 35), "'", "''") & "','" & numeroe & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcredito.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                        End If
                    End If

                    'GUARDAR TRANSACCION CONTABLES CHEQUES
                    If cheque <> 0 Then
                        rstcfg = New Recordset
                        rstcfg.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & cuentabanco & "'", oConbco, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        If Not rstcfg.EOF Then
                            oConbco.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & rstcfg("CUENTA").Value & "','" & rstcfg("NOMBRECUENTA").Value & "'," & diario & ",1,'" & Replace(Mid(txtconcepto.Text, 1, 35), "'", "''") & "   " & Replace(Mid(txtnombre.Text, 1, 35), "'", "''") & "','" & numeroe & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcheque.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                        End If
                    End If

                    'GUARDAR TRANSACCION CONTABLES TRANSPORTE
                    If Not Val(txttransporte.Text) = 0 Then
                        rstcfg = New Recordset
                        rstcfg.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FTRANSCUENTA") & "'", oConbco, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        If Not rstcfg.EOF Then
                            oConbco.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & rstcfg("CUENTA").Value & "','" & rstcfg("NOMBRECUENTA").Value & "'," & diario & ",1,'" & Replace(Mid(txtconcepto.Text, 1, 35), "'", "''") & "   " & Replace(Mid(txtnombre.Text, 1, 35), "'", "''") & "','" & numeroe & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txttransporte.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                        End If
                    End If
                    rstcfg.Close()

                    ' Removes every transacciones row whose VALOR is 0, not only the lines of this
                    ' entry, so lines left at zero by empty amounts never remain.
                    oConbco.Execute("delete from TRANSACCIONES WHERE VALOR=0")
                End If
            End If

            rs2 = New ADODB.Recordset
            ' The invoice row is raised by the note total. A row with both DEBE and PAGA nonzero
            ' gets it on both columns, and a row with PAGA 0 gets it on DEBE only. Example with a
            ' note of 20: DEBE 100 and PAGA 30 become 120 and 50, while DEBE 100 and PAGA 0 become
            ' 120 and 0.
            rs2.Open("select * from " & clientecuenta & " WHERE CLIENTE='" & TextoSql(txtruc.Text) & "' AND FACTURA='" & TextoSql(txtnumfactura.Text) & "' AND DESCRIPCION='FACTURA' AND DEBE<>0 AND PAGA<>0", oConbcocaja, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs2.EOF Then
                oConbcocaja.Execute("UPDATE " & clientecuenta & " SET DEBE=DEBE+" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & ",PAGA=PAGA+" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & " WHERE CLIENTE='" & TextoSql(txtruc.Text) & "' AND FACTURA='" & TextoSql(txtnumfactura.Text) & "' AND DESCRIPCION='FACTURA' AND DEBE<>0 AND PAGA<>0")
            Else
                oConbcocaja.Execute("UPDATE " & clientecuenta & " SET DEBE=DEBE+" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & " WHERE CLIENTE='" & TextoSql(txtruc.Text) & "' AND FACTURA='" & TextoSql(txtnumfactura.Text) & "' AND DESCRIPCION='FACTURA' AND PAGA=0")
            End If
            rs2.Close()

            ' Of the three SALDO updates, the last one sets SALDO to DEBE minus PAGA on every
            ' matching row and so decides the result, for example 120 - 50 = 70.
            oConbcocaja.Execute("UPDATE " & clientecuenta & " SET SALDO=DEBE WHERE CLIENTE='" & TextoSql(txtruc.Text) & "' AND FACTURA='" & TextoSql(txtnumfactura.Text) & "' AND DESCRIPCION='FACTURA'")
            oConbcocaja.Execute("UPDATE " & clientecuenta & " SET SALDO=0 WHERE CLIENTE='" & TextoSql(txtruc.Text) & "' AND FACTURA='" & TextoSql(txtnumfactura.Text) & "' AND DESCRIPCION='FACTURA' AND DEBE=PAGA")
            oConbcocaja.Execute("UPDATE " & clientecuenta & " SET SALDO=DEBE-PAGA WHERE CLIENTE='" & TextoSql(txtruc.Text) & "' AND FACTURA='" & TextoSql(txtnumfactura.Text) & "' AND DESCRIPCION='FACTURA'")

            ' Commits in the same order the transactions were begun, and the flag is cleared only
            ' after all three.
            oConbcocaja.CommitTrans()
            oConbcokar.CommitTrans()
            oConbco.CommitTrans()
            transaccionabierta = False

            oConbcocaja.Close()
            oConbcokar.Close()

            oConbco.Close()

            'Actualizar el costo de los productos 
            If asientocosto = 1 Then
                oConbcocaja = New ADODB.Connection
                oConbcocaja.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                oConbcocaja.Open(NombreCONEXION & NombreBD & contraseñabd)

                oConbco = New ADODB.Connection
                oConbco.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                oConbco.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

                If Me.check1.CheckState = CheckState.Unchecked Then
                    Dim rsproductos As ADODB.Recordset
                    rsproductos = New ADODB.Recordset
                    rsproductos.Open("select DISTINCT CODIGO from " & gastoc & " where REFEGRESO='" & TextoSql(txtnumero.Text) & "'", oConbcocaja, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    Dim valor_costo_producto As Double
                    Dim cuentacostoproducto As String
                    While Not rsproductos.EOF
                        ' For each distinct product code on the note, the CalcularCostoProductos
                        ' amount is posted under the same journal number, with origin EGR. It goes
                        ' positive to the FCVTACUENTA account and negative to the account that
                        ' cuentacontableitem returns for the product, so each pair nets to zero.
                        valor_costo_producto = CalcularCostoProductos(txtnumero.Text, gastoc, rsproductos("CODIGO").Value)

                        rstcfg = New Recordset
                        rstcfg.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCVTACUENTA") & "'", oConbco, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        If Not rstcfg.EOF Then
                            oConbco.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & rstcfg("cuenta").Value & "','" & rstcfg("nombrecuenta").Value & "'," & diario & ",1,'" & Replace(Mid(txtconcepto.Text, 1, 35), "'", "''") & "   " & Replace(Mid(txtnombre.Text, 1, 35), "'", "''") & "','" & numeroe & TextoSql(txtnumero.Text) & "','EGR'," & Month(dtfecha.Value) & "," & Math.Round(Val(valor_costo_producto), 2) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                        End If

                        cuentacostoproducto = cuentacontableitem(rsproductos("codigo").Value)
                        rstcfg = New Recordset
                        rstcfg.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & cuentacostoproducto & "'", oConbco, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                        If Not rstcfg.EOF Then
                            oConbco.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & rstcfg("cuenta").Value & "','" & rstcfg("nombrecuenta").Value & "'," & diario & ",1,'" & Replace(Mid(txtconcepto.Text, 1, 35), "'", "''") & "   " & Replace(Mid(txtnombre.Text, 1, 35), "'", "''") & "','" & numeroe & TextoSql(txtnumero.Text) & "','EGR'," & Month(dtfecha.Value) & "," & Math.Round(Val(valor_costo_producto * -1), 2) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                        End If

                        rsproductos.MoveNext()
                    End While

                End If
                oConbcocaja.Close()
                oConbco.Close()
            End If

            ' An unbalanced entry only raises a warning, and nothing is undone. When the journal
            ' block was skipped, diario still holds 0.
            If VerAsientoCuadre(diario) <> 0 Then 'VERIFICAR EL NUMERO DE DIARIO
                MsgBox("Diario ->" & diario & " descuadrado revise las cuentas que esten bien configuradas")
            End If


            Dim estado As String
            If tipo = 0 Then
                estado = "REGISTRO"
            Else
                estado = "MODIFICADO"
            End If
            ' The cash register records cash plus cheque received, and the credit part is left out. The
            ' state is REGISTRO for a new note and MODIFICADO for an edit.
            RegistrarCaja(DIRECTORIOACTUAL, DateValue(dtfecha.Value), Str(Now.Hour), txtnumero.Text, numerot, Val(txtcontado.Text) + Val(txtcheque.Text), 0, estado, Val(txtcontado.Text), Val(txtcheque.Text))

            ' Only an edit confirms with a message, and a new note goes straight on.
            If tipo = 1 Then MsgBox("Registro Actualizado", MsgBoxStyle.Information, "Ingreso")
            Dim respu As MsgBoxResult
            ' The print question appears only when FACELETRONICA is 0.
            If FACELETRONICA = 0 Then
                respu = MsgBox("IMPRIMIR Nota Debito DE " & cmbtipodoc.Text, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Ingreso")
                If respu = MsgBoxResult.Yes Then
                End If
            End If

            ' The journal entry printout is found by the same prefixed reference used on the
            ' journal lines.
            ImprimirAsientoContableCompraVenta(numeroe, txtnumero.Text, 0)
            ' Cuts the grid back to the header plus one empty row before the audit entry and
            ' NuevaND prepare the form for the next note.
            g.Rows = 2
            RegistrarAuditoria(txtnumero.Text, "REGISTRO DE N.DEBITO VENTA: " & cmbtipodoc.Text, "VENTAS", usuario)
            Call NuevaND()

        Catch ex As Exception
            ' On an error before the commits, all three transactions are rolled back together.
            ' After the commits the note is saved and only the error is shown.
            If transaccionabierta Then
                oConbcocaja.RollbackTrans()
                oConbcokar.RollbackTrans()
                oConbco.RollbackTrans()
            End If
            ' Err.Description is shown in both cases, whether or not a rollback was done.
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub
End Class
