' Voids a sales credit note chosen by document type and number, undoing its effects across three
' ADO databases in one click handler. After an administrator check and confirmation, it opens
' three connections and starts a transaction on each. It then writes reversing kardex rows and
' lowers product stock for every detail line, marks the header ELIMINADO, and removes its account
' and transaction entries. Finally it puts the credited amount back onto the client's invoice
' balance. All three transactions are committed together on success or rolled back together on any
' exception; TextoSql escapes the text values pasted into the SQL strings.
Imports System.Data.SqlClient
Imports ADODB
Imports Excel = Microsoft.Office.Interop.Excel
Imports stdole.IFontDisp
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class FrmVentaNC
    Inherits System.Windows.Forms.Form

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only the ADMINISTRADOR user type may continue; the password dialog then signals
        ' rejection by setting CLAVECOMPROBACION to "NO".
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, vbInformation + vbOKOnly, "Nivel de Seguridad")
            Exit Sub
        Else
            FrmUsuarioClave.ShowDialog()
            If CLAVECOMPROBACION = "NO" Then
                Exit Sub
            End If
        End If
        ' These defaults equal the FACTURA branch, but the Case Else exits anyway, so only the
        ' three listed document types reach the database.
        Dim tabla1, tabla2, tabla3, tablacliente As String
        Dim etiqueta, doc, relacion As String
        tabla1 = "notacreditocab"
        tabla2 = "notacreditodet"
        tabla3 = "clientecuentanc"
        etiqueta = "NC-"
        doc = "NCREDITO"
        relacion = "clientecuenta"
        tablacliente = "egresocab"
        ' Each type maps to a parallel table family: tabla1 is the note header, tabla2 its detail
        ' lines, tabla3 its account movements, relacion the client account table, and tablacliente
        ' the header of the sale being credited. Etiqueta prefixes the reference used in
        ' transacciones.
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                tabla1 = "notacreditocab"
                tabla2 = "notacreditodet"
                tabla3 = "clientecuentanc"
                etiqueta = "NC-"
                doc = "NCREDITO"
                relacion = "clientecuenta"
                tablacliente = "egresocab"
            Case "NVENTA"
                tabla1 = "notacreditonvcab"
                tabla2 = "notacreditonvdet"
                tabla3 = "clientecuentancnv"
                etiqueta = "NCNV-"
                doc = "NCREDITONV"
                relacion = "clientenotacuenta"
                tablacliente = "notaventacab"
            Case "NENTREGA"
                tabla1 = "notacreditonecab"
                tabla2 = "notacreditonedet"
                tabla3 = "clientecuentancne"
                etiqueta = "NCNE-"
                doc = "NCREDITONE"
                relacion = "clientecuentane"
                tablacliente = "notaentregacab"
            Case Else
                MsgBox("No ha elegido el documento correcto", vbCritical, "Informacion")
                Exit Sub
        End Select
        If MsgBox("DESEA ELIMINAR AL DOCUMENTO " & txtnumero.Text, vbYesNo, "Proceso") = vbYes Then
            ' Single quotes are doubled because the number is concatenated into every query below.
            Dim numero As String = txtnumero.Text.Replace("'", "''")
            Dim contado As Double
            Dim numkardex As Long
            ' cn holds the documents and products, cnk holds the transacciones table, and CNT
            ' holds the kardex table.
            Dim cn, cnk, CNT As ADODB.Connection
            cn = New ADODB.Connection
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.Open(NombreCONEXION & NombreBD & contraseñabd)
            cnk = New ADODB.Connection
            cnk.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cnk.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
            CNT = New ADODB.Connection
            CNT.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            CNT.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
            Dim rs, RSA As ADODB.Recordset
            rs = New ADODB.Recordset
            ' A header already marked ELIMINADO stops the process before any transaction starts,
            ' so a note cannot be reversed twice.
            rs.Open("select * from " & tabla1 & " where refEgreso='" & numero & "' and estado='ELIMINADO'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, 1)
            If rs.EOF = False Then
                MsgBox("Este documento ya fue eliminado, imposible continuar", vbCritical)
                rs.Close()
                cn.Close()
                CNT.Close()
                cnk.Close()
                Exit Sub
            End If
            rs.Close()
            Try
                cn.BeginTrans()
                cnk.BeginTrans()
                CNT.BeginTrans()
                'KARDEX.............................
                'KARDEX.............................
                Dim saldo, total As Double
                Dim rsult As ADODB.Recordset
                rsult = New Recordset
                rsult.Open("select max(numero) as num from kardex;", CNT, ADODB.CursorTypeEnum.adOpenForwardOnly, 1)
                If rsult.EOF = False Then
                    ' A null maximum on an empty kardex gives 1, otherwise max plus one. The same
                    ' number is shared by every kardex row this run inserts.
                    numkardex = IIf(IsDBNull(rsult("num").Value), 1, Val(rsult("num").Value & "") + 1)
                End If
                rsult.Close()
                rs = New ADODB.Recordset
                rs.Open("select * from " & tabla2 & " WHERE REFEGRESO='" & numero & "';", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, 1)
                Do Until rs.EOF = True
                    RSA = New ADODB.Recordset
                    ' The product row is matched by code and by the warehouse stored on the detail
                    ' line. Each match produces one kardex row and one stock update.
                    RSA.Open("select productos.codigo,costo,precio,stock from productos WHERE productos.codigo='" & TextoSql(rs("codigo").Value) & "' and cbodega='" & TextoSql(rs("bodegas").Value) & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, 1)
                    Do Until RSA.EOF = True
                        saldo = RSA("stock").Value
                        ' Example: stock 10, cantidad 2, unid 3 gives egreso 6 and a new saldo of
                        ' 4, written both to kardex and, via the update below, to PRODUCTOS.
                        total = rs("cantidad").Value * rs("unid").Value
                        CNT.Execute("insert into kardex(numero,fecha,referencia,concepto,codigo,descripcion,saldoanterior,ingreso,egreso,saldo,costo,precio,COMPRAOVENTA,hora,minuto,fechacreacion,bodega,horacompleta) values(" & numkardex & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'" & numero & "','" & "Egreso Eliminacion NC." & doc & numero & "','" & TextoSql(RSA("CODIGO").Value) & "',' '," & saldo & ",0," & (rs("cantidad").Value * rs("unid").Value) & "," & saldo - total & "," & RSA("costo").Value & "," & RSA("precio").Value & ",'" & doc & "'," & Date.Now.Hour & "," & Date.Now.Minute & "," & sigfech & Format(DateValue(Date.Now.Date), FORMATF) & sigfech & ",'" & TextoSql(rs("bodegas").Value) & "','" & TimeString & "')")
                        'KARDEX.............................
                        'KARDEX.............................
                        cn.Execute("UPDATE PRODUCTOS SET STOCK=STOCK-" & rs("CANTIDAD").Value * rs("unid").Value & " WHERE CODIGO='" & TextoSql(RSA("CODIGO").Value) & "' and CBODEGA='" & TextoSql(rs("BODEGAS").Value) & "'")
                        RSA.MoveNext()
                    Loop
                    RSA.Close()
                    rs.MoveNext()
                Loop
                rs.Close()
                rs = New ADODB.Recordset
                rs.Open("select * from " & tabla1 & " where refEgreso='" & numero & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, 1)
                If rs.EOF = False Then
                    ' Only REGISTRO or MODIFICADO headers are flagged and have their movements
                    ' deleted. The stock and kardex changes above have already run regardless of
                    ' state.
                    If rs("estado").Value = "REGISTRO" Or rs("estado").Value = "MODIFICADO" Then
                        cn.Execute("UPDATE " & tabla1 & " SET ESTADO='ELIMINADO' WHERE REFEGRESO='" & numero & "'")
                        cn.Execute("delete from " & tabla3 & " where FACTURA='" & numero & "'")
                        cnk.Execute("delete from transacciones where REFERENCIA='" & etiqueta & _
                        numero & "'")
                        ' The cash log gets an ELIMINADO entry with zero amounts for this
                        ' document.
                        RegistrarCaja(DIRECTORIOACTUAL, DateValue(Date.Now.Date), Str(Date.Now.Hour), (txtnumero.Text), doc, 0, 0, "ELIMINADO", 0, 0)
                    End If
                    Dim notapedido As Object = ""
                    rs = New ADODB.Recordset
                    rs.Open("select * from " & tabla1 & " WHERE REFEGRESO='" & numero & "';", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, 1)
                    If rs.EOF = False Then
                        ' Nfactura links the note to the credited sale, whose number is looked up
                        ' in tablacliente and relacion.
                        notapedido = TextoSql(rs("nfactura").Value)
                        ' The checks run in order, so the last nonzero field wins. For example,
                        ' contado 30 and cheque 20 leaves contado at 20.
                        If rs("contado").Value <> 0 Then
                            contado = rs("contado").Value
                        End If
                        If rs("credito").Value <> 0 Then
                            contado = rs("credito").Value
                        End If
                        If rs("cheque").Value <> 0 Then
                            contado = rs("cheque").Value
                        End If
                    End If
                    rs.Close()
                    Dim cliente As Object = ""
                    rs = New ADODB.Recordset
                    rs.Open("select * from " & tablacliente & " WHERE REFEGRESO='" & notapedido & "';", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, 1)
                    If rs.EOF = False Then
                        ' The client name comes from the original sale header, not from the note.
                        cliente = TextoSql(rs("CLIENTE").Value)
                    End If
                    rs.Close()

                    rs = New ADODB.Recordset
                    ' If the invoice row already has both charges and payments, the amount is
                    ' added back to both. Otherwise it is added only to DEBE on a row with no
                    ' payments.
                    rs.Open("select * from " & relacion & " WHERE CLIENTE='" & cliente & "' AND FACTURA='" & notapedido & "' AND DESCRIPCION='FACTURA' AND DEBE<>0 AND PAGA<>0", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, 1)
                    If rs.EOF = False Then
                        cn.Execute("UPDATE " & relacion & " SET DEBE=DEBE+" & contado & ",PAGA=PAGA+" & contado & " WHERE CLIENTE='" & cliente & "' AND FACTURA='" & notapedido & "' AND DESCRIPCION='FACTURA' AND DEBE<>0 AND PAGA<>0")
                    Else
                        cn.Execute("UPDATE " & relacion & " SET DEBE=DEBE+" & contado & " WHERE CLIENTE='" & cliente & "' AND FACTURA='" & notapedido & "' AND DESCRIPCION='FACTURA' AND PAGA=0")
                    End If
                    rs.Close()
                    ' These updates run in sequence on the same invoice row: SALDO is set to DEBE,
                    ' zeroed when DEBE equals PAGA, tagged NC, and VALORNC is reduced by the
                    ' amount. SALDO is then recomputed as DEBE minus PAGA, so the last formula
                    ' decides the final saldo.
                    cn.Execute("UPDATE " & relacion & " SET SALDO=DEBE WHERE CLIENTE='" & cliente & "' AND FACTURA='" & notapedido & "' AND DESCRIPCION='FACTURA'")
                    cn.Execute("UPDATE " & relacion & " SET SALDO=0 WHERE CLIENTE='" & cliente & "' AND FACTURA='" & notapedido & "' AND DESCRIPCION='FACTURA' AND DEBE=PAGA")
                    cn.Execute("UPDATE " & relacion & " SET ETIQUETANC='" & "NC" & "' WHERE CLIENTE='" & cliente & "' AND FACTURA='" & notapedido & "' AND DESCRIPCION='FACTURA'")
                    cn.Execute("UPDATE " & relacion & " SET VALORNC=VALORNC-" & contado & " WHERE CLIENTE='" & cliente & "' AND FACTURA='" & notapedido & "' AND DESCRIPCION='FACTURA'")
                    cn.Execute("UPDATE " & relacion & " SET SALDO=DEBE-PAGA WHERE CLIENTE='" & cliente & "' AND FACTURA='" & notapedido & "' AND DESCRIPCION='FACTURA'")
                    ' This update matches by invoice and description only, without the client
                    ' filter. It marks cash rows as fully paid.
                    cn.Execute("UPDATE " & relacion & " SET PAGA=DEBE, SALDO=0 WHERE CONTADO<>0 AND FACTURA='" & notapedido & "' AND DESCRIPCION='FACTURA'")
                End If
                ' Commits run in the order cn, CNT, cnk, and each connection is closed only after
                ' all three have committed.
                cn.CommitTrans()
                CNT.CommitTrans()
                cnk.CommitTrans()
                cn.Close()
                CNT.Close()
                cnk.Close()
                MsgBox("Documento " & txtnumero.Text & " eliminado", vbInformation, "Informacion")
                ' The audit entry and the form reset happen only after a successful commit.
                RegistrarAuditoria(txtnumero.Text, "ANULACION DE N.CREDITO VENTA: " & _
                                   cmbtipodoc.Text, "VENTAS", usuario)
                Call NuevaNC()
            Catch
                ' Any error rolls back all three transactions, so no stock, kardex or account
                ' change from this run persists.
                cn.RollbackTrans()
                CNT.RollbackTrans()
                cnk.RollbackTrans()
                cn.Close()
                CNT.Close()
                cnk.Close()
                MsgBox("Se produjo un error" & Err.Description, MsgBoxStyle.Critical, "titulo")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string for Nothing or DBNull; otherwise it converts the value to text and
    ''' doubles single quotes so it can sit inside a quoted SQL literal.
    ''' </summary>
    Private Function TextoSql(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then
            Return ""
        End If
        Return CStr(valor).Replace("'", "''")
    End Function
End Class
