' Saves the sale shown on the form to the database in one ADODB transaction: the payment
' breakdown, a receivable row, the sale header and its detail lines, the document counters, and a
' journal entry with one line per ledger account it can find. Control runs straight down a single
' method, reading values from the form's controls and from registry settings. If any step throws,
' the whole transaction is rolled back and the error is shown in a message box. Text typed into
' the controls is run through TextoSql before it is concatenated into the SQL literals.
Imports System.Math
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads everything from the form's controls and from module-level values (numeroegreso,
    ''' usuario, CODIGOBODEGA, sigfech, FORMATF), so these must be filled before the call; nothing
    ''' is returned, and a failure is only reported through a message box.
    ''' </summary>
    Public Sub paragrabarventaeninstitodiagnostico()
        Dim i As Long, t As Double, nsinderecho As Double, nsriva As Double, t12 As Double, t15 As Double, t8 As Double, totalsinder As Double, totalconder As Double, totaliva12 As Double, totaliva15 As Double, totaliva8 As Double, r As Double, s As Double, n As Double, nd As Double, descto As Double, ivad As Double
        Dim prefijo As String, desc As Double
        Dim nmreg As String, nmhab As String
        Dim snmhab As Long, nmreglist As Long
        Dim rmedico As ADODB.Recordset
        Dim grabarpago As Boolean, conectar As Boolean
        Dim m As Long, rventa As ADODB.Recordset, rcredito As ADODB.Recordset, contado As Object, credito As Object, cheque As Object, r2 As ADODB.Recordset, cuentacli As Object
        Dim ruta As String, vendedor As Object, sectorouubica As Object, clientecuenta As String, rflujo As ADODB.Recordset, Numasi As Long, mr As Double, ms As Double, tem As Object, tem1 As Object
        Dim nturno As Object, nd0 As Double
        ' Prefix placed before the document number in the referencia column of every journal line
        ' written below, giving "CV-" followed by txtnumero.
        prefijo = "CV-"
        ' Stays 0 and is written into the costo column of every detail row.
        descto = 0
        ' A client-side cursor is used, and the connection string is built by joining three
        ' module-level values.
        Dim conp As New ADODB.Connection
        conp.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conp.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' All later inserts and updates share this transaction, so a failure anywhere leaves none
        ' of them in the database.
        conp.BeginTrans()
        Try
            ' Removes earlier payment rows stored under the selected document type and this number,
            ' so saving the same number again does not add them a second time.
            conp.Execute("delete from facturaformaspagomultiples where tipodoc='" & TextoSql(cmbtipodoc.Text) & "' and factura='" & TextoSql(txtnumero.Text) & "' ")
            ' Starts at row 0 of the payment-type grid. Column 0 gives tipopago, column 1 the
            ' description and column 2 the amount; Val turns non-numeric text into 0.
            For i = 0 To grillatipopagosri.Rows - 1
                conp.Execute("insert into facturaformaspagomultiples(fecha,tipodoc,factura,cliente,tipopago,DESCRIPCION,valor) values(" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & TextoSql(cmbtipodoc.Text) & "','" & TextoSql(txtnumero.Text) & "','" & TextoSql(txtruc.Text) & "','" & TextoSql(grillatipopagosri.TextMatrix(i, 0)) & "','" & TextoSql(grillatipopagosri.TextMatrix(i, 1)) & "'," & Val(grillatipopagosri.TextMatrix(i, 2)) & ")")
            Next
            'Cuentas por cobrar 
            '****************************************************************************************************
            conp.Execute("insert into clientecuenta(cliente,fecha,factura,tipopago,descripcion,documento,fechacreacion,debe,paga,saldo,contado,credito,cheque,numcheque,banco,valornc) values('" & IIf(txtruc.Text = "", " ", TextoSql(txtruc.Text)) & "'," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & TextoSql(txtnumero.Text) & "','" & TextoSql(cmbtipopago.Text) & "','FACTURA','" & TextoSql(txtnumero.Text) & "'," & sigfech & Format(Now, FORMATF) & sigfech & "," & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) + Val(txtvalortarjeta.Text) & "," & Val(txtcontado.Text) + Val(txtcheque.Text) + Val(txtvalortarjeta.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcontado.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcheque.Text) & ",'" & IIf(txtnumcheque.Text = "", "NE", TextoSql(txtnumcheque.Text)) & "','" & IIf(txtbanco.Text = "", "NE", TextoSql(txtbanco.Text)) & "',0)")
            ' The amounts just posted to clientecuenta came from the four payment fields: debe is
            ' their sum, paga leaves out credit, and saldo is the credit alone. For example, 30
            ' cash and 70 credit give debe 100, paga 30 and saldo 70. contado and credito are kept
            ' here to decide later whether the cash line and the customer line of the journal are
            ' posted.
            contado = Val(txtcontado.Text)
            credito = Val(txtcredito.Text)
            vendedor = ""
            cheque = 0
            nmreg = "" : nmhab = ""
            sectorouubica = "" : nturno = ""
            snmhab = 0 : nmreglist = 0
            ruta = "007" : Numasi = 0

            ' The header row is stored with status REGISTRO. txtsubtotal fills both tparcial and
            ' tsubtotal, txtiva0 fills both tvalorsiniva and tsubtotalsiniva, and txttotal fills
            ' APAGAR, ttotal and totalneto. The authorization number comes from
            ' ObtenerNumeroautorizacion("FAC"). fechacreacion is today's date with the time
            ' removed by DateValue.
            conp.Execute("insert into egresocab(REFEGRESO,fecha,CLIENTE,DESCRIPCION,ESTADO,DESCUENTO,transporte," & _
                        "IVA,contado,credito,cheque,numcheque,banco,APAGAR," & _
            "PAGO,PLAZO,VENDEDOR,bodegac,guiaremision,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,tsubtotalsiniva,tsubtotalconiva,totalneto,HORA,MINUTO,USUARIO,TIPOPRECIO,numeroautorizacion,fechacreacion," & _
            "tarjetacred,tipocredito,mesesplazo,RETENCIONIMPUESTO,RETENCIONIVA,numerotarjeta,valortarjeta,valorcomisiontarjeta,conguia,facturado,parafacturar,valoranticipo,CUENTAFLUJO,tipopagoSRI,ANTICIPONUMERO) " & _
            "values('" & TextoSql(txtnumero.Text) & "'," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & TextoSql(txtruc.Text) & "','" & TextoSql(txtconcepto.Text) & " " & "','" & "REGISTRO" & "'," & Val(txtdescuento.Text) & "," & Val(txttransporte.Text) & "," & Val(txtivaporc.Text) & "," & Val(txtcontado.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcheque.Text) & ",'" & IIf(txtnumcheque.Text = "", "NE", TextoSql(txtnumcheque.Text)) & "','" & IIf(txtbanco.Text = "", "NE", TextoSql(txtbanco.Text)) & "'," & Val(txttotal.Text) & ",'" & TextoSql(cmbtipopago.Text) & "','" & Val(cmbplazo.Text) & "'," & Val(txtvendedor.Text) & ",'" & TextoSql(CODIGOBODEGA & "") & "','" & "0" & "'," & Val(txtsubtotal.Text) & "," & Val(txtdescuento.Text) & "," & Val(txtsubtotal.Text) & ",0," & Val(txtiva0.Text) & "," & Val(txtvaloriva.Text) & "," & Val(txttotal.Text) & "," & Val(txtiva0.Text) & "," & Val(txtiva.Text) & "," & Val(txttotal.Text) & "," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario & "") & "',0,'" & TextoSql(ObtenerNumeroautorizacion("FAC") & "") & "'," & sigfech & Format(DateValue(Now), FORMATF) & sigfech & ",'" & TextoSql(txtnombretarjeta.Text) & " " & "','" & TextoSql(cmbtipopagotarjeta.Text) & " " & "'," & Val(txtmeses.Text) & "," & Val(txtporcrenta.Text) & "," & Val(txtporciva.Text) & ",'" & TextoSql(txtnlote.Text) & " " & "'," & Val(txtvalortarjeta.Text) & "," & 0 & "," & Val(chkconguia.Checked) & ",0," & Val(chkparafacturar.Checked) & "," & Val(txtanticipo.Text) & ",'" & TextoSql(txttipoflujo.Text) & "','" & TextoSql(txttipopagosri.Text) & "'," & Val(TXTANTICIPONUMERO.Text) & ")")
            ' Moves both the FACTURA counter and the numbering of the current point of sale to
            ' numeroegreso. The point of sale is read from the FPUNTOVENTA registry setting, and
            ' "001-001-" is used when that setting is missing.
            conp.Execute("UPDATE NUMERACION SET NUMERO=" & numeroegreso & " WHERE DOCUMENTO='FACTURA'")
            conp.Execute("UPDATE puntoemision SET numeracion=" & numeroegreso & " WHERE TIPO='FAC' AND punto_de_venta='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTA", "001-001-")) & "'")
            'grabacion del detalle de la venta
            '***************************************************************************************************
            For i = 1 To g.Rows - 1
                ' Detail rows start at grid row 1. A row is saved only when both column 0 (the
                ' warehouse) and column 1 (the product code) are non-blank. Columns 3 and 4 give
                ' the quantity and price, column 2 the description, and 8 to 12 the remaining
                ' fields.
                If Trim(g.TextMatrix(i, 0)) <> "" And Trim(g.TextMatrix(i, 1)) <> "" Then
                    ' Only the first character of column 7 goes to CONOSINIVA; the appended space
                    ' makes an empty cell yield a single space. ordenitem is the grid row index,
                    ' so skipped rows leave gaps: if rows 1 and 3 are filled, they are stored as 1
                    ' and 3.
                    conp.Execute("insert into egresodet(refegreso,codigo,cantidad,costo,precio,bodegas,CONOSINIVA,eti,unid,descripcionp,descitem,valorantesdesc,tipodeprecio,ordenitem) " & _
                    "values ('" & TextoSql(txtnumero.Text) & "','" & TextoSql(g.TextMatrix(i, 1)) & "'," & Val(g.TextMatrix(i, 3)) & "," & descto & "," & Val(g.TextMatrix(i, 4)) & ",'" & TextoSql(g.TextMatrix(i, 0)) & "','" & TextoSql(Mid(g.TextMatrix(i, 7) & " ", 1, 1)) & "','" & TextoSql(g.TextMatrix(i, 8)) & "'," & Val(g.TextMatrix(i, 9)) & ",'" & TextoSql(g.TextMatrix(i, 2)) & "'," & Val(g.TextMatrix(i, 10)) & "," & Val(g.TextMatrix(i, 11)) & ",'" & TextoSql(g.TextMatrix(i, 12)) & "'," & i & ")")
                End If
            Next

            'asientos contables
            '*******************************************************************************************************
            cuentacli = ""
            ' Finds the customer's ledger account by the trimmed RUC. It stays empty when the
            ' customer is not found, and it is used later for the credit line.
            rventa = New ADODB.Recordset
            rventa.Open("select * from CLIENTES where ruc='" & TextoSql(Trim(txtruc.Text)) & "'", conp, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rventa.EOF = False Then cuentacli = rventa("clientecuenta").Value
            rventa.Close()
            rventa = New ADODB.Recordset
            ' The next journal number is the stored DIARIO number plus one, or 1 when no row
            ' exists. For example, a stored 41 gives entry 42. The number is written back inside
            ' the same transaction.
            rventa.Open("select NUMERO from numeracion where documento='" & "DIARIO" & "'", conp, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rventa.EOF = False Then
                m = rventa("NUMERO").Value + 1
            Else
                m = 1
            End If
            rventa.Close()
            ' When no DIARIO row exists, this update changes nothing, but m is still used for the
            ' lines below.
            conp.Execute("UPDATE NUMERACION SET NUMERO=" & m & " WHERE documento='" & "DIARIO" & "'")
            '*********************************************************************************************

            rventa = New ADODB.Recordset
            ' Each journal line follows the same pattern: an account code is read from a registry
            ' setting (here FDSCTOCUENTA), and if CUENTAS has no such account the line is skipped.
            rventa.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FDSCTOCUENTA", "")) & "'", conp, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rventa.EOF = False Then
                ' The discount line and the sales line are written only when chkparafacturar is
                ' unchecked. The zero-rate, IVA, cash, customer and card lines are written either
                ' way.
                If chkparafacturar.Checked = False Then
                    ' Every line shares the journal number m, orden 1, the month of the sale date
                    ' as periodo, and a description made of the first 35 characters of the
                    ' concept, three spaces and the first 35 characters of the name. Here the
                    ' value is positive: txtdescuento plus TXTDESC0.
                    conp.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rventa("CUENTA").Value & "") & "','" & TextoSql(rventa("NOMBRECUENTA").Value & "") & "'," & m & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & prefijo & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtdescuento.Text) + Val(TXTDESC0.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & "," & "'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario & "") & "')")
                End If
            End If
            rventa.Close()
            rventa = New ADODB.Recordset
            rventa.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FVENTASCUENTA", "")) & "'", conp, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rventa.EOF = False Then
                If chkparafacturar.Checked = False Then
                    ' The sales line is negative: the amount stored as tsubtotalconiva in the
                    ' header plus the discount. For example, 100 and 10 give -110.
                    conp.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rventa("CUENTA").Value & "") & "','" & TextoSql(rventa("NOMBRECUENTA").Value & "") & "'," & m & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & prefijo & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & (Val(txtiva.Text) + Val(txtdescuento.Text)) * (-1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & "," & "'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario & "") & "')")
                End If
            End If
            rventa.Close()
            rventa = New ADODB.Recordset
            rventa.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVA0CUENTA", "")) & "'", conp, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rventa.EOF = False Then
                ' The zero-rate sales line is also negative: txtiva0 plus TXTDESC0. For example,
                ' 50 and 5 give -55.
                conp.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rventa("CUENTA").Value & "") & "','" & TextoSql(rventa("NOMBRECUENTA").Value & "") & "'," & m & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & prefijo & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & (Val(txtiva0.Text) + Val(TXTDESC0.Text)) * (-1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & "," & "'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario & "") & "')")
            End If
            rventa.Close()
            rventa = New ADODB.Recordset
            rventa.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVACUENTA", "")) & "'", conp, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rventa.EOF = False Then
                tem = ivad
                ' The tax line is the IVA value from txtvaloriva, negated.
                conp.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rventa("CUENTA").Value & "") & "','" & TextoSql(rventa("NOMBRECUENTA").Value & "") & "'," & m & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & prefijo & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtvaloriva.Text) * (-1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & "," & "'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario & "") & "')")
            End If
            ' The cash line is written only when a cash amount was entered. Each optional branch
            ' closes the recordset still open from the step before it, so the Close after the last
            ' branch always closes the most recently opened one.
            If contado <> 0 Then
                rventa.Close()
                rventa = New ADODB.Recordset
                rventa.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCAJACUENTA", "")) & "'", conp, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rventa.EOF = False Then
                    ' The cash line also records the cash-flow account typed in txttipoflujo.
                    conp.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario,CUENTAFLUJO) values('" & TextoSql(rventa("CUENTA").Value & "") & "','" & TextoSql(rventa("NOMBRECUENTA").Value & "") & "'," & m & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & prefijo & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcontado.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & "," & "'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario & "") & "','" & TextoSql(txttipoflujo.Text) & "')")
                End If
            End If

            '************ cuentas clientes
            '***********************************************************
            If credito <> 0 Then
                ' The credit line uses the customer account found at the start of the journal
                ' section, with the credit amount as a positive value.
                rventa.Close()
                rventa = New ADODB.Recordset
                rventa.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(cuentacli & "") & "'", conp, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rventa.EOF = False Then
                    conp.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rventa("CUENTA").Value & "") & "','" & TextoSql(rventa("NOMBRECUENTA").Value & "") & "'," & m & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & prefijo & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcredito.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & "," & "'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario & "") & "')")
                End If
            End If
            ' The card line is written only when a card name is present. Its account is taken from
            ' TARJETAS by that name.
            If Trim(txtnombretarjeta.Text) <> "" Then
                clientecuenta = ""
                rventa.Close()
                rventa = New ADODB.Recordset
                rventa.Open("select CUENTA from TARJETAS where NOMBRE='" & TextoSql(txtnombretarjeta.Text) & "'", conp, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rventa.EOF = False Then
                    clientecuenta = rventa("cuenta").Value
                End If
                rventa.Close()
                rventa = New ADODB.Recordset
                rventa.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(clientecuenta & "") & "'", conp, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rventa.EOF = False Then
                    ' The card amount is rounded to 2 decimals. Unlike the other lines, this one
                    ' is stored with origen EGR, and it also carries the cash-flow account.
                    conp.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario,CUENTAFLUJO) values('" & TextoSql(rventa("cuenta").Value & "") & "','" & TextoSql(rventa("nombrecuenta").Value & "") & "'," & m & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & prefijo & TextoSql(txtnumero.Text) & "','EGR'," & Month(dtfecha.Value) & "," & Math.Round(Val(txtvalortarjeta.Text), 2) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & "," & "'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario & "") & "','" & TextoSql(txttipoflujo.Text) & "')")
                End If
            End If

            rventa.Close()
            ' Nothing written above is visible to other connections until this commit.
            conp.CommitTrans()
            conp.Close()

        Catch
            ' Any exception from the steps above lands here. The whole transaction is undone, and
            ' the error text and its source are shown from the Err object.
            conp.RollbackTrans()
            conp.Close()
            MsgBox(Err.Description & " >" & Err.Source, MsgBoxStyle.Critical, "Error")

        End Try
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a quoted SQL literal; for example, a'b
    ''' becomes a''b.
    ''' </summary>
    Private Function TextoSql(ByVal texto As String) As String
        Return Replace(texto, "'", "''")
    End Function
End Class
