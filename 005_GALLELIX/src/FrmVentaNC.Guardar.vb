' Saves a sales credit note against a FACTURA, NVENTA or NENTREGA document, and each of the three
' kinds writes to its own header, detail, payment and customer-ledger tables under its own
' reference prefix. GuardarNC validates the form and then opens three connections. The main one
' (Co) holds notes, products and customer ledgers, Co2 holds kardex and Co4 holds CUENTAS and
' transacciones. Every write between BeginTrans and the three commits runs inside one transaction
' per connection. With tipo 1 it first reverses the stored note and then writes it again exactly
' as a new one. After the commits it may post cost lines, checks that the journal balances,
' registers the cash movement, prints and resets; ComandoSQL, EjecutarSQL and AbrirSQL bind each ?
' placeholder, in order, to the trailing arguments as text.
Imports ADODB

Partial Public Class FrmVentaNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' tipo 0 saves a new note and takes the next number; tipo 1 reloads the note stored under
    ''' txtnumero and rewrites it, keeping that number. Each validation failure shows a message (or
    ''' only moves focus) and leaves before any connection used for writing is opened.
    ''' </summary>
    Public Sub GuardarNC(ByVal tipo As Long)
        Dim codigo As String
        Dim KCOSTO As Double, K9 As Double, k10 As Object
        Dim kc As Double
        Dim k As Object
        Dim k1 As Double
        Dim k7 As Object
        Dim tabla1, tabla2, tabla3 As String
        Dim k3 As Object
        ' Co reaches NombreBD (note, product, ledger and bank tables), Co2 reaches NombreBDKAR
        ' (kardex) and Co4 reaches NombreBDCON (CUENTAS and transacciones), so one note touches
        ' three databases.
        Dim Co As ADODB.Connection, Co2 As ADODB.Connection, Co4 As ADODB.Connection
        Dim a As Double, b As Double
        Dim signo As String
        Dim recordnumerodiario As ADODB.Recordset
        Dim numdiario As Long
        Dim recordKardex As ADODB.Recordset
        Dim numerokardex As Long
        Dim rs As ADODB.Recordset
        Dim cuantacliente As String
        Dim oviva As Double
        Dim kb As Object
        Dim tiporet As Object
        Dim cuentacaja As String
        Dim k6 As Object
        Dim k8 As Object
        Dim numbancos As String
        Dim recordasiento As ADODB.Recordset
        Dim tabla As String
        Dim PORCENTAJECOSTOS As Double
        Dim SOLORET As Object
        Dim K14 As Object
        Dim K20 As Double
        Dim K21 As Object
        Dim VARIABLEETIQUETA As String
        Dim grupocliente As Long
        Dim tabla0 As String
        Dim signo0 As String
        Dim t0 As String, t1 As Object
        Dim t2 As Object
        Dim t3 As String
        Dim t4 As Object
        Dim tvalorsiniva As Double, tvaloriva As Double
        Dim K16 As String
        Dim CLAVEACCESO As String

        'validación -> No se puede hacer notas de credito a consumidor final
        If txtruc.Text = "9999999999999" Then
            MsgBox("No se puede hacer notas de credito a consumidor final")
            Exit Sub
        End If

        'validación -> año y mes bloqueado se realiza por seguridad
        If verificarmesaniobloqueo(Month(dtfecha.Value), Year(dtfecha.Value)) = 1 Then
            MsgBox("Este mes esta bloqueado por seguridad, imposible continuar")
            Exit Sub
        End If

        'validación -> si el negocio esta configurado con el numero de autorización para la facturación
        If Val(ObtenerNumeroautorizacion("NC")) = 0 Then
            MsgBox("Configure el numero de autorización para Documentos en Menú Herramientas->Configuración: Inicio " + vbCrLf + "Botón: Cambiar Numeración de Documentos")
            Exit Sub
        End If

        ' Totales is called before any of the total, tax or payment text boxes is read below.
        Call Totales()

        '*******************************************************************************************************************
        codigo = "VENTA"
        tabla2 = "notacreditocab"
        tabla3 = "notacreditodet"
        VARIABLEETIQUETA = "clientecuentanc"
        tabla1 = "NC-"
        tabla = "NCREDITO"
        tabla0 = "clientecuenta"
        ' signo0 holds the document type only for this selection; it is overwritten with "c"
        ' before the header insert.
        signo0 = cmbtipodoc.Text
        If signo0 = "FACTURA" Then
            'factura
            codigo = "VENTA"
            tabla2 = "notacreditocab"
            tabla3 = "notacreditodet"
            VARIABLEETIQUETA = "clientecuentanc"
            tabla1 = "NC-"
            tabla = "NCREDITO"
            tabla0 = "clientecuenta"
        ElseIf signo0 = "NVENTA" Then
            'nventa
            codigo = "VENTANV"
            tabla2 = "notacreditonvcab"
            tabla3 = "notacreditonvdet"
            VARIABLEETIQUETA = "clientecuentancnv"
            tabla1 = "NCNV-"
            tabla = "NCREDITONV"
            tabla0 = "clientenotacuenta"
        ElseIf signo0 = "NENTREGA" Then
            'ne
            codigo = "VENTANE"
            tabla2 = "notacreditonecab"
            tabla3 = "notacreditonedet"
            VARIABLEETIQUETA = "clientecuentancne"
            tabla1 = "NCNE-"
            tabla = "NCREDITONE"
            tabla0 = "clientecuentane"
        End If
        '************************************************************

        kc = Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text)
        k9 = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text))
        If Math.Round(kc, 2) <> Math.Round(k9, 2) Then
            MsgBox("El valor a redistribuir en contado, credito o cheque para el pago es diferente tiene que ser igual a " & k9, MsgBoxStyle.Critical +
            MsgBoxStyle.OkOnly, "Informacion")
            Exit Sub
        End If
        '*************************************************************************************

        Dim recordbodega As ADODB.Recordset
        Dim cbase As ADODB.Connection
        cbase = New ADODB.Connection
        cbase.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cbase.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' Every row from 1 to g.Rows - 1 is checked, blank rows included, so any row whose column
        ' 0 matches no bodegas.codigo stops the save and puts the cursor on that cell.
        For kb = 1 To g.Rows - 1
            recordbodega = New ADODB.Recordset
            AbrirSQL(recordbodega, cbase, "select * from bodegas where codigo=?;", g.TextMatrix(kb, 0))
            If recordbodega.EOF Then
                g.Row = kb
                g.Col = 0
                MsgBox("no existe bodega ->[ " & g.TextMatrix(kb, 0) & " ]", MsgBoxStyle.Information, "Informacion")
                g.Focus()
                recordbodega.Close()
                cbase.Close()
                Exit Sub
            End If
            recordbodega.Close()
        Next kb
        cbase.Close()

        ' Two rows with a blank column 1 in row 1 is the empty state, so the note must have at
        ' least one product.
        If g.Rows = 2 And Trim(g.TextMatrix(1, 1)) = "" Then
            MsgBox("Ingrese por lo menos un producto", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If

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
        If VerificarCierre(Year(DateValue(dtfecha.Value))) = 1 Then
            MsgBox("Este año esta cerrado, IMPOSIBLE CONTINUAR", MsgBoxStyle.Information, "INFORMACION")
            Exit Sub
        End If

        ' A zero total or an empty RUC ends the save without a message; only the focus moves.
        If Val(txttotal.Text) = 0 Then
            g.Focus()
            Exit Sub
        End If
        If Trim(txtruc.Text) = "" Then
            txtruc.Focus()
            Exit Sub
        End If
        '**************************************************************************************************************
        numbancos = ""
        Co = New ADODB.Connection
        Co.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Co.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' For a new note, a header already stored under this refegreso number stops the save. The
        ' check uses txtnumero as it stands before NumeroNC is called.
        If tipo = 0 Then
            recordasiento = New ADODB.Recordset
            AbrirSQL(recordasiento, Co, "select * from " & tabla2 & " where refegreso=?", txtnumero.Text)
            If recordasiento.EOF = False Then
                MsgBox("Numero de Egreso existente", MsgBoxStyle.Information, "Información")
                recordasiento.Close()
                Co.Close()
                Exit Sub
            End If
            recordasiento.Close()
        End If
        Co.Close()
        If tipo = 0 Then
            Call NumeroNC()
        End If
        '**************************************************************************************************************
        Co = New ADODB.Connection
        Co.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Co.Open(NombreCONEXION & NombreBD & contraseñabd)

        Co2 = New ADODB.Connection
        Co2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Co2.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)

        Co4 = New ADODB.Connection
        Co4.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Co4.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

        ' If K20 is smaller than the note total, the customer ends with a credit balance, and the
        ' user must confirm. For example, K20 = 50 and a total of 80 gives -30, and the question
        ' appears.
        K20 = Versiestacanceladolafactura()


        '**************************************************************************************************************
        If K20 - Val(txttotal.Text) < 0 Then
            If MsgBox("La Deuda del cliente va quedar con saldo negativo es decir con saldo a Favor, desea continuar s/n", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        '**************************************************************************************************************
        Dim transaccionabierta As Boolean = False
        ' transaccionabierta is true only between the three BeginTrans calls and the three
        ' commits, so the Catch rolls back only while the writes are still uncommitted.
        Try
            Co.BeginTrans()
            Co2.BeginTrans()
            Co4.BeginTrans()
            transaccionabierta = True
            ' A modification first undoes everything the earlier save wrote, so the rest of the
            ' method can run as it does for a new note.
            If tipo = 1 Then
                'modificacion borra todo y vulve agregar
                recordasiento = New ADODB.Recordset
                AbrirSQL(recordasiento, Co, "select * from " & tabla3 & " where refegreso=?", txtnumero.Text)
                While recordasiento.EOF = False
                    ' The earlier save added cantidad * unid to stock for each detail line, and
                    ' this subtracts the same amount per stored line. For example, a stored line
                    ' of 3 units with unid 12 takes 36 off STOCK before the grid rows add their
                    ' own quantities back.
                    EjecutarSQL(Co, "UPDATE PRODUCTOS SET STOCK=STOCK-" & recordasiento.Fields("cantidad").Value * recordasiento.Fields("unid").Value & " WHERE CODIGO=? and cbodega=?", recordasiento.Fields("CODIGO").Value, recordasiento.Fields("bodegas").Value)
                    recordasiento.MoveNext()
                End While
                recordasiento.Close()
                ' The stored note's amount goes back onto the invoice row it was saved against:
                ' the save below takes it off DEBE (and PAGA, on a paid row) and adds it to VALORNC
                ' again, so without this step the invoice would lose the note twice.
                recordasiento = New ADODB.Recordset
                AbrirSQL(recordasiento, Co, "select * from " & tabla2 & " where refegreso=?", txtnumero.Text)
                If recordasiento.EOF = False Then
                    Dim valornota As Double = Val(recordasiento.Fields("contado").Value & "") + Val(recordasiento.Fields("credito").Value & "") + Val(recordasiento.Fields("cheque").Value & "")
                    EjecutarMdl(Co, "UPDATE " & tabla0 & " SET DEBE=DEBE+?,PAGA=PAGA+CASE WHEN PAGA<>0 THEN ? ELSE 0 END,VALORNC=VALORNC-? WHERE CLIENTE=? AND FACTURA=? AND DESCRIPCION='FACTURA'", valornota, valornota, valornota, recordasiento.Fields("cliente").Value & "", recordasiento.Fields("nfactura").Value & "")
                End If
                recordasiento.Close()
                ' The delete targets are chained to the same number. The payment row, header and
                ' detail rows use txtnumero, the kardex rows use it with compraoventa = tabla, and
                ' the journal lines use it with the prefix, for example "NC-" & "000123".
                EjecutarSQL(Co, "delete from " & VARIABLEETIQUETA & " where factura=?", txtnumero.Text)
                EjecutarSQL(Co, "delete from " & tabla2 & " where refegreso=?", txtnumero.Text)
                EjecutarSQL(Co, "delete from " & tabla3 & " where refegreso=?", txtnumero.Text)
                EjecutarSQL(Co2, "delete from kardex where referencia=? and compraoventa='" & tabla & "'", txtnumero.Text)
                EjecutarSQL(Co4, "delete from transacciones where referencia=?", tabla1 & txtnumero.Text)
            End If
            ' The payment row stores debe = contado + credito + cheque, paga = contado + cheque
            ' and saldo = credito. For example, 50 cash, 30 credit and 20 cheque give debe 100,
            ' paga 70 and saldo 30. An empty cheque number or bank is saved as "NE".
            EjecutarSQL(Co, "insert into " & VARIABLEETIQUETA & "(cliente,fecha,factura,tipopago,descripcion,documento,fechacreacion,debe,paga,saldo,contado,credito,cheque,numcheque,banco)" & " values(?," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",?,?,'FACTURA',?," & sigfech & Format(Now, FORMATF) & sigfech & "," & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & "," & Val(txtcontado.Text) + Val(txtcheque.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcontado.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcheque.Text) & ",?,?)", IIf(txtruc.Text = "", " ", txtruc.Text), txtnumero.Text, cmbtipopago.Text, txtnumero.Text, IIf(txtnumcheque.Text = "", "NE", txtnumcheque.Text), IIf(txtbanco.Text = "", "NE", txtbanco.Text))
            k6 = Val(txtcontado.Text)
            k8 = Val(txtcredito.Text)
            k7 = Val(txtcheque.Text)
            k10 = txtnumcheque.Text
            t1 = 0
            t2 = 0
            signo = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-")
            ' VARIABLEETIQUETA held the payment table name, which is needed only by the delete and
            ' the insert above. From here it carries the value 1 written into TIPOPRECIO.
            VARIABLEETIQUETA = "1"
            ' t0 and signo0, both "c", go to the tarjetacred and tipocredito columns of the
            ' header.
            t0 = "c"
            signo0 = "c"
            grupocliente = 0

            cuentacaja = "CO"
            If k6 <> 0 Then
                cuentacaja = "CO"
            Else
                cuentacaja = "CR"
            End If
            'validar cobro

            rs = New ADODB.Recordset
            AbrirSQL(rs, Co, "select * from " & tabla0 & " where descripcion='ABONO' and cliente=? and factura=?", txtruc.Text, txtnumfactura.Text)
            rs.Close()

            ' The ? placeholders are filled in the order of the trailing arguments: number, RUC,
            ' concept, cheque number, bank, payment type, warehouse, user, authorization number,
            ' t0, signo0 and the invoice number. Adding a ? means adding its argument at the same
            ' position.
            EjecutarSQL(Co, "insert into " & tabla2 & "(REFEGRESO,fecha,CLIENTE,DESCRIPCION,ESTADO,DESCUENTO,transporte,IVA,contado,credito,cheque,numcheque,banco,APAGAR," &
            "PAGO,PLAZO,VENDEDOR,bodegac,guiaremision,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,tsubtotalsiniva,tsubtotalconiva,totalneto,HORA,MINUTO,USUARIO,TIPOPRECIO,numeroautorizacion,fechacreacion,tarjetacred,tipocredito,mesesplazo,RETENCIONIMPUESTO,RETENCIONIVA,nfactura)" &
             " values(?," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",?,?,'REGISTRO'," & CStr(Val(txtdescuento.Text)) & "," & CStr(Val(txttransporte.Text)) & "," & CStr(Val(txtivaporc.Text)) & "," & CStr(Val(txtcontado.Text)) & "," & CStr(Val(txtcredito.Text)) & "," & CStr(Val(txtcheque.Text)) & ",?,?," & Val(txttotal.Text) & ",?,'" & Val(cmbplazo.Text) & "'," & 0 & ",?,'" & CStr(0) & "'," & CStr(Val(txtsubtotal.Text)) & "," & CStr(Val(txtdescuento.Text)) & "," & CStr(Val(txtsubtotal.Text)) & "," & CStr(0) & "," &
             CStr(Val(txtiva0.Text)) & "," & CStr(Val(txtvaloriva.Text)) & "," & CStr(Val(txttotal.Text)) & "," & CStr(Val(txtiva0.Text)) & "," & CStr(Val(txtiva.Text)) & "," & CStr(Val(txttotal.Text)) & "," & Now.Hour & "," & Now.Minute & ",?," & VARIABLEETIQUETA & ",?," & sigfech & Format(DateValue(Date.Now), FORMATF) & sigfech & ",?,?," & CStr(grupocliente) & "," & CStr(Val(txtporcrenta.Text)) & "," & CStr(Val(txtporciva.Text)) & ",?)",
             txtnumero.Text, txtruc.Text, txtconcepto.Text & " ", IIf(txtnumcheque.Text = "", "NE", txtnumcheque.Text), IIf(txtbanco.Text = "", "NE", txtbanco.Text), cmbtipopago.Text, CODIGOBODEGA, usuario, ObtenerNumeroautorizacion("NC"), t0, signo0, txtnumfactura.Text)

            ' A new note stores numeroegreso as the point of sale's numbering for its type.
            ' FACTURA notes use the point named in the FPUNTOVENTANC setting; NVENTA and NENTREGA
            ' use point '1'.
            If tipo = 0 Then
                If cmbtipodoc.Text = "FACTURA" Then
                    Co.Execute("UPDATE puntoemision SET numeracion=" & numeroegreso & " WHERE TIPO='NC' AND punto_de_venta='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANC", "001-001-") & "'")
                End If
                If cmbtipodoc.Text = "NVENTA" Then
                    Co.Execute("UPDATE puntoemision SET numeracion=" & numeroegreso & " WHERE TIPO='NCNV' AND punto_de_venta='" & 1 & "'")
                End If
                If cmbtipodoc.Text = "NENTREGA" Then
                    Co.Execute("UPDATE puntoemision SET numeracion=" & numeroegreso & " WHERE TIPO='NCNE' AND punto_de_venta='" & 1 & "'")
                End If
            Else
                EjecutarSQL(Co, "update " & tabla2 & " set estado='MODIFICADO' where refegreso=?", txtnumero.Text)
            End If
            ' DESCUENTO was inserted as the amount from txtdescuento and is replaced here by the
            ' percentage; the amount stays in tvalordescuento. IVA and the two withholding columns
            ' are written again with the same percentages.
            EjecutarSQL(Co, "UPDATE " & tabla2 & " SET DESCUENTO=" & CStr(Val(txtdescuentoporc.Text)) & " WHERE REFEGRESO=?;", txtnumero.Text)
            EjecutarSQL(Co, "UPDATE " & tabla2 & " SET IVA=" & CStr(Val(txtivaporc.Text)) & " WHERE REFEGRESO=?;", txtnumero.Text)
            EjecutarSQL(Co, "UPDATE " & tabla2 & " SET RETENCIONIVA=" & CStr(Val(txtporciva.Text)) & " WHERE REFEGRESO=?", txtnumero.Text)
            EjecutarSQL(Co, "UPDATE " & tabla2 & " SET RETENCIONIMPUESTO=" & CStr(Val(txtporcrenta.Text)) & " WHERE REFEGRESO=?", txtnumero.Text)
            recordKardex = New ADODB.Recordset
            ' Every kardex row of this note shares one numero: the current maximum plus one, or 1
            ' when the table is empty. The value is read on Co2 inside its transaction.
            recordKardex.Open("select max(numero) as num from kardex;", Co2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            If recordKardex.EOF = False Then
                numerokardex = Val(recordKardex.Fields("num").Value & "") + 1
            End If
            recordKardex.Close()
            ' Rows with a blank column 0 (warehouse) or column 1 (product code) are skipped.
            ' Column 2 is the description, column 3 the quantity, column 4 the price, the first
            ' character of column 7 the VAT flag, column 8 eti and column 9 unid.
            For k = 1 To g.Rows - 1
                If Trim(g.TextMatrix(k, 0)) <> "" And Trim(g.TextMatrix(k, 1)) <> "" Then
                    recordasiento = New ADODB.Recordset
                    AbrirSQL(recordasiento, Co, "select * from productos where codigo=? and cbodega=?", g.TextMatrix(k, 1), g.TextMatrix(k, 0))
                    If recordasiento.EOF = False Then
                        ' K9 is the same variable as k9 in the payment check, because names are
                        ' not case sensitive; from here it holds the product's stock before this
                        ' note.
                        KCOSTO = recordasiento.Fields("costo").Value
                        K9 = recordasiento.Fields("stock").Value
                    End If
                    recordasiento.Close()
                    ' Appending a space before Mid makes a blank column 7 store a space, not an
                    ' empty string, so CONOSINIVA always gets one character.
                    EjecutarSQL(Co, "insert into " & tabla3 & "(refegreso,codigo,cantidad,costo,precio,bodegas,CONOSINIVA,eti,unid,descripcionp) values (?,?," & CStr(Val(g.TextMatrix(k, 3))) & "," & CStr(KCOSTO) & "," & CStr(Val(g.TextMatrix(k, 4))) & ",?,?,?," & CStr(Val(g.TextMatrix(k, 9))) & ",?)", txtnumero.Text, g.TextMatrix(k, 1), g.TextMatrix(k, 0), Mid(g.TextMatrix(k, 7) & " ", 1, 1), g.TextMatrix(k, 8), g.TextMatrix(k, 2))
                    ' The returned goods come back as an entry: quantity times unid. For example,
                    ' 3 * 12 = 36 goes into ingreso, and the kardex saldo becomes K9 + 36.
                    a = Val(g.TextMatrix(k, 3)) * Val(g.TextMatrix(k, 9))
                    EjecutarSQL(Co2, "insert into kardex(numero,fecha,referencia,concepto,bodega,codigo,descripcion,saldoanterior,ingreso,egreso,saldo,costo,precio,compraoventa,hora,minuto,fechacreacion,horacompleta) " &
                    " values(" & numerokardex & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",?,'Ingreso Merc. " & tabla & "',?,?,' '," & K9 & "," & Val(g.TextMatrix(k, 3)) * Val(g.TextMatrix(k, 9)) & ",0," & K9 + a & "," & KCOSTO & "," & Val(g.TextMatrix(k, 4)) & ",'" & tabla & "'," & Now.Hour & "," & Now.Minute & "," & sigfech & Format(DateValue(Now.Date), FORMATF) & sigfech & ",'" & TimeString & "')", txtnumero.Text, g.TextMatrix(k, 0), g.TextMatrix(k, 1))
                    EjecutarSQL(Co, "UPDATE PRODUCTOS SET STOCK=STOCK+" & Val(g.TextMatrix(k, 3)) * Val(g.TextMatrix(k, 9)) & " WHERE CODIGO=? and cbodega=?", g.TextMatrix(k, 1), g.TextMatrix(k, 0))
                End If
            Next k
            recordasiento = New ADODB.Recordset
            ' The inner join with CLIENTES means that a RUC with no CLIENTES row skips the whole
            ' journal entry, while the ledger updates after it still run.
            AbrirSQL(recordasiento, Co, "select * from " & tabla2 & " CAB,CLIENTES WHERE CAB.CLIENTE=CLIENTES.RUC AND REFEGRESO=?", txtnumero.Text)
            If recordasiento.EOF = False Then
                a = recordasiento.Fields("tsubtotalsiniva").Value
                b = recordasiento.Fields("tsubtotalconiva").Value
                oviva = recordasiento.Fields("tvaloriva").Value
                recordnumerodiario = New ADODB.Recordset
                ' numbancos stays empty when no bank matches txtbanco, and then the cheque line
                ' below finds no account and is not posted.
                AbrirSQL(recordnumerodiario, Co, "select * from bancos WHERE codigo=?", txtbanco.Text)
                If recordnumerodiario.EOF = False Then
                    numbancos = recordnumerodiario.Fields("cuenta").Value
                End If
                recordnumerodiario.Close()
                K14 = ""
                recordasiento = New ADODB.Recordset
                AbrirSQL(recordasiento, Co, "select * from CLIENTES where ruc=?", Trim(txtruc.Text))
                If recordasiento.EOF = False Then
                    ' K14 (the same variable as k14) is the customer's own account, which receives
                    ' the credit part of the payment.
                    K14 = recordasiento.Fields("clientecuenta").Value
                End If
                recordasiento.Close()
                recordasiento = New ADODB.Recordset
                AbrirSQL(recordasiento, Co, "select CONOSINIVA,cantidad,PRECIO from " & tabla3 & " where refEgreso=?", txtnumero.Text)
                While recordasiento.EOF = False
                    ' Detail lines flagged "*" add to tvalorsiniva and the others to tvaloriva.
                    ' Each line is cantidad * precio rounded to two decimals; for example, 3 at
                    ' 1.335 adds 4.01.
                    If recordasiento.Fields("conosiniva").Value = "*" Then
                        tvalorsiniva = tvalorsiniva + Math.Round(recordasiento.Fields("CANTIDAD").Value * recordasiento.Fields("PRECIO").Value, 2)
                    Else
                        tvaloriva = tvaloriva + Math.Round(recordasiento.Fields("CANTIDAD").Value * recordasiento.Fields("PRECIO").Value, 2)
                    End If
                    recordasiento.MoveNext()
                End While
                recordasiento.Close()
                k1 = tvalorsiniva + tvaloriva
                If cmbtipodoc.Text <> "PROFORMA" Then
                    recordasiento = New ADODB.Recordset
                    ' The diary number is the stored NUMERO plus one, or 1 when no DIARIO row
                    ' exists, and it is saved back at once. Every journal line of this note,
                    ' including the later cost lines, carries it.
                    recordasiento.Open("select NUMERO from numeracion where documento='DIARIO'", Co, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    If recordasiento.EOF Then
                        numdiario = 1
                    Else
                        numdiario = recordasiento.Fields("NUMERO").Value + 1
                    End If
                    recordasiento.Close()
                    Co.Execute("UPDATE NUMERACION SET NUMERO=" & numdiario & " WHERE documento='DIARIO'")
                    kb = Format(k1 / 100 * Val(txtdescuentoporc.Text), "0.00")
                    kb = Val(txtdescuento.Text)
                    recordasiento = New ADODB.Recordset
                    recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FDSCTOCUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    If recordasiento.EOF = False Then
                        ' The lines use one sign rule: discount, withholdings and payments go in
                        ' negative, and returns, VAT and transport go in positive. For example,
                        ' returns of 100 with VAT 12 paid fully in cash as 112 give 100 + 12 - 112
                        ' = 0.
                        EjecutarSQL(Co4, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?," & numdiario & ",1,?,?,'ING'," & Month(dtfecha.Value) & "," & kb * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",?)", recordasiento.Fields("CUENTA").Value, recordasiento.Fields("NOMBRECUENTA").Value, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), tabla1 & txtnumero.Text, usuario)
                    End If
                    recordasiento = New ADODB.Recordset
                    If cmbtipodoc.Text = "FACTURA" Then
                        recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FDEVOLUCIONCUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    End If
                    If cmbtipodoc.Text = "NVENTA" Then
                        recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FDEVOLUCIONCUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    End If
                    If cmbtipodoc.Text = "NENTREGA" Then
                        recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FDEVOLUCIONCUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    End If
                    If recordasiento.EOF = False Then
                        ' The VAT-free and VAT-bearing returns both post to the FDEVOLUCIONCUENTA
                        ' account, as two separate lines.
                        EjecutarSQL(Co4, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?," & numdiario & ",1,?,?,'ING'," & Month(dtfecha.Value) & "," & Val(tvalorsiniva) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",?)", recordasiento.Fields("CUENTA").Value, recordasiento.Fields("NOMBRECUENTA").Value, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), tabla1 & txtnumero.Text, usuario)
                    End If
                    recordasiento = New ADODB.Recordset
                    If cmbtipodoc.Text = "FACTURA" Then
                        recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FDEVOLUCIONCUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    End If
                    If cmbtipodoc.Text = "NVENTA" Then
                        recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FDEVOLUCIONCUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    End If
                    If cmbtipodoc.Text = "NENTREGA" Then
                        recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FDEVOLUCIONCUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    End If
                    If recordasiento.EOF = False Then
                        EjecutarSQL(Co4, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?," & numdiario & ",1,?,?,'ING'," & Month(dtfecha.Value) & "," & tvaloriva & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",?)", recordasiento.Fields("CUENTA").Value, recordasiento.Fields("NOMBRECUENTA").Value, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), tabla1 & txtnumero.Text, usuario)
                    End If
                    recordasiento = New ADODB.Recordset
                    recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVACUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    If recordasiento.EOF = False Then
                        k3 = oviva
                        ' The VAT line takes its amount from txtvaloriva, not from the tvaloriva
                        ' read from the stored header.
                        EjecutarSQL(Co4, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?," & numdiario & ",1,?,?,'ING'," & Month(dtfecha.Value) & "," & Val(txtvaloriva.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",?)", recordasiento.Fields("CUENTA").Value, recordasiento.Fields("NOMBRECUENTA").Value, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), tabla1 & txtnumero.Text, usuario)
                    End If
                    ' The withholdings go in negative, as the payments do, which make up the total less
                    ' them: income withholding to FRETCUENTA, VAT withholding to FCECUENTA.
                    recordasiento = New ADODB.Recordset
                    recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FRETCUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    If recordasiento.EOF = False Then
                        EjecutarMdl(Co4, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?,?,1,?,?,'ING',?,?,?,'REGISTRO',?,?,?)", recordasiento.Fields("CUENTA").Value & "", recordasiento.Fields("NOMBRECUENTA").Value & "", numdiario, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), tabla1 & txtnumero.Text, Month(dtfecha.Value), Val(txtvalorretrenta.Text) * -1, DateValue(dtfecha.Value), Now.Hour, Now.Minute, usuario)
                    End If
                    recordasiento = New ADODB.Recordset
                    recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCECUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    If recordasiento.EOF = False Then
                        EjecutarMdl(Co4, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?,?,1,?,?,'ING',?,?,?,'REGISTRO',?,?,?)", recordasiento.Fields("CUENTA").Value & "", recordasiento.Fields("NOMBRECUENTA").Value & "", numdiario, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), tabla1 & txtnumero.Text, Month(dtfecha.Value), Val(txtvalorretiva.Text) * -1, DateValue(dtfecha.Value), Now.Hour, Now.Minute, usuario)
                    End If
                    ' Each payment line is posted only when its amount is not zero. Cash goes to
                    ' the FCAJACUENTA account, credit to the customer account in K14, and cheque
                    ' to the bank's account.
                    If k6 <> 0 Then
                        recordasiento = New ADODB.Recordset
                        recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCAJACUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                        If recordasiento.EOF = False Then
                            EjecutarSQL(Co4, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?," & numdiario & ",1,?,?,'ING'," & Month(dtfecha.Value) & "," & Val(txtcontado.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",?)", recordasiento.Fields("CUENTA").Value, recordasiento.Fields("NOMBRECUENTA").Value, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), tabla1 & txtnumero.Text, usuario)
                        End If
                    End If
                    If k8 <> 0 Then
                        recordasiento = New ADODB.Recordset
                        AbrirSQL(recordasiento, Co4, "select cuenta,nombrecuenta from CUENTAS where CUENTA=?", k14)
                        If recordasiento.EOF = False Then
                            EjecutarSQL(Co4, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?," & numdiario & ",1,?,?,'ING'," & Month(dtfecha.Value) & "," & Val(txtcredito.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",?)", recordasiento.Fields("CUENTA").Value, recordasiento.Fields("NOMBRECUENTA").Value, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), tabla1 & txtnumero.Text, usuario)
                        End If
                    End If
                    If k7 <> 0 Then
                        recordasiento = New ADODB.Recordset
                        AbrirSQL(recordasiento, Co4, "select cuenta,nombrecuenta from CUENTAS where CUENTA=?", numbancos)
                        If recordasiento.EOF = False Then
                            EjecutarSQL(Co4, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?," & numdiario & ",1,?,?,'ING'," & Month(dtfecha.Value) & "," & Val(txtcheque.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",?)", recordasiento.Fields("CUENTA").Value, recordasiento.Fields("NOMBRECUENTA").Value, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), tabla1 & txtnumero.Text, usuario)
                        End If
                    End If
                    If Val(txttransporte.Text) <> 0 Then
                        recordasiento = New ADODB.Recordset
                        recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FTRANSCUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                        If recordasiento.EOF = False Then
                            EjecutarSQL(Co4, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?," & numdiario & ",1,?,?,'ING'," & Month(dtfecha.Value) & "," & Val(txttransporte.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",?)", recordasiento.Fields("CUENTA").Value, recordasiento.Fields("NOMBRECUENTA").Value, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), tabla1 & txtnumero.Text, usuario)
                        End If
                    End If
                    recordasiento.Close()
                    ' This removes every TRANSACCIONES row whose VALOR is 0, so lines posted above
                    ' with a zero amount, for example a note with no discount, do not stay in the
                    ' diary.
                    Co4.Execute("delete from TRANSACCIONES WHERE VALOR=0")
                End If
            End If
            recordasiento = New ADODB.Recordset
            ' An invoice row that already shows payments (DEBE and PAGA both non-zero) has the
            ' note taken off both columns, and a row with PAGA = 0 has it taken off DEBE only. For
            ' example, DEBE 100 and PAGA 100 with a note of 20 become 80 and 80, while DEBE 100
            ' and PAGA 0 become 80 and 0.
            AbrirSQL(recordasiento, Co, "select * from " & tabla0 & " WHERE CLIENTE=? AND FACTURA=? AND DESCRIPCION='FACTURA' AND DEBE<>0 AND PAGA<>0", txtruc.Text, txtnumfactura.Text)
            If recordasiento.EOF = False Then
                EjecutarSQL(Co, "UPDATE " & tabla0 & " SET DEBE=DEBE-" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & ",PAGA=PAGA-" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & " WHERE CLIENTE=? AND FACTURA=? AND DESCRIPCION='FACTURA' AND DEBE<>0 AND PAGA<>0", txtruc.Text, txtnumfactura.Text)
            Else
                EjecutarSQL(Co, "UPDATE " & tabla0 & " SET DEBE=DEBE-" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & " WHERE CLIENTE=? AND FACTURA=? AND DESCRIPCION='FACTURA' AND PAGA=0", txtruc.Text, txtnumfactura.Text)
            End If
            recordasiento.Close()
            EjecutarSQL(Co, "UPDATE " & tabla0 & " SET SALDO=DEBE WHERE CLIENTE=? AND FACTURA=? AND DESCRIPCION='FACTURA'", txtruc.Text, txtnumfactura.Text)
            EjecutarSQL(Co, "UPDATE " & tabla0 & " SET SALDO=0 WHERE CLIENTE=? AND FACTURA=? AND DESCRIPCION='FACTURA' AND DEBE=PAGA", txtruc.Text, txtnumfactura.Text)
            EjecutarSQL(Co, "UPDATE " & tabla0 & " SET ETIQUETANC='NC' WHERE CLIENTE=? AND FACTURA=? AND DESCRIPCION='FACTURA'", txtruc.Text, txtnumfactura.Text)
            EjecutarSQL(Co, "UPDATE " & tabla0 & " SET VALORNC=VALORNC+" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & " WHERE CLIENTE=? AND FACTURA=? AND DESCRIPCION='FACTURA'", txtruc.Text, txtnumfactura.Text)
            ' After the earlier SALDO updates, this last one sets the final SALDO to DEBE - PAGA:
            ' 0 and 80 in the two examples above. VALORNC has already gained the note amount,
            ' which a modification takes off again first.
            EjecutarSQL(Co, "UPDATE " & tabla0 & " SET SALDO=DEBE-PAGA WHERE CLIENTE=? AND FACTURA=? AND DESCRIPCION='FACTURA'", txtruc.Text, txtnumfactura.Text)
            ' With electronic invoicing on, an access key is generated. The
            ' Documentos_Electronicos row is inserted only when Button1 reads "Guardar", with
            ' every processing flag set to NO and the environment taken from tipodeambiente, where
            ' 1 means Pruebas.
            If FACELETRONICA = 1 Then
                CLAVEACCESO = GENERARCLAVEACCESO()
                If tipodeambiente = 1 Then
                    t3 = "Pruebas"
                Else
                    t3 = "Produccion"
                End If
                If Button1.Text = "Guardar" Then
                    EjecutarSQL(Co, "INSERT INTO Documentos_Electronicos(Ambiente,Fecha_registro,Tipo_documento,Numero_documento,Clave_acceso,Pdf_generado,Xml_generado,Xml_firmado,Xml_autorizado,Documentos_enviados_email,Documentos_subidos_ftp,Ultima_accion,Respuesta_SRI) VALUES ('" & t3 & "',getdate(),'NC',?,?,'NO','NO','NO','NO','NO','NO','','')", txtnumero.Text, CLAVEACCESO)

                End If
            End If
            ' The three commits run one after another, so the writes on each connection become
            ' final separately.
            Co.CommitTrans()
            Co2.CommitTrans()
            Co4.CommitTrans()
            transaccionabierta = False
            Co.Close()
            Co2.Close()
            Co4.Close()
            '**************************************************************************************************************
            If asientocosto = 1 Then
                Co = New ADODB.Connection
                Co.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                Co.Open(NombreCONEXION & NombreBD & contraseñabd)
                Co4 = New ADODB.Connection
                Co4.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                Co4.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
                If check1.CheckState = CheckState.Unchecked Then
                    rs = New ADODB.Recordset
                    AbrirSQL(rs, Co, "select DISTINCT CODIGO from " & tabla3 & " where REFEGRESO=?", txtnumero.Text)
                    While rs.EOF = False
                        PORCENTAJECOSTOS = CalcularCostoProductos(txtnumero.Text, tabla3, rs.Fields("CODIGO").Value)
                        '******************************************************************
                        recordasiento = New ADODB.Recordset
                        recordasiento.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCVTACUENTA") & "'", Co4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                        If recordasiento.EOF = False Then
                            EjecutarSQL(Co4, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?," & numdiario & ",1,?,?,'EGR'," & Month(dtfecha.Value) & "," & Math.Round(Val(PORCENTAJECOSTOS * -1), 2) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",?)", recordasiento.Fields("cuenta").Value, recordasiento.Fields("nombrecuenta").Value, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), tabla1 & txtnumero.Text, usuario)
                        End If
                        '******************************************************************
                        cuantacliente = CuentaContableItem(rs.Fields("codigo").Value)

                        recordasiento = New ADODB.Recordset
                        AbrirSQL(recordasiento, Co4, "select cuenta,nombrecuenta from CUENTAS where CUENTA=?", cuantacliente)
                        If recordasiento.EOF = False Then
                            EjecutarSQL(Co4, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?," & numdiario & ",1,?,?,'EGR'," & Month(dtfecha.Value) & "," & Math.Round(Val(PORCENTAJECOSTOS), 2) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",?)", recordasiento.Fields("cuenta").Value, recordasiento.Fields("nombrecuenta").Value, Mid(txtconcepto.Text, 1, 35) & "   " & Mid(txtnombre.Text, 1, 35), tabla1 & txtnumero.Text, usuario)
                        End If
                        rs.MoveNext()
                    End While
                End If
                Co.Close()
                Co4.Close()
            End If
            '**************************************************************************************************************
            If VerAsientoCuadre(numdiario) <> 0 Then
                MsgBox("Diario ->" & numdiario & " descuadrado revise las cuentas que esten bien configuradas")
            End If
            If tipo = 0 Then
                K16 = "REGISTRO"
            Else
                K16 = "MODIFICADO"
            End If
            ' The cash register receives contado + cheque as the amount, with the status REGISTRO
            ' for a new note or MODIFICADO for a modification.
            Call RegistrarCaja(DIRECTORIOACTUAL, DateValue(dtfecha.Value), Str(Now.Hour), txtnumero.Text, tabla, 0, Val(txtcontado.Text) + Val(txtcheque.Text), K16, Val(txtcontado.Text), Val(txtcheque.Text))
            If tipo = 1 Then MsgBox("Registro Actualizado", MsgBoxStyle.Information, "Ingreso")
            If FACELETRONICA = 0 Then
                ' The print question appears only without electronic invoicing; the journal entry
                ' printout after it runs in both cases.
                If MsgBox("IMPRIMIR Nota Credito DE " & cmbtipodoc.Text, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Ingreso") = MsgBoxResult.Yes Then
                    Call ImprimirNotaCreditos(txtnumero.Text, cmbtipodoc.Text)
                End If
            End If
            Call ImprimirAsientoContableCompraVenta(tabla1, txtnumero.Text, 0)
            g.Rows = 2
            RegistrarAuditoria(txtnumero.Text, "REGISTRO DE N.CREDITO VENTA: " & cmbtipodoc.Text, "VENTAS", usuario)
            If FACELETRONICA = 1 Then
                If cmbtipodoc.Text = "FACTURA" Then
                    ' The external program receives PDF, the access key, NC, the trimmed number,
                    ' and then VARIABLEPDFZALVOTIXE joined to DIRECTORIOACTUAL. It is started only
                    ' for FACTURA notes.
                    Shell("C:\ZalvoTix-E\FE\Facturacion-E.exe PDF " & CLAVEACCESO & " NC " & Trim(txtnumero.Text) & " " & VARIABLEPDFZALVOTIXE & DIRECTORIOACTUAL, AppWinStyle.MaximizedFocus)
                End If
            End If
            ' NuevaNC is called last, after every save, print and audit step has run.
            Call NuevaNC()
        Catch
            ' After the commits the note is saved: there is nothing left to roll back.
            If transaccionabierta Then
                Co.RollbackTrans()
                Co2.RollbackTrans()
                Co4.RollbackTrans()
            End If
            'RollbackTrans deshace los cambios hechos en el caso de que haya una excepcion
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a text command whose parameters follow the order of valores, so the nth value fills
    ''' the nth ? in sql. Every value is sent as a Unicode string, and Nothing or DBNull become an
    ''' empty string.
    ''' </summary>
    Private Function ComandoSQL(ByVal conexion As ADODB.Connection, ByVal sql As String, ByVal valores() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        Dim texto As String
        cmd.ActiveConnection = conexion
        cmd.CommandText = sql
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        For Each valor As Object In valores
            texto = If(valor Is Nothing OrElse IsDBNull(valor), "", CStr(valor))
            ' The parameter size is the text length but at least 1, so an empty string still gets
            ' a valid size.
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, texto.Length), texto))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows, such as INSERT, UPDATE or DELETE, with its values
    ''' bound as parameters through ComandoSQL.
    ''' </summary>
    Private Sub EjecutarSQL(ByVal conexion As ADODB.Connection, ByVal sql As String, ByVal ParamArray valores() As Object)
        ComandoSQL(conexion, sql, valores).Execute()
    End Sub

    ''' <summary>
    ''' Opens registro on the parameterized command with a forward-only cursor. Callers read it once
    ''' from start to end with EOF and MoveNext and close it themselves.
    ''' </summary>
    Private Sub AbrirSQL(ByVal registro As ADODB.Recordset, ByVal conexion As ADODB.Connection, ByVal sql As String, ByVal ParamArray valores() As Object)
        registro.Open(ComandoSQL(conexion, sql, valores), , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub
End Class
