' Saves a supplier note against an earlier purchase, either FACTURA, NVENTA, NENTREGA or LCOMPRA,
' chosen by cmbtipodoc, and cmbtipodoc also picks the family of tables used. GuardarND first runs
' every check on the typed values, grid rows, accounts, warehouses and supplier, using short-lived
' connections. It then opens three connections and begins a transaction on each: the one built
' from NombreBD holds the note tables, products and supplier accounts, the NombreBDKAR one holds
' kardex, and the NombreBDCON one holds CUENTAS and transacciones. Inside them it writes the note,
' takes the returned stock out with kardex rows, posts one journal (diario) and lowers the
' purchase's balance, and then commits all three. After the commits it writes the cash entry, asks
' about printing, audits the save and resets the form.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Partial Public Class FrmCompraNC
    Inherits System.Windows.Forms.Form
#Region "REGISTRAR ASIENTOS DE NOTAS DE DEBITOS DE COMPRAS"
    ''' <summary>
    ''' Saves the note numbered in txtnumero. With tipo 0 it creates a new note, and with tipo 1 it
    ''' first removes and reverses the stored note with that number, then writes it again from the
    ''' form. On a failed check it shows a message or moves the focus and returns before any
    ''' transaction is opened.
    ''' </summary>
    Sub GuardarND(ByVal tipo As Long)
        Dim filaDetalle As Object
        Dim numeroDiario, retencionAplicada, numeroKardex As Long
        Dim fila As Object
        Dim filaCuenta As Object
        ' Both sums start at zero and add up the saved detail lines, rounded line by line, split
        ' by the CONOSINIVA flag; the discount journal line uses their total.
        Dim sumaSinIva, sumaConIva As Double
        ' Escapes text for the SQL strings built below by doubling every single quote, so ab'c
        ' becomes ab''c; a null value concatenated with "" becomes an empty string.
        Dim textoSql As Func(Of Object, String) = Function(valor As Object) Replace(valor & "", "'", "''")
        ' A return value of 1 for the note's month and year stops the save before anything is read
        ' or written.
        If verificarmesaniobloqueo(Month(dtfecha.Value), Year(dtfecha.Value)) = 1 Then
            MsgBox("Este mes esta bloqueado por seguridad, imposible continuar", vbOKOnly)
            Exit Sub
        End If
        ' Totales runs first, so the total, retention and payment boxes read below hold the values
        ' it leaves.
        Totales()
        ' The defaults equal the FACTURA case, so any other cmbtipodoc text saves into the FACTURA
        ' tables.
        Dim tipotransaccion As String = "NOTA DE DEBITO"
        Dim tablacab As String = "notadebitocab"
        Dim tabladet As String = "notadebitodet"
        Dim tabladetcuentas As String = "proveedorcuentand"
        Dim procedencia As String = "CND-"
        Dim procedencia2 As String = "N.DEBITO"
        Dim tablafactura As String = "proveedorcuenta"
        ' Each document type has its own header, detail, supplier-account and purchase tables, a
        ' NUMERACION document name, a journal reference prefix (procedencia) and a kardex/cash
        ' origin tag (procedencia2).
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                tipotransaccion = "NOTA DE DEBITO"
                tablacab = "notadebitocab"
                tabladet = "notadebitodet"
                tabladetcuentas = "proveedorcuentand"
                procedencia = "CND-"
                procedencia2 = "N.DEBITO"
                tablafactura = "proveedorcuenta"
            Case "NVENTA"
                tipotransaccion = "NOTA DE DEBITO NV"
                tablacab = "notadebitonvcab"
                tabladet = "notadebitonvdet"
                tabladetcuentas = "proveedorcuentandnv"
                procedencia = "CNDNV-"
                procedencia2 = "N.DEBITONV"
                tablafactura = "proveedorcuentanv"
            Case "NENTREGA"
                tipotransaccion = "NOTA DE DEBITO NE"
                tablacab = "notadebitonecab"
                tabladet = "notadebitonedet"
                tabladetcuentas = "proveedorcuentandne"
                procedencia = "CNDNE-"
                procedencia2 = "N.DEBITONE"
                tablafactura = "proveedorcuentane"
            Case "LCOMPRA"
                tipotransaccion = "NOTA DE DEBITO LC"
                tablacab = "notadebitolccab"
                tabladet = "notadebitolcdet"
                tabladetcuentas = "proveedorcuentandlc"
                procedencia = "CNDLC-"
                procedencia2 = "N.DEBITOLC"
                tablafactura = "proveedorcuentalc"
        End Select
        ' The amount split across contado, credito and cheque must equal the total less both
        ' retentions, to the cent. Example: total 112, retrenta 1, retiva 3.36 gives 107.64, so
        ' contado 50 plus credito 57.64 passes and 50 plus 57 is rejected.
        Dim igual As Double = Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text)
        Dim valorigual As Double = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text))
        If Math.Round(igual, 2) <> Math.Round(valorigual, 2) Then
            MsgBox("El valor a redistribuir en contado, credito o cheque para el pago es diferente tiene que ser igual a " & valorigual, vbCritical, "Informacion")
            Exit Sub
        End If


        ' Bien is the default; if both options are checked, servicio wins because it is tested
        ' last.
        Dim tipoB_S As String = "B"
        If optionbien.Checked = True Then tipoB_S = "B"
        If optionservicio.Checked = True Then tipoB_S = "S"

        ' Joins the three number parts with dashes, for example 001, 002 and 000123 give
        ' 001-002-000123; this text is saved as the supplier's document number.
        Dim facturacompra As String = txtnum1.Text & "-" & txtnum2.Text & "-" & txtnum3.Text
        ' VerificaRetencion runs only for a new note against a FACTURA, and a result of 1 stops
        ' the save.
        If cmbtipodoc.Text = "FACTURA" Then
            If tipo = 0 Then
                If VerificaRetencion() = 1 Then
                    Exit Sub
                End If
            End If
        End If

        If cmbtipodoc.Text <> "NENTREGA" Then    ''''PORQUE NO REALIZO NINGUNA RETENCIONA ESTE TIPO DE DOCUMENTO
            ' When both retention percentages are zero, the retention number is cleared, so the
            ' header later stores only the series prefix followed by 0.
            If Val(txtporcrenta.Text) = 0 And Val(txtporciva.Text) = 0 Then
                txtnumret.Text = ""
            End If
        End If
        Dim conex As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim conexcon As ADODB.Connection

        Dim rskar As ADODB.Recordset
        Dim rets As ADODB.Recordset
        conex = New ADODB.Connection
        conex.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conex.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBDCON & Mdlprincipal.CONTRASEÑABDCON)
        ' Only the COMPLETA version checks that each grid row's column 10 account exists in
        ' CUENTAS on the NombreBDCON database, and the first missing account stops the save.
        If tipoversion = "COMPLETA" Then
            For fila = 1 To g.Rows - 1
                rs = New ADODB.Recordset
                rs.Open("select * from CUENTAS where CUENTA='" & textoSql(g.TextMatrix(fila, 10)) & "'", conex, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If rs.EOF Then
                    rs.Close()
                    conex.Close()
                    MsgBox("No existe esta cuenta, escoja cuenta correcta", vbOKOnly)
                    Exit Sub
                End If
                rs.Close()
            Next
        End If
        conex.Close()
        conex = New ADODB.Connection
        conex.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conex.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
        ' Every row of g from 1 on, blank rows included, must have a column 0 code present in
        ' bodegas. The first miss selects that cell, names the code and stops.
        For fila = 1 To g.Rows - 1
            rets = New ADODB.Recordset
            rets.Open("select * from bodegas where codigo='" & textoSql(g.TextMatrix(fila, 0)) & "';", conex, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rets.EOF Then
                g.Row = fila
                g.Col = 0
                MsgBox("no existe bodega ->[ " & g.TextMatrix(fila, 0) & " ]", vbInformation, "Informacion")
                g.Focus()
                rets.Close()
                conex.Close()
                Exit Sub
            End If
            rets.Close()
        Next
        conex.Close()
        ' Two rows with an empty column 1 in row 1 means no product was entered.
        If g.Rows = 2 And Trim(g.TextMatrix(1, 1)) = "" Then
            MsgBox("Ingrese por lo menos un producto", vbInformation, "Información")
            Exit Sub
        End If
        '''''''''''''''''''''''''''''''''''''''''OPERACIONES''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Trim(txtnum1.Text) = "" Or Trim(txtnum2.Text) = "" Or Trim(txtnum3.Text) = "" Then
            MsgBox("Ingrese numero de Factura de compra", vbInformation, "INFORMACION")
            txtnum3.Focus()
            Exit Sub
        End If
        If VerSiExisteCodigo() = 1 Then Exit Sub
        If Val(txtdescuentoporc.Text) > 100 Then
            MsgBox("Descuento no debe ser mayor a 100%", vbInformation, "INFORMACION")
            txtdescuentoporc.Focus()
            Exit Sub
        End If
        If Val(txtivaporc.Text) > 100 Then
            MsgBox("IVA no debe ser mayor a 100%", vbInformation, "INFORMACION")
            txtivaporc.Focus()
            Exit Sub
        End If
        ' DateDiff with "m" counts month boundaries crossed, not whole months. For example, an
        ' expiry on the last day of month 4 and a note on the first day of month 5 give 1, so the
        ' note is refused as expired.
        If DateDiff("m", dtfechacaduca.Value, dtfecha.Value) > 0 Then
            MsgBox("Esta compra ya caduco hace " & DateDiff("m", dtfechacaduca.Value, dtfecha.Value) & " meses ", vbInformation, "Información")
            Exit Sub
        End If
        ' An expiry more than 12 month boundaries after the note date is refused as a wrong date.
        If DateDiff("m", dtfechacaduca.Value, dtfecha.Value) < -12 Then
            MsgBox("Fecha de caducidad incorrecta", vbInformation, "Información")
            Exit Sub
        End If
        ' A result of 1 for the note's year means the year is closed.
        If VerificarCierre(Year(DateValue(dtfecha.Value))) = 1 Then
            MsgBox("Este año esta cerrado, IMPOSIBLE CONTINUAR", vbInformation, "INFORMACION")
            Exit Sub
        End If
        ' A zero total or an empty RUC returns with no message, only moving the focus to g or to
        ' the RUC box.
        If Val(txttotal.Text) = 0 Then g.Focus() : Exit Sub
        If Trim(txtruc.Text) = "" Then txtruc.Focus() : Exit Sub
        Dim conet As ADODB.Connection
        Dim rsasientos As ADODB.Recordset
        Dim cuentacaja As String = ""
        Dim rsn As ADODB.Recordset
        conet = New ADODB.Connection
        conet.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conet.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
        ' A new note may not reuse a refingreso already in the chosen header table; an edit (tipo
        ' 1) skips this test because it replaces its own rows.
        If tipo = 0 Then
            rsn = New ADODB.Recordset
            rsn.Open("select * from " & tablacab & " where refingreso=" & Val(txtnumero.Text), conet, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rsn.EOF Then
                MsgBox("Numero de Ingreso existente", vbInformation, "Información")
                rsn.Close()
                conet.Close()
                Exit Sub
            End If
            rsn.Close()
        End If

        conet.Close()

        conet = New ADODB.Connection
        conet.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conet.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
        rsn = New ADODB.Recordset
        ' The supplier must exist in PROVEEDORES by exact RUC; no transaction has been opened yet,
        ' so returning here leaves nothing to undo.
        rsn.Open("select RUC,numeroautorizacion from PROVEEDORES where RUC='" & textoSql(txtruc.Text) & "';", conet, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If rsn.EOF Then
            MsgBox("No existe proveedor", vbInformation, "Información")
            txtruc.Focus()
            rsn.Close()
            conet.Close()
            Exit Sub
        End If
        rsn.Close()
        conet.Close()

        ' For a new note NumeroND is called before the transactions open; every insert, update and
        ' delete below is keyed on the number in txtnumero.
        If tipo = 0 Then NumeroND()
        Dim contempkar As ADODB.Connection
        Dim contempconta2 As ADODB.Connection
        contempkar = New ADODB.Connection
        contempkar.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        contempkar.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
        contempconta2 = New ADODB.Connection


        contempconta2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        contempconta2.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBDKAR & Mdlprincipal.CONTRASEÑABDKAR)
        conexcon = New ADODB.Connection
        conexcon.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conexcon.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBDCON & Mdlprincipal.CONTRASEÑABDCON)
        ' The three transactions begin in the same order as the commits further down. Until those
        ' commits, the Catch can roll back the note, stock, kardex and journal writes together.
        Try

            contempkar.BeginTrans()
            contempconta2.BeginTrans()
            conexcon.BeginTrans()
            ' When editing (tipo 1), the stock the stored lines took out is put back first, and
            ' the purchase gets back the amount the stored note took off it (as the void does);
            ' then the supplier-account row, header, detail lines, their kardex rows and journal
            ' lines stored under this number are deleted. The inserts and updates below then
            ' recreate them and take the stock and amount off once, not a second time.
            If tipo = 1 Then
                rskar = AbrirMdl(contempkar, "select codigo,bodegas,cantidad*unid as unidades from " & tabladet & " where refingreso=?", Val(txtnumero.Text))
                While Not rskar.EOF
                    EjecutarMdl(contempkar, "UPDATE PRODUCTOS SET STOCK=STOCK+? WHERE CODIGO=? AND CBODEGA=?", rskar.Fields("unidades").Value, rskar.Fields("codigo").Value & "", rskar.Fields("bodegas").Value & "")
                    rskar.MoveNext()
                End While
                rskar.Close()
                rskar = AbrirMdl(contempkar, "select contado+credito+cheque as valor,proveedor,nfactura from " & tablacab & " where refingreso=?", Val(txtnumero.Text))
                ' Mirrors the purchase updates made further down: DEBE and VALORNC get back the
                ' stored note's amount, and PAGA gets it back only when PAGA is not zero, like the
                ' branch that lowered both.
                If Not rskar.EOF Then EjecutarMdl(contempkar, "UPDATE " & tablafactura & " SET DEBE=DEBE+?,PAGA=PAGA+(CASE WHEN PAGA<>0 THEN ? ELSE 0 END),VALORNC=VALORNC-? WHERE PROVEEDOR=? AND INGRESO=? AND DESCRIPCION='COMPRA'", rskar.Fields("valor").Value, rskar.Fields("valor").Value, rskar.Fields("valor").Value, rskar.Fields("proveedor").Value & "", Val(rskar.Fields("nfactura").Value & ""))
                rskar.Close()
                contempkar.Execute("delete from " & tabladetcuentas & " where ingreso=" & Val(txtnumero.Text))
                contempkar.Execute("delete from " & tablacab & " where refingreso=" & Val(txtnumero.Text))
                contempkar.Execute("delete from " & tabladet & " where refingreso=" & Val(txtnumero.Text))
                If cmbtipodoc.Text = "FACTURA" Then
                End If
                ' Kardex rows are found by the note number as text plus the origin tag, and
                ' journal lines by the prefix joined to the number, for example CND-15.
                EjecutarMdl(contempconta2, "delete from kardex where referencia=? and compraoventa=?", CStr(Val(txtnumero.Text)), procedencia2)
                conexcon.Execute("delete from transacciones where referencia='" & procedencia & Val(txtnumero.Text) & "'")
            End If

            ' Writes the supplier-account row for the note. DEBE is the whole amount, PAGA is
            ' contado plus cheque and SALDO is credito. Example: contado 30, credito 70 and cheque
            ' 0 give DEBE 100, PAGA 30 and SALDO 70. An empty RUC is stored as a space, and an
            ' empty cheque number or bank as NE.
            contempkar.Execute("insert into " & tabladetcuentas & "(proveedor,fecha,ingreso,tipopago,descripcion,documento,fechacreacion," & _
                               "debe,paga,saldo,contado,credito,cheque,numcheque,banco)" & _
                               " values('" & textoSql(IIf(txtruc.Text = "", " ", txtruc.Text)) & "'," & sigfech & "" & Format(dtfecha.Value, FORMATF) & "" & sigfech & "," & Val(txtnumero.Text) & ",'" & textoSql(cmbtipopago.Text) & "','COMPRA','" & textoSql(facturacompra) & _
                               "'," & sigfech & "" & Format(Date.Now, FORMATF) & "" & sigfech & "," & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & "," & Val(txtcontado.Text) + Val(txtcheque.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcontado.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcheque.Text) & ",'" & textoSql(IIf(txtnumcheque.Text = "", "NE", txtnumcheque.Text)) & "','" & textoSql(IIf(txtbanco.Text = "", "NE", txtbanco.Text)) & "')")
            If Val(txtporciva.Text) = 0 And Val(txtporcrenta.Text) = 0 Then
            Else

                If retencionAplicada = 0 Then
                End If
                If cmbtipodoc.Text = "FACTURA" Then
                    Dim valorretivaall As Double = Val(txtvalorretiva.Text)
                    Dim valorretrentaall As Double = Val(txtvalorretrenta.Text)
                End If
            End If
            ' These three values decide below which payment journal lines are written; each line
            ' is written only when its amount is not zero.
            Dim contado As Object = Val(txtcontado.Text)
            Dim credito As Object = Val(txtcredito.Text)
            Dim cheque As Object = Val(txtcheque.Text)
            Dim numcheque As Object = txtnumcheque.Text
            Dim totalcredito As Object = 0
            Dim totalret As Object = 0
            Dim nc As String = "CO"
            If contado <> 0 Then
                nc = "CO"
            Else
                nc = "CR"
            End If
            rsn = New ADODB.Recordset
            rsn.Open("select * from " & tablafactura & " where descripcion='ABONO' and proveedor='" & textoSql(txtruc.Text) & "' and ingreso=" & Val(txtnumfactura.Text) & "", contempkar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rsn.EOF Then
            End If
            rsn.Close()
            ' The retention authorization and series come from registry settings keyed by
            ' NOMBREINFACO and the current directory; the series defaults to 001-001-.
            Dim numeroautorizacionret As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CAUTORIZACIONRET" & DIRECTORIOACTUAL, "")
            Dim nnumseriecomprobacionret As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-")
            ' Inserts the header with ESTADO REGISTRO. The retention number is the series followed
            ' by Val of txtnumret, so 001-001- and 000045 give 001-001-45. fechacaduca is stored
            ' as month/year text with a two-digit month, such as 03/ followed by the year.
            contempkar.Execute("insert into " & tablacab & "(REFINGRESO,fecha,FACTURAPROVEEDOR,PROVEEDOR,DESCRIPCION,ESTADO,DESCUENTO,IVA,PAGO,APAGAR,CONTADO,CREDITO,CHEQUE,NUMCHEQUE,banco,transporte," & _
                               "numeroretencion,valorretencion,bodegac,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,HORA,MINUTO,USUARIO,tsubtotalsiniva,tsubtotalconiva,fechacreacion,numeroautorizacion," & _
                               "codigoretencion,fechacaduca,codigosustento,numeroautorizacionretencion,bienoservicio,plazo,nfactura,ICE) " & _
                               " values(" & Val(txtnumero.Text) & "," & sigfech & "" & Format(dtfecha.Value, FORMATF) & "" & sigfech & ",'" & textoSql(facturacompra) & "','" & textoSql(txtruc.Text) & "','" & textoSql(txtconcepto.Text) & " ','REGISTRO'," & Val(txtdescuentoporc.Text) & _
                               "," & Val(txtivaporc.Text) & ",'" & textoSql(cmbtipopago.Text) & "'," & Val(txttotal.Text) & "," & contado & "," & credito & "," & cheque & ",'" & textoSql(numcheque) & " ','" & textoSql(IIf(txtbanco.Text = "", "NE", txtbanco.Text)) & "'," & Val(txttransporte.Text) & ",'" & textoSql(nnumseriecomprobacionret) & Val(txtnumret.Text) & _
                               "'," & Val(totalret) & ",'" & textoSql(CODIGOBODEGA) & "'," & Val(txtsubtotal.Text) & "," & Val(txtdescuento.Text) & "," & Val(txtsubtotal.Text) & "," & totalcredito & "," & Val(txtiva0.Text) & "," & Val(txtvaloriva.Text) & "," & Val(txttotal.Text) & "," & Date.Now.Hour & "," & Date.Now.Minute & _
                               ",'" & textoSql(usuario) & "'," & Val(txtiva0.Text) & "," & Val(txtiva.Text) & "," & sigfech & "" & Format(DateValue(Date.Now), FORMATF) & "" & sigfech & ",'" & textoSql(IIf(txtautoriza.Text = "", ".", txtautoriza.Text)) & "','" & textoSql(IIf(txtcodret.Text = "", " ", txtcodret.Text)) & "','" & Format(Month(dtfechacaduca.Value), "00") & "/" & Year(dtfechacaduca.Value) & _
                               "','" & textoSql(txtcodsust.Text) & "','" & textoSql(numeroautorizacionret) & " ','" & tipoB_S & "','" & Val(cmbplazo.Text) & "','" & textoSql(txtnumfactura.Text) & "'," & Val(TXTICE.Text) & ")")
            ' A new note stores its number in NUMERACION under the document name of its type; an
            ' edit marks the header MODIFICADO instead.
            If tipo = 0 Then
                contempkar.Execute("UPDATE NUMERACION SET NUMERO=" & Val(txtnumero.Text) & " WHERE DOCUMENTO='" & tipotransaccion & "'")
            Else
                contempkar.Execute("update " & tablacab & " set estado='MODIFICADO' where refingreso=" & Val(txtnumero.Text) & "")
            End If

            ' The discount, IVA and both retention percentages are written again onto the header
            ' row just inserted.
            contempkar.Execute("UPDATE " & tablacab & " SET DESCUENTO=" & Val(txtdescuentoporc.Text) & " WHERE REFINGRESO=" & Val(txtnumero.Text) & ";")
            contempkar.Execute("UPDATE " & tablacab & " SET IVA=" & Val(txtivaporc.Text) & " WHERE REFINGRESO=" & Val(txtnumero.Text) & ";")
            contempkar.Execute("UPDATE " & tablacab & " SET RETENCIONIVA=" & Val(txtporciva.Text) & " WHERE REFINGRESO=" & Val(txtnumero.Text))
            contempkar.Execute("UPDATE " & tablacab & " SET RETENCIONIMPUESTO=" & Val(txtporcrenta.Text) & " WHERE REFINGRESO=" & Val(txtnumero.Text))
            ' A row is saved only when both its column 0 warehouse and column 1 product code are
            ' non-blank. COSTO and COSTOMENOSDSCTO both take column 4. CONOSINIVA takes the first
            ' character of column 7, padded so an empty cell gives a space.
            For filaDetalle = 1 To g.Rows - 1
                If Trim(g.TextMatrix(filaDetalle, 0)) <> "" And Trim(g.TextMatrix(filaDetalle, 1)) <> "" Then
                    contempkar.Execute("insert into " & tabladet & "(refingreso,codigo,cantidad,COSTOMENOSDSCTO,COSTO,bodegas,CONOSINIVA,eti,unid,descripcionp) " & _
                  "values (" & Val(txtnumero.Text) & ",'" & textoSql(g.TextMatrix(filaDetalle, 1)) & "'," & Val(g.TextMatrix(filaDetalle, 3)) & "," & Val(g.TextMatrix(filaDetalle, 4)) & "," & Val(g.TextMatrix(filaDetalle, 4)) & ",'" & textoSql(g.TextMatrix(filaDetalle, 0)) & "','" & textoSql(Mid(g.TextMatrix(filaDetalle, 7) & " ", 1, 1)) & "','" & textoSql(g.TextMatrix(filaDetalle, 8)) & "'," & Val(g.TextMatrix(filaDetalle, 9)) & ",'" & textoSql(g.TextMatrix(filaDetalle, 2)) & "'" & ")")
                End If

            Next
            Dim rsgk2 As ADODB.Recordset
            Dim rskar99 As ADODB.Recordset

            Dim rskark As ADODB.Recordset
            Dim canto2 As Object = 0
            rskar99 = New ADODB.Recordset
            ' All kardex rows of this note share one number, one above the current maximum; an
            ' empty kardex gives Null, Val of an empty string is 0, and the number becomes 1.
            rskar99.Open("select max(numero) as num from kardex;", contempconta2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rskar99.EOF Then numeroKardex = Val(rskar99.Fields("num").Value & "") + 1
            rskar99.Close()

            rskark = New ADODB.Recordset
            ' Reads back the detail rows just inserted, so kardex and stock follow the saved rows,
            ' not the raw rows of g.
            rskark.Open("select * from " & tabladet & " WHERE REFINGRESO=" & Val(txtnumero.Text) & ";", contempkar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rskark.EOF
                rskar = New ADODB.Recordset
                rskar.Open("select * from productos where codigo='" & textoSql(rskark.Fields("codigo").Value) & "'", contempkar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                Dim stock As Double
                Dim porcmay As Double
                Dim porcpvp As Double
                Dim porc3 As Double
                If Not rskar.EOF Then
                    stock = rskar.Fields("stock").Value
                    porcmay = rskar.Fields("PORCMAY").Value
                    porcpvp = rskar.Fields("PORCPVP").Value
                    porc3 = rskar.Fields("PORC3").Value
                End If
                rskar.Close()

                rsgk2 = New ADODB.Recordset
                ' The product is matched by code and warehouse together; with no match the line
                ' gets no kardex row and no stock change.
                rsgk2.Open("select productos.costo,productos.precio,productos.stock,conosiniva" & _
                 " from productos where productos.codigo='" & textoSql(rskark.Fields("CODIGO").Value) & _
                 "' AND CBODEGA='" & textoSql(rskark.Fields("BODEGAS").Value) & "'", contempkar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                If Not rsgk2.EOF Then
                    ' Units are cantidad times unid, so 3 packs of 12 take 36 units out of stock.
                    Dim cantid As Object = rskark.Fields("cantidad").Value * rskark.Fields("unid").Value
                    ' The IVA factor comes from the CIVA setting, default 12, giving 1.12. A
                    ' stored price of 112 flagged with an asterisk is written to kardex as 100.
                    Dim iva1 As Double = Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIVA", "12")) / 100 + 1
                    Dim precioi As Double
                    If rsgk2.Fields("conosiniva").Value = "*" Then
                        precioi = rsgk2.Fields("precio").Value / iva1
                    Else
                        precioi = rsgk2.Fields("precio").Value
                    End If
                    ' Writes an outgoing kardex movement: saldoanterior is the stock before this
                    ' line, ingreso is 0, egreso is the units, and saldo is the stock less those
                    ' units, for example 50 less 36 gives 14.
                    contempconta2.Execute("insert into kardex(numero,fecha,referencia,concepto," & _
                                       "codigo,descripcion,bodega,hora,minuto,fechacreacion,saldoanterior," & _
                                       "ingreso,egreso,saldo,costo,precio,compraoventa,horacompleta) " & _
                                       "values(" & numeroKardex & "," & sigfech & "" & Format(DateValue(dtfecha.Value), FORMATF) & "" & sigfech & ",'" & Val(txtnumero.Text) & "','Egreso Merc. " & procedencia2 & "','" & textoSql(rskark.Fields("CODIGO").Value) & "',' ','" & textoSql(rskark.Fields("BODEGAS").Value) & _
                                       "'," & Date.Now.Hour & "," & Date.Now.Minute & "," & sigfech & "" & Format(DateValue(Date.Now), FORMATF) & "" & sigfech & "," & rsgk2.Fields("stock").Value & _
                                       ",0," & rskark.Fields("cantidad").Value * rskark.Fields("unid").Value & "," & rsgk2.Fields("stock").Value - cantid & "," & rskark.Fields("costo").Value & "," & precioi & _
                                       ",'" & procedencia2 & "','" & TimeString & "')")

                    ' Lowers the stock of the same code and warehouse by the units recorded in the
                    ' kardex row just written.
                    contempkar.Execute("UPDATE PRODUCTOS SET STOCK=STOCK-" & rskark.Fields("CANTIDAD").Value * rskark.Fields("unid").Value & _
                                       " WHERE CODIGO='" & textoSql(rskark.Fields("CODIGO").Value) & "' AND CBODEGA='" & textoSql(rskark.Fields("BODEGAS").Value) & "'")
                End If
                rskark.MoveNext()
            End While
            ' PROCESADO is set only after every detail line has been handled, replacing REGISTRO
            ' or MODIFICADO.
            contempkar.Execute("UPDATE " & tablacab & " SET ESTADO='PROCESADO' WHERE REFINGRESO=" & Val(txtnumero.Text))

            rskark.Close()
            rsn = New ADODB.Recordset
            ' The journal is posted only when the header joins a supplier by RUC. Otherwise no
            ' diario is numbered, and numeroDiario stays 0 for the balance check further down.
            rsn.Open("select * from " & tablacab & " CAB,PROVEEDORES WHERE CAB.PROVEEDOR=PROVEEDORES.RUC AND REFINGRESO=" & Val(txtnumero.Text), contempkar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Dim tsubtotalsiniva As Double
            Dim tsubtotalconiva As Double
            Dim tvaloriva As Double
            If Not rsn.EOF Then
                tsubtotalsiniva = rsn.Fields("tsubtotalsiniva").Value
                tsubtotalconiva = rsn.Fields("tsubtotalconiva").Value
                tvaloriva = rsn.Fields("tvaloriva").Value
                Dim reb As ADODB.Recordset
                reb = New ADODB.Recordset
                ' The bank chosen by code supplies the account used for the cheque journal line;
                ' an unknown bank leaves it empty, and then no cheque line is written.
                reb.Open("select * from bancos WHERE codigo='" & textoSql(txtbanco.Text) & "'", contempkar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not reb.EOF Then cuentacaja = reb.Fields("cuenta").Value
                reb.Close()
                Dim NumeroCuenta As Object = ""
                rsn = New ADODB.Recordset
                rsn.Open("select * from PROVEEDORES where ruc='" & textoSql(Trim(txtruc.Text)) & "'", contempkar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' The supplier's own account from PROVEEDORES receives the credit journal line.
                If Not rsn.EOF Then NumeroCuenta = rsn.Fields("proveedorcuenta").Value
                rsn.Close()

                rsn = New ADODB.Recordset
                rsn.Open("select CONOSINIVA,cantidad,costo from " & tabladet & " where refingreso=" & Val(txtnumero.Text) & "", contempkar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' Each saved line adds quantity times cost, rounded to cents, to one of the two
                ' sums by its CONOSINIVA flag. For example, 2 times 10.555 adds 21.11.
                While Not rsn.EOF
                    If rsn.Fields("conosiniva").Value = "*" Then
                        sumaSinIva += Math.Round(rsn.Fields("CANTIDAD").Value * rsn.Fields("costo").Value, 2)
                    Else
                        sumaConIva += Math.Round(rsn.Fields("CANTIDAD").Value * rsn.Fields("costo").Value, 2)
                    End If
                    rsn.MoveNext()
                End While
                rsn.Close()
                Dim ttotal As Double
                ttotal = sumaSinIva + sumaConIva

                Dim rsg As ADODB.Recordset
                rsg = New ADODB.Recordset
                ' The journal number is the stored DIARIO number plus one, or 1 when there is no
                ' DIARIO row, and it is written back at once inside the transaction.
                rsg.Open("select NUMERO from numeracion where documento='DIARIO'", contempkar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rsg.EOF Then
                    numeroDiario = rsg.Fields("NUMERO").Value + 1
                Else
                    numeroDiario = 1
                End If
                rsg.Close()
                contempkar.Execute("UPDATE NUMERACION SET NUMERO=" & numeroDiario & " WHERE documento='DIARIO'")
                ' The discount amount is the percentage of the rounded line total, for example 10
                ' percent of 250.00 is 25.00.
                Dim porcentaje As Object = Format(ttotal / 100 * Val(txtdescuentoporc.Text), "0.00")
                Dim rsD As ADODB.Recordset
                rsD = New ADODB.Recordset
                ' Each fixed journal line is written only when its account, read from the
                ' registry, exists in CUENTAS; a missing account drops that line with no message.
                rsD.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & textoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CDSCTOCUENTA", "")) & "'", conexcon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rsD.EOF Then
                    ' Every line of this journal shares the diario number, orden 1, origin ING,
                    ' the note date's month as period, and a description made of the first 35
                    ' characters of the concept and of the name.
                    conexcon.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion," & _
                                      "referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario)" & _
                                       " values('" & textoSql(rsD.Fields("CUENTA").Value) & "','" & textoSql(rsD.Fields("NOMBRECUENTA").Value) & "'," & numeroDiario & ",1,'" & textoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & textoSql(Mid(txtnombre.Text, 1, 35)) & "','" & procedencia & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Format(ttotal / 100 * Val(txtdescuentoporc.Text), "0.00") & "," & sigfech & "" & Format(DateValue(dtfecha.Value), FORMATF) & "" & sigfech & ",'REGISTRO'," & Date.Now.Hour & _
                                       "," & Date.Now.Minute & ",'" & textoSql(usuario) & "')")


                End If
                Dim rs2 As ADODB.Recordset
                ' Each grid row whose column 10 account exists adds a line carrying the row's
                ' column 5 value with its sign reversed.
                For filaCuenta = 1 To g.Rows - 1
                    rs2 = New ADODB.Recordset
                    rs2.Open("select * from CUENTAS where CUENTA='" & textoSql(g.TextMatrix(filaCuenta, 10)) & "'", conexcon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rs2.EOF Then
                        conexcon.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion," & _
                                      "referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario)" & _
                                       " values('" & textoSql(rs2.Fields("CUENTA").Value) & "','" & textoSql(rs2.Fields("NOMBRECUENTA").Value) & "'," & numeroDiario & ",1,'" & textoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & textoSql(Mid(txtnombre.Text, 1, 35)) & "','" & procedencia & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(g.TextMatrix(filaCuenta, 5)) * -1 & "," & sigfech & "" & Format(DateValue(dtfecha.Value), FORMATF) & "" & sigfech & ",'REGISTRO'," & Date.Now.Hour & _
                                       "," & Date.Now.Minute & ",'" & textoSql(usuario) & "')")
                    End If
                    rs2.Close()
                Next
                rsD = New ADODB.Recordset
                rsD.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & textoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIVACUENTA", "")) & "'", conexcon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rsD.EOF Then
                    Dim tvalorivall As Object = tvaloriva
                    ' The IVA line posts txtvaloriva with its sign reversed, not the header value
                    ' read above.
                    conexcon.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion," & _
                                      "referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario)" & _
                                       " values('" & textoSql(rsD.Fields("CUENTA").Value) & "','" & textoSql(rsD.Fields("NOMBRECUENTA").Value) & "'," & numeroDiario & ",1,'" & textoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & textoSql(Mid(txtnombre.Text, 1, 35)) & "','" & procedencia & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtvaloriva.Text) * -1 & "," & sigfech & "" & Format(DateValue(dtfecha.Value), FORMATF) & "" & sigfech & ",'REGISTRO'," & Date.Now.Hour & _
                                       "," & Date.Now.Minute & ",'" & textoSql(usuario) & "')")


                End If

                rsD = New ADODB.Recordset
                rsD.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & textoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CRETCUENTA", "")) & "'", conexcon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rsD.EOF Then
                    ' Income-tax retention and IVA retention lines keep their positive sign, like
                    ' the payment lines below, against the reversed lines above.
                    conexcon.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion," & _
                                      "referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario)" & _
                                       " values('" & textoSql(rsD.Fields("CUENTA").Value) & "','" & textoSql(rsD.Fields("NOMBRECUENTA").Value) & "'," & numeroDiario & ",1,'" & textoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & textoSql(Mid(txtnombre.Text, 1, 35)) & "','" & procedencia & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtvalorretrenta.Text) & "," & sigfech & "" & Format(DateValue(dtfecha.Value), FORMATF) & "" & sigfech & ",'REGISTRO'," & Date.Now.Hour & _
                                       "," & Date.Now.Minute & ",'" & textoSql(usuario) & "')")

                End If

                rsD = New ADODB.Recordset
                rsD.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & textoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCNECUENTA", "")) & "'", conexcon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rsD.EOF Then
                    conexcon.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion," & _
                                      "referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario)" & _
                                       " values('" & textoSql(rsD.Fields("CUENTA").Value) & "','" & textoSql(rsD.Fields("NOMBRECUENTA").Value) & "'," & numeroDiario & ",1,'" & textoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & textoSql(Mid(txtnombre.Text, 1, 35)) & "','" & procedencia & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtvalorretiva.Text) & "," & sigfech & "" & Format(DateValue(dtfecha.Value), FORMATF) & "" & sigfech & ",'REGISTRO'," & Date.Now.Hour & _
                                       "," & Date.Now.Minute & ",'" & textoSql(usuario) & "')")

                End If

                ' ICE and transport lines are written only for non-zero amounts and, like the item
                ' and IVA lines, carry reversed signs.
                If Val(TXTICE.Text) <> 0 Then
                    rsD = New ADODB.Recordset
                    rsD.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & textoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCUENTAICE", "")) & "'", conexcon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rsD.EOF Then
                        conexcon.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion," & _
                                          "referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario)" & _
                                           " values('" & textoSql(rsD.Fields("CUENTA").Value) & "','" & textoSql(rsD.Fields("NOMBRECUENTA").Value) & "'," & numeroDiario & ",1,'" & textoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & textoSql(Mid(txtnombre.Text, 1, 35)) & "','" & procedencia & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(TXTICE.Text) * -1 & "," & sigfech & "" & Format(DateValue(dtfecha.Value), FORMATF) & "" & sigfech & ",'REGISTRO'," & Date.Now.Hour & _
                                           "," & Date.Now.Minute & ",'" & textoSql(usuario) & "')")

                    End If
                End If

                ' Contado posts to the registry cash account, credito to the supplier's account
                ' and cheque to the bank's account, each as a positive amount.
                If contado <> 0 Then
                    rsD = New ADODB.Recordset
                    rsD.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & textoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCAJACUENTA", "")) & "'", conexcon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rsD.EOF Then
                        conexcon.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion," & _
                                          "referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario)" & _
                                           " values('" & textoSql(rsD.Fields("CUENTA").Value) & "','" & textoSql(rsD.Fields("NOMBRECUENTA").Value) & "'," & numeroDiario & ",1,'" & textoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & textoSql(Mid(txtnombre.Text, 1, 35)) & "','" & procedencia & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcontado.Text) & "," & sigfech & "" & Format(DateValue(dtfecha.Value), FORMATF) & "" & sigfech & ",'REGISTRO'," & Date.Now.Hour & _
                                           "," & Date.Now.Minute & ",'" & textoSql(usuario) & "')")

                    End If
                End If

                If credito <> 0 Then
                    rsD = New ADODB.Recordset
                    rsD.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & textoSql(NumeroCuenta) & "'", conexcon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rsD.EOF Then
                        conexcon.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion," & _
                                           "referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario)" & _
                                           " values('" & textoSql(rsD.Fields("CUENTA").Value) & "','" & textoSql(rsD.Fields("NOMBRECUENTA").Value) & "'," & numeroDiario & ",1,'" & textoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & textoSql(Mid(txtnombre.Text, 1, 35)) & "','" & procedencia & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcredito.Text) & "," & sigfech & "" & Format(DateValue(dtfecha.Value), FORMATF) & "" & sigfech & ",'REGISTRO'," & Date.Now.Hour & _
                                            "," & Date.Now.Minute & ",'" & textoSql(usuario) & "')")

                    End If
                End If

                If cheque <> 0 Then
                    rsD = New ADODB.Recordset
                    rsD.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & textoSql(cuentacaja) & "'", conexcon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rsD.EOF Then
                        conexcon.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion," & _
                                           "referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario)" & _
                                           " values('" & textoSql(rsD.Fields("CUENTA").Value) & "','" & textoSql(rsD.Fields("NOMBRECUENTA").Value) & "'," & numeroDiario & ",1,'" & textoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & textoSql(Mid(txtnombre.Text, 1, 35)) & "','" & procedencia & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcheque.Text) & "," & sigfech & "" & Format(DateValue(dtfecha.Value), FORMATF) & "" & sigfech & ",'REGISTRO'," & Date.Now.Hour & _
                                            "," & Date.Now.Minute & ",'" & textoSql(usuario) & "')")

                    End If
                End If

                If Val(txttransporte.Text) <> 0 Then
                    rsD = New ADODB.Recordset
                    rsD.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & textoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CTRANSCUENTA", "")) & "'", conexcon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rsD.EOF Then
                        conexcon.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion," & _
                                           "referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario)" & _
                                           " values('" & textoSql(rsD.Fields("CUENTA").Value) & "','" & textoSql(rsD.Fields("NOMBRECUENTA").Value) & "'," & numeroDiario & ",1,'" & textoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & textoSql(Mid(txtnombre.Text, 1, 35)) & "','" & procedencia & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txttransporte.Text) * -1 & "," & sigfech & "" & Format(DateValue(dtfecha.Value), FORMATF) & "" & sigfech & ",'REGISTRO'," & Date.Now.Hour & _
                                            "," & Date.Now.Minute & ",'" & textoSql(usuario) & "')")

                    End If
                End If

                rsD.Close()
                ' Deletes every journal line with value 0 in the whole table, not only those of
                ' this diario, which removes, for example, a zero discount line.
                conexcon.Execute("delete from TRANSACCIONES WHERE VALOR=0")


            End If
            rsasientos = New ADODB.Recordset

            ' When the purchase row has both DEBE and PAGA non-zero, the note amount comes off
            ' both. Otherwise it comes off DEBE only where PAGA is zero. Example: DEBE 500 and
            ' PAGA 500 with a note of 100 leave 400 and 400; DEBE 500 and PAGA 0 leave DEBE 400.
            rsasientos.Open("select * from " & tablafactura & " WHERE PROVEEDOR='" & textoSql(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA' AND DEBE<>0 AND PAGA<>0", contempkar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rsasientos.EOF Then
                contempkar.Execute("UPDATE " & tablafactura & " SET DEBE=DEBE-" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & ",PAGA=PAGA-" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & _
                                   " WHERE PROVEEDOR='" & textoSql(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA' AND DEBE<>0 AND PAGA<>0")
            Else
                contempkar.Execute("UPDATE " & tablafactura & " SET DEBE=DEBE-" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & _
                                  " WHERE PROVEEDOR='" & textoSql(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA' AND PAGA=0")
            End If
            rsasientos.Close()
            ' SALDO first copies DEBE and becomes 0 where DEBE equals PAGA; the last update below
            ' sets it to DEBE minus PAGA in every case.
            contempkar.Execute("UPDATE " & tablafactura & " SET SALDO=DEBE WHERE PROVEEDOR='" & textoSql(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA'")
            contempkar.Execute("UPDATE " & tablafactura & " SET SALDO=0 WHERE PROVEEDOR='" & textoSql(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA' AND DEBE=PAGA")

            contempkar.Execute("UPDATE " & tablafactura & " SET ETIQUETANC='NC' WHERE PROVEEDOR='" & textoSql(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA'")
            ' A NULL VALORNC would make the addition below give NULL, so nulls in the whole table
            ' are set to 0 first, with ISNULL() for Access and IS NULL for other engines.
            If TipoBase = "ACCESS" Then
                contempkar.Execute("UPDATE " & tablafactura & " SET VALORNC=0 WHERE ISNULL(VALORNC)")
            Else
                contempkar.Execute("UPDATE " & tablafactura & " SET VALORNC=0 WHERE VALORNC IS NULL")
            End If
            ' VALORNC grows by this note's amount, and an edit first takes the old amount back
            ' out, so the sum shows all notes against the purchase.
            contempkar.Execute("UPDATE " & tablafactura & " SET VALORNC=VALORNC+" & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) & _
                               " WHERE PROVEEDOR='" & textoSql(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA'")

            contempkar.Execute("UPDATE " & tablafactura & " SET SALDO=DEBE-PAGA WHERE PROVEEDOR='" & textoSql(txtruc.Text) & "' AND INGRESO=" & Val(txtnumfactura.Text) & " AND DESCRIPCION='COMPRA'")
            ' The commits run in the order the transactions began. After the closes below, an
            ' exception does not roll anything back, because the Catch acts only on an open
            ' connection.
            contempkar.CommitTrans()
            contempconta2.CommitTrans()
            conexcon.CommitTrans()

            contempkar.Close()
            contempconta2.Close()
            conexcon.Close()
            ' The balance check runs after the commit, so an unbalanced diario is only reported
            ' and is left saved.
            If VerAsientoCuadre(numeroDiario) <> 0 Then
                MsgBox("Diario ->" & numeroDiario & " descuadrado revise las cuentas que esten bien configuradas")
            End If
            Dim estado As String
            If tipo = 0 Then estado = "REGISTRO" Else estado = "MODIFICADO"
            ' The cash register entry is written after the commits and is not part of any
            ' transaction. It receives only contado + cheque, the money the supplier gives back, as
            ' an ingreso; the credit part is left out.
            Mdlprincipal.RegistrarCaja(Mdlprincipal.DIRECTORIOACTUAL, DateValue(dtfecha.Value), Str(Date.Now.Hour), Val(txtnumero.Text), procedencia2, Val(txtcontado.Text) + Val(txtcheque.Text), 0, estado, Val(txtcontado.Text), Val(txtcheque.Text))
            If tipo = 1 Then
                MsgBox("Registro Actualizado", vbInformation, "Ingreso")
            End If
            ' Printing is offered after the commit and uses the saved note number and document
            ' type.
            If MsgBox("Imprimir Nota Credito Compra..", vbYesNo + vbInformation, "Ingreso") = vbYes Then
                ImprimirNotaDebitos(Val(txtnumero.Text), cmbtipodoc.Text)
            End If
            ' Audits under the note number, adding the document type to the text.
            RegistrarAuditoria(txtnumero.Text, "REGISTRO DE N.CREDITO COMPRA: " & cmbtipodoc.Text, "COMPRAS", usuario)
            ' Shrinks g to two rows before NuevaND.
            g.Rows = 2
            NuevaND()
        Catch ex As Exception
            ' Rolls back and closes all three connections only when contempkar is still open, then
            ' shows the error text.
            If contempkar.State = ADODB.ObjectStateEnum.adStateOpen Then
                contempkar.RollbackTrans()
                contempconta2.RollbackTrans()
                conexcon.RollbackTrans()
                contempkar.Close()
                contempconta2.Close()
                conexcon.Close()
            End If
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
#End Region


End Class
