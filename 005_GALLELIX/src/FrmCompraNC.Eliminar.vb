' Voids a supplier debit note from the purchase form, restricted to administrators who pass the
' password dialog. The chosen document type selects which header, detail and supplier ledger
' tables are touched, along with the accounting reference prefix and the kardex concept text. Work
' spans three ADODB connections (main, kardex and accounting databases), each with its own
' transaction, committed together at the end or rolled back together on error. For a PROCESADO
' note the stock is returned, each line is logged in the kardex, the supplier's purchase ledger is
' re-balanced and the header is marked ELIMINADO.
Imports ADODB
Partial Public Class FrmCompraNC
    Inherits System.Windows.Forms.Form

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Non-administrators and a failed password check both jump to salir0, the empty end of the
        ' handler, so nothing is opened or changed.
        If TIPOUSUARIO <> "ADMINISTRADOR" Then MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad") : GoTo salir0
        FrmUsuarioClave.ShowDialog()
        If CLAVECOMPROBACION = "NO" Then GoTo salir0
        ' These defaults match the FACTURA case; FACTURA keeps the default detail table
        ' notadebitodet but switches the payment ledger to proveedorcuentand.
        Dim TABLA1, TABLA2, TABLAPD, TABLAPK As String
        Dim KPRODUCTO, KPVP, KPORPVP, KPORMAY, KPOR3 As Double
        Dim KCANTIDAD As Object
        Dim kingreso As Long
        Dim ruckardex As String
        TABLA1 = "notadebitocab"
        TABLA2 = "notadebitodet"
        TABLAPD = "proveedorcuentanc"
        TABLAPK = "proveedorcuenta"
        Dim abv0, abv1, tip As String
        abv0 = "CND-"
        abv1 = "NDEBITO"
        tip = "N.DEBITO"
        Dim op As String = cmbtipodoc.Text
        ' The document type picks the header and detail tables, ledger tables, reference prefix
        ' and kardex concept.
        Select Case op
            Case "FACTURA"
                TABLA1 = "notadebitocab"
                TABLAPD = "proveedorcuentand"
                TABLAPK = "proveedorcuenta"
                abv0 = "CND-"
                abv1 = "NDEBITO"
                tip = "N.DEBITO"
            Case "NVENTA"
                TABLA1 = "notadebitonvcab"
                TABLA2 = "notadebitonvdet"
                TABLAPD = "proveedorcuentandnv"
                TABLAPK = "proveedorcuentanv"
                abv0 = "CNDNV-"
                abv1 = "NDEBITONV"
                tip = "N.DEBITONV"
            Case "NENTREGA"
                TABLA1 = "notadebitonecab"
                TABLA2 = "notadebitonedet"
                TABLAPD = "proveedorcuentandne"
                TABLAPK = "proveedorcuentane"
                abv0 = "CNDNE-"
                abv1 = "NDEBITONE"
                tip = "N.DEBITONE"
            Case "LCOMPRA"
                TABLA1 = "notadebitolccab"
                TABLA2 = "notadebitolcdet"
                TABLAPD = "proveedorcuentandlc"
                TABLAPK = "proveedorcuentalc"
                abv0 = "CNDLC-"
                abv1 = "NDEBITOLC"
                tip = "N.DEBITOLC"
            Case Else
                MsgBox("No ha elegido el documento correcto", MsgBoxStyle.Critical, "Informacion")
                Exit Sub
        End Select
        ' Val reads the leading number of the text box, so a non-numeric entry becomes 0 in every
        ' query below.
        If MsgBox("DESEA ELIMINAR AL DOCUMENTO " & Val(txtnumero.Text), MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
            ' Single quotes are doubled so the RUC can sit inside the SQL string literals used
            ' against the ledger.
            Dim rucprov As String = Replace(txtruc.Text, "'", "''")
            Dim cnt1, cnt2, CONTBV As New ADODB.Connection
            Dim RSD As New ADODB.Recordset
            Dim RSF, RSP, rstemp As ADODB.Recordset
            cnt1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' cnt1 is opened outside the Try, so a failure here propagates with nothing to close.
            cnt1.Open(NombreCONEXION & NombreBD & contraseñabd)
            Try
                cnt2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                cnt2.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
                CONTBV.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                CONTBV.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
                ' The pre-check runs outside any transaction and stops at once if the note is
                ' already ELIMINADO, closing all three connections.
                RSD.Open("select * from " & TABLA1 & " where refingreso=" & Val(txtnumero.Text) & "", cnt1, ADODB.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If RSD.EOF = False Then
                    If RSD.Fields("estado").Value = "ELIMINADO" Then MsgBox("Este documento ya fue eliminado, imposible continuar", MsgBoxStyle.Critical) : RSD.Close() : cnt1.Close() : cnt2.Close() : CONTBV.Close() : Exit Sub
                End If
                RSD.Close()
            Catch
                If cnt2.State = ADODB.ObjectStateEnum.adStateOpen Then cnt2.Close()
                If CONTBV.State = ADODB.ObjectStateEnum.adStateOpen Then CONTBV.Close()
                cnt1.Close()
                ' The other connections are closed and the error is re-raised to the caller
                ' unchanged.
                Throw
            End Try
            Try
                cnt1.BeginTrans() : cnt2.BeginTrans() : CONTBV.BeginTrans()
                RSD = New Recordset
                RSD.Open("select * from " & TABLA1 & " where refingreso=" & Val(txtnumero.Text) & "", cnt1, ADODB.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If RSD.EOF = False Then
                    ' Only a PROCESADO note is reversed; a missing or otherwise-stated header
                    ' changes nothing, yet the three empty transactions still commit and the
                    ' success message still shows.
                    If RSD.Fields("estado").Value = "PROCESADO" Then
                        cnt1.Execute("delete from " & TABLAPD & " where ingreso=" & Val(txtnumero.Text) & "")
                        ' The accounting entries are found by prefix plus number, e.g. CNDNV- and
                        ' 25 give the reference CNDNV-25.
                        CONTBV.Execute("delete from transacciones where REFERENCIA='" & abv0 & Val(txtnumero.Text) & "'")
                        Dim ingreso As Long
                        Dim KSALDO As Object
                        rstemp = New Recordset
                        KSALDO = 0
                        rstemp.Open("select max(numero) as num from kardex;", cnt2, ADODB.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If rstemp.EOF = False Then
                            ' Appending "" turns a Null maximum on an empty kardex into "", so Val
                            ' gives 0 and the first number is 1. The same number is reused for
                            ' every line inserted below.
                            ingreso = Val(rstemp.Fields("num").Value & "") + 1
                        End If
                        rstemp.Close()
                        Dim sumatotal As Double
                        RSD = New Recordset
                        RSD.Open("select * from " & TABLA2 & " WHERE REFINGRESO=" & Val(txtnumero.Text) & ";", cnt1, ADODB.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        While RSD.EOF = False
                            RSF = New ADODB.Recordset
                            RSF.Open("select * from productos where codigo='" & RSD.Fields("codigo").Value & "'", cnt1, ADODB.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                            If RSF.EOF() = False Then
                                KPRODUCTO = RSF.Fields("stock").Value
                                KPORMAY = RSF.Fields("PORCMAY").Value
                                KPORPVP = RSF.Fields("PORCPVP").Value
                                KPOR3 = RSF.Fields("PORC3").Value
                            End If
                            RSF.Close()
                            RSP = New ADODB.Recordset
                            RSP.Open("select productos.costo,productos.precio,productos.stock from productos where productos.codigo='" & RSD.Fields("CODIGO").Value & "' AND CBODEGA='" & RSD.Fields("BODEGAS").Value & "'", cnt1, ADODB.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                            If RSP.EOF = False Then
                                ' Units returned are cantidad times unid, e.g. 3 boxes of 12 give
                                ' 36.
                                KCANTIDAD = RSD.Fields("cantidad").Value * RSD.Fields("unid").Value
                                ' The entry records the warehouse stock before the change as
                                ' saldoanterior and stock plus units as saldo, e.g. stock 10 and
                                ' 36 units give saldo 46. It is written only when the product
                                ' exists in that warehouse.
                                cnt2.Execute("insert into kardex(numero,fecha,referencia,concepto,codigo,descripcion,bodega,hora,minuto,fechacreacion,saldoanterior,ingreso,egreso,saldo,costo,precio,compraoventa,horacompleta) values(" & ingreso & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'" & Val(txtnumero.Text) & "','Ingreso Merc.Elim." & tip & "','" & RSD.Fields("CODIGO").Value & "',' ','" & RSD.Fields("BODEGAS").Value & "'," & DateTime.Now.Hour & "," & DateTime.Now.Minute & "," & sigfech & Format(DateValue(Date.Now), FORMATF) & sigfech & "," & RSP.Fields("stock").Value & "," & RSD.Fields("cantidad").Value * RSD.Fields("unid").Value & ",0," & (RSP.Fields("stock").Value + KCANTIDAD) & "," & RSD.Fields("costo").Value & "," & RSP.Fields("precio").Value & ",'" & tip & "','" & TimeString & "')")
                            End If
                            ' The stock update runs for every detail line, even when no kardex row
                            ' was written because the product/warehouse lookup was empty.
                            cnt1.Execute("UPDATE PRODUCTOS SET STOCK=STOCK+" & RSD.Fields("CANTIDAD").Value * RSD.Fields("unid").Value & " WHERE CODIGO='" & RSD.Fields("CODIGO").Value & "' AND CBODEGA='" & RSD.Fields("BODEGAS").Value & "'")
                            RSD.MoveNext()
                        End While
                        cnt1.Execute("UPDATE " & TABLA1 & " SET ESTADO='PROCESADO' WHERE REFINGRESO=" & Val(txtnumero.Text) & "")
                        RSD.Close()
                        RSD = New ADODB.Recordset
                        RSD.Open("select * from " & TABLA1 & " WHERE REFINGRESO=" & Val(txtnumero.Text) & ";", cnt1, ADODB.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If RSD.EOF = False Then
                            ' Later non-zero fields overwrite earlier ones, so cheque beats
                            ' credito beats contado: credito 150 with cheque 40 gives 40.
                            If RSD.Fields("CONTADO").Value <> 0 Then sumatotal = RSD.Fields("CONTADO").Value
                            If RSD.Fields("credito").Value <> 0 Then sumatotal = RSD.Fields("credito").Value
                            If RSD.Fields("cheque").Value <> 0 Then sumatotal = RSD.Fields("cheque").Value
                            ' nfactura links the note to the purchase row in the supplier ledger
                            ' through its INGRESO column.
                            kingreso = RSD.Fields("nfactura").Value : ruckardex = RSD.Fields("PROVEEDOR").Value
                        End If
                        RSD.Close()
                        RSD = New ADODB.Recordset
                        ' The ledger is matched by the RUC typed in the form, not the header's
                        ' PROVEEDOR value.
                        RSD.Open("select * from " & TABLAPK & " WHERE PROVEEDOR='" & rucprov & "' AND INGRESO=" & kingreso & " AND DESCRIPCION='COMPRA' AND DEBE<>0 AND PAGA<>0", cnt1, ADODB.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If RSD.EOF = False Then
                            ' A purchase that already has payments gets the amount added to both
                            ' DEBE and PAGA, e.g. 500/200 plus 100 becomes 600/300.
                            EjecutarMdl(cnt1, "UPDATE " & TABLAPK & " SET DEBE=DEBE+?,PAGA=PAGA+? WHERE PROVEEDOR='" & rucprov & "' AND INGRESO=" & kingreso & " AND DESCRIPCION='COMPRA' AND DEBE<>0 AND PAGA<>0", sumatotal, sumatotal)
                        Else
                            ' An unpaid purchase (PAGA=0) only has its DEBE raised by the amount.
                            EjecutarMdl(cnt1, "UPDATE " & TABLAPK & " SET DEBE=DEBE+? WHERE PROVEEDOR='" & rucprov & "' AND INGRESO=" & kingreso & " AND DESCRIPCION='COMPRA' AND PAGA=0", sumatotal)
                        End If
                        RSD.Close()
                        cnt1.Execute("UPDATE " & TABLAPK & " SET SALDO=DEBE WHERE PROVEEDOR='" & rucprov & "' AND INGRESO=" & kingreso & " AND DESCRIPCION='COMPRA'")
                        cnt1.Execute("UPDATE " & TABLAPK & " SET SALDO=0 WHERE PROVEEDOR='" & rucprov & "' AND INGRESO=" & kingreso & " AND DESCRIPCION='COMPRA' AND DEBE=PAGA")
                        cnt1.Execute("UPDATE " & TABLAPK & " SET ETIQUETANC='NC' WHERE PROVEEDOR='" & rucprov & "' AND INGRESO=" & kingreso & " AND DESCRIPCION='COMPRA'")
                        ' Access needs the ISNULL function; other engines use IS NULL. This pass
                        ' covers every row of the ledger table, not just this supplier, so the
                        ' subtraction below never works on a Null.
                        If TipoBase = "ACCESS" Then
                            cnt1.Execute("UPDATE " & TABLAPK & " SET VALORNC=0 WHERE ISNULL(VALORNC)")
                        Else
                            cnt1.Execute("UPDATE " & TABLAPK & " SET VALORNC=0 WHERE VALORNC IS NULL")
                        End If
                        ' Subtracting makes VALORNC go negative by the amount, e.g. 0 becomes
                        ' -100.
                        EjecutarMdl(cnt1, "UPDATE " & TABLAPK & " SET VALORNC=VALORNC-? WHERE PROVEEDOR='" & rucprov & "' AND INGRESO=" & kingreso & " AND DESCRIPCION='COMPRA'", sumatotal)
                        cnt1.Execute("UPDATE " & TABLAPK & " SET SALDO=DEBE-PAGA WHERE PROVEEDOR='" & rucprov & "' AND INGRESO=" & kingreso & " AND DESCRIPCION='COMPRA'")
                        ' Cash purchases are forced back to fully paid with zero balance.
                        cnt1.Execute("UPDATE " & TABLAPK & " SET PAGA=DEBE, SALDO=0 WHERE CONTADO<>0 AND PROVEEDOR='" & rucprov & "' AND INGRESO=" & kingreso & " AND DESCRIPCION='COMPRA'")
                        cnt1.Execute("UPDATE " & TABLA1 & " SET ESTADO='ELIMINADO' WHERE REFINGRESO=" & Val(txtnumero.Text) & "")
                        RegistrarCaja(DIRECTORIOACTUAL, DateValue(Now.Date), Str(Now.Hour), Val(txtnumero.Text), tip, 0, 0, "ELIMINADO", 0, 0)
                    End If
                End If
                ' Commit order is main, kardex, then accounting; they are separate transactions,
                ' so a failure between commits cannot undo earlier ones.
                cnt1.CommitTrans() : cnt2.CommitTrans() : CONTBV.CommitTrans()
                cnt1.Close() : cnt2.Close() : CONTBV.Close()
                MsgBox("Documento " & txtnumero.Text & " eliminado", MsgBoxStyle.Information, "Informacion")
                RegistrarAuditoria(txtnumero.Text, "ANULACION DE N.CREDITO COMPRA: " & cmbtipodoc.Text, "COMPRAS", usuario)
                ' The form is reset for a new note only after the commit and the audit entry.
                NuevaND()
            Catch ex As Exception
                If cnt1.State = ADODB.ObjectStateEnum.adStateOpen Then cnt1.RollbackTrans() : cnt2.RollbackTrans() : CONTBV.RollbackTrans() : cnt1.Close() : cnt2.Close() : CONTBV.Close()
                MsgBox("Se produjo un error" & Err.Description, MsgBoxStyle.Critical, "titulo")
            End Try
        End If
salir0:
    End Sub

End Class
