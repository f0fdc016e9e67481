' Reverses a purchase debit note when an administrator clicks Button3. The handler checks the
' user's role and password, then opens three ADODB connections from NombreBD, NombreBDKAR and
' NombreBDCON and starts a transaction on each. It deletes the note's provider-account and
' transaction rows, takes the note's amount off the matching purchase balance and marks the header
' ELIMINADO. The three transactions commit in order before the audit entry and NuevaND run, and an
' error rolls all three back.
Imports ADODB
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmCompraND
    Inherits System.Windows.Forms.Form

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim correlativo As Long
        Dim M As Object
        Dim valorm As Double
        Dim ValorND As Double
        Dim MONEDAForm As String, MONEDA2Form As String
        Dim valoriva As Double
        Dim ncuenta As String
        Dim ValortotalCaja As Double

        Dim porciva As Double
        Dim REFCODKARDEX As Long
        Dim codigoprov As String

        Dim CPROVEEDOR As String, NOMBRECUENTA As String
        Dim ncaja As String
        Dim otraconexion1 As Connection, otraconexion2 As Connection, conexion1 As Connection
        Dim grecord As Recordset, coincidencia As Recordset

        ' Only the exact role text ADMINISTRADOR gets past this check, so any other role or
        ' different casing stops here.
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, vbInformation, "Nivel de Seguridad")
            Exit Sub
        End If

        ' The dialog is modal, so CLAVECOMPROBACION is read only after it closes; the value NO
        ' cancels the deletion.
        FrmUsuarioClave.ShowDialog()
        If CLAVECOMPROBACION = "NO" Then
            Exit Sub
        End If

        ' These defaults are set again in the FACTURA case, so with FACTURA the tables and labels
        ' are the same either way.
        ncaja = "notadebitoNDcab"
        ncuenta = "notadebitoNDdet"
        CPROVEEDOR = "proveedorcuentanDND"
        NOMBRECUENTA = "proveedorcuenta"
        MONEDAForm = "CND1-"
        MONEDA2Form = "NDEBITO1"
        Dim MON As String = "N.DEBITO1"
        ' Only FACTURA is accepted, so every other document type ends the handler before any
        ' connection is opened.
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                ncaja = "notadebitoNDcab"
                ncuenta = "notadebitoNDdet"
                CPROVEEDOR = "proveedorcuentandND"
                NOMBRECUENTA = "proveedorcuenta"
                MONEDAForm = "CND1-"
                MONEDA2Form = "NDEBITO1"
                MON = "N.DEBITO1"
            Case Else
                MsgBox("No ha elegido el documento correcto", MsgBoxStyle.Critical, "Informacion")
                Exit Sub
        End Select


        ' Val turns the number text into a number, so the text 00123 is shown and queried as 123.
        If MsgBox("DESEA ELIMINAR AL DOCUMENTO " & Val(txtnumero.Text), vbYesNo, "Proceso") = vbYes Then
            conexion1 = New Connection
            conexion1.CursorLocation = CursorLocationEnum.adUseClient
            ' The three connections are combined into one operation by hand. Each one's
            ' transaction is committed or rolled back separately below.
            conexion1.Open(NombreCONEXION & NombreBD & contraseñabd)

            otraconexion1 = New Connection
            otraconexion1.CursorLocation = CursorLocationEnum.adUseClient
            otraconexion1.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)

            otraconexion2 = New Connection
            otraconexion2.CursorLocation = CursorLocationEnum.adUseClient
            otraconexion2.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

            'COMPROBACION SI NO HA SIDO ELIMINADO
            grecord = New Recordset
            ' This check runs before any transaction starts, so a document already marked
            ' ELIMINADO closes all connections and changes nothing.
            grecord.Open("select * from " & ncaja & " where refingreso=" & Val(txtnumero.Text) & " AND ESTADO='ELIMINADO'", conexion1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If grecord.EOF = False Then
                MsgBox("Este documento ya fue eliminado, imposible continuar", MsgBoxStyle.Critical)
                grecord.Close()
                conexion1.Close()
                otraconexion1.Close()
                otraconexion2.Close()
                Exit Sub
            End If
            grecord.Close()
            Try
                conexion1.BeginTrans()
                otraconexion1.BeginTrans()
                otraconexion2.BeginTrans()

                grecord = New Recordset
                grecord.Open("select * from " & ncaja & " where refingreso=" & Val(txtnumero.Text) & "", conexion1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If grecord.EOF = False Then
                    ' Only a header in state PROCESADO is reversed. In any other state the
                    ' transactions commit with no changes, and the success message and audit entry
                    ' still run.
                    If grecord.Fields("estado").Value = "PROCESADO" Then

                        conexion1.Execute("delete from " & CPROVEEDOR & " where ingreso=" & Val(txtnumero.Text))
                        ' The reference is the prefix plus the number, so note 15 removes the
                        ' accounting rows with REFERENCIA CND1-15.
                        otraconexion2.Execute("delete from transacciones where REFERENCIA='" & MONEDAForm & Val(txtnumero.Text) & "'")

                        coincidencia = New Recordset
                        correlativo = 0
                        coincidencia.Open("select max(numero) as num from kardex;", otraconexion1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If coincidencia.EOF = False Then
                            ' Appending an empty string turns a Null maximum into an empty string,
                            ' so an empty kardex table makes Val return 0 and correlativo 1.
                            correlativo = Val(coincidencia.Fields("num").Value & "") + 1
                        End If
                        coincidencia.Close()

                        grecord = New Recordset
                        grecord.Open("select * from " & ncuenta & " WHERE REFINGRESO=" & Val(txtnumero.Text) & ";", conexion1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        Do Until grecord.EOF = True
                            coincidencia = New Recordset
                            ' Single quotes in the product code are doubled so that the value
                            ' stays inside the SQL string literal.
                            coincidencia.Open("select * from productos where codigo='" & Replace(grecord.Fields("codigo").Value & "", "'", "''") & "'", conexion1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                            If coincidencia.EOF = False Then
                                porciva = coincidencia.Fields("stock").Value
                                valoriva = coincidencia.Fields("PORCMAY").Value
                                valorm = coincidencia.Fields("PORCPVP").Value
                                ValorND = coincidencia.Fields("PORC3").Value
                            End If
                            coincidencia.Close()

                            coincidencia = New Recordset
                            coincidencia.Open("select productos.costo,productos.precio,productos.stock from productos where productos.codigo='" & Replace(grecord.Fields("CODIGO").Value & "", "'", "''") & "' AND CBODEGA='" & Replace(grecord.Fields("BODEGAS").Value & "", "'", "''") & "'", conexion1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                            If coincidencia.EOF = False Then
                                M = grecord.Fields("cantidad").Value * grecord.Fields("unid").Value
                            End If

                            grecord.MoveNext()
                        Loop
                        conexion1.Execute("UPDATE " & ncaja & " SET ESTADO='PROCESADO' WHERE REFINGRESO=" & Val(txtnumero.Text))
                        grecord.Close()
                        grecord = New Recordset
                        grecord.Open("select * from " & ncaja & " WHERE REFINGRESO=" & Val(txtnumero.Text) & ";", conexion1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                        If grecord.EOF = False Then
                            ' The checks run in the order CONTADO, credito, cheque, and the last
                            ' non-zero one wins. With CONTADO 50 and cheque 30, the amount
                            ' reversed is 30.
                            If grecord.Fields("CONTADO").Value <> 0 Then
                                ValortotalCaja = grecord.Fields("CONTADO").Value
                            End If
                            If grecord.Fields("credito").Value <> 0 Then
                                ValortotalCaja = grecord.Fields("credito").Value
                            End If
                            If grecord.Fields("cheque").Value <> 0 Then
                                ValortotalCaja = grecord.Fields("cheque").Value
                            End If
                            ' nfactura on the note header names the purchase whose INGRESO is
                            ' adjusted in the provider account.
                            REFCODKARDEX = grecord.Fields("nfactura").Value
                            codigoprov = grecord.Fields("PROVEEDOR").Value
                        End If
                        grecord.Close()

                        grecord = New Recordset
                        ' Account rows are matched by the RUC text on the form together with the
                        ' purchase reference, and only rows whose DESCRIPCION is COMPRA.
                        grecord.Open("select * from " & NOMBRECUENTA & " WHERE PROVEEDOR='" & Replace(txtruc.Text, "'", "''") & "' AND INGRESO=" & REFCODKARDEX & " AND DESCRIPCION='COMPRA' AND DEBE<>0 AND PAGA<>0", conexion1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If grecord.EOF = False Then
                            ' A purchase that is partly paid loses the amount from both columns.
                            ' For example, DEBE 100 and PAGA 40 minus 30 become DEBE 70 and PAGA
                            ' 10.
                            EjecutarMdl(conexion1, "UPDATE " & NOMBRECUENTA & " SET DEBE=DEBE-?,PAGA=PAGA-? WHERE PROVEEDOR='" & Replace(txtruc.Text, "'", "''") & "' AND INGRESO=" & REFCODKARDEX & " AND DESCRIPCION='COMPRA' AND DEBE<>0 AND PAGA<>0", ValortotalCaja, ValortotalCaja)
                        Else
                            ' With nothing paid yet, only DEBE drops, and only rows with PAGA
                            ' equal to 0 are touched.
                            EjecutarMdl(conexion1, "UPDATE " & NOMBRECUENTA & " SET DEBE=DEBE-? WHERE PROVEEDOR='" & Replace(txtruc.Text, "'", "''") & "' AND INGRESO=" & REFCODKARDEX & " AND DESCRIPCION='COMPRA' AND PAGA=0", ValortotalCaja)
                        End If
                        grecord.Close()
                        ' These four updates run in order, and each later one overwrites the SALDO
                        ' set before it. The final result is SALDO = DEBE − PAGA, for example 70 −
                        ' 10 = 60. Rows with CONTADO non-zero are then set fully paid with SALDO
                        ' 0.
                        conexion1.Execute("UPDATE " & NOMBRECUENTA & " SET SALDO=DEBE WHERE PROVEEDOR='" & Replace(txtruc.Text, "'", "''") & "' AND INGRESO=" & REFCODKARDEX & " AND DESCRIPCION='COMPRA'")
                        conexion1.Execute("UPDATE " & NOMBRECUENTA & " SET SALDO=0 WHERE PROVEEDOR='" & Replace(txtruc.Text, "'", "''") & "' AND INGRESO=" & REFCODKARDEX & " AND DESCRIPCION='COMPRA' AND DEBE=PAGA")
                        conexion1.Execute("UPDATE " & NOMBRECUENTA & " SET SALDO=DEBE-PAGA WHERE PROVEEDOR='" & Replace(txtruc.Text, "'", "''") & "' AND INGRESO=" & REFCODKARDEX & " AND DESCRIPCION='COMPRA'")
                        conexion1.Execute("UPDATE " & NOMBRECUENTA & " SET PAGA=DEBE, SALDO=0 WHERE CONTADO<>0 AND PROVEEDOR='" & Replace(txtruc.Text, "'", "''") & "' AND INGRESO=" & REFCODKARDEX & " AND DESCRIPCION='COMPRA'")

                        conexion1.Execute("UPDATE " & ncaja & " SET ESTADO='ELIMINADO' WHERE REFINGRESO=" & Val(txtnumero.Text))
                        ' The cash log gets a zero-amount entry labelled with MON and the state
                        ' ELIMINADO, stamped with today's date and the current hour.
                        Call RegistrarCaja(DIRECTORIOACTUAL, DateValue(Now.Date), Str(Now.Hour), Val(txtnumero.Text), MON, 0, 0, "ELIMINADO", 0, 0)
                    End If
                End If

                ' The commits run in the order main, kardex, accounting, and the connections close
                ' before the message box appears.
                conexion1.CommitTrans()
                otraconexion1.CommitTrans()
                otraconexion2.CommitTrans()
                conexion1.Close()
                otraconexion1.Close()
                otraconexion2.Close()
                MsgBox("Documento " & txtnumero.Text & " eliminado", MsgBoxStyle.Information, "Informacion")
                ' The audit entry and the form reset run only after all three commits have
                ' succeeded.
                Call RegistrarAuditoria(txtnumero.Text, "ANULACION DE N.DEBITO COMPRA: " & cmbtipodoc.Text, "COMPRAS", usuario)
                NuevaND()
            Catch ex As Exception
                ' An exception before the commits rolls back and closes all three databases.
                If conexion1.State = ADODB.ObjectStateEnum.adStateOpen Then
                    ' Rollback runs only when the main connection is still open, and it then
                    ' assumes the other two connections have open transactions as well.
                    conexion1.RollbackTrans()
                    otraconexion1.RollbackTrans()
                    otraconexion2.RollbackTrans()
                    conexion1.Close()
                    otraconexion1.Close()
                    otraconexion2.Close()
                End If
                ' The message uses Err.Description, which the Visual Basic runtime fills from the
                ' caught exception.
                MsgBox("Se produjo un error" & Err.Description, MsgBoxStyle.Critical, "titulo")
            End Try

        End If
    End Sub
End Class
