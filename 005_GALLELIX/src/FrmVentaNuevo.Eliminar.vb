' Deletes (annuls) a sale document and reverses its effects. F1 in the number box opens a lookup
' on the header table for the chosen document type, and Enter loads that document through
' PresentarVenta. The delete button checks the user's role and password, then saves a screenshot.
' It maps the document type to its header, detail and customer-account tables, its cash reference
' prefix and its kardex label, and then works across three connections (main, cash and kardex),
' each with its own transaction. Stock is returned through kardex rows, the header is marked
' ELIMINADO, and the account and cash entries are removed; for invoices, a second pass also marks
' the linked delivery notes. The private helpers build positional ADO commands, format numbers for
' SQL and roll back and close connections after a failure.
Imports ADODB
Imports System.Globalization

Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F1 picks the header table from cmbtipodoc, and any type not listed falls back to ingresocab.
    ''' Enter loads whatever number is in the box.
    ''' </summary>
    Private Sub txtnumero_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumero.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim tabla, tipo As String

            tabla = "ingresocab"
            tipo = cmbtipodoc.Text
            If tipo = "FACTURA" Then
                tabla = "egresocab"
            ElseIf tipo = "NVENTA" Then
                tabla = "notaventacab"
            ElseIf tipo = "NENTREGA" Then
                tabla = "notaentregacab"
            ElseIf tipo = "PROFORMA" Then
                tabla = "proformacab"
            End If

            ' refegreso is selected twice so that both columns of the two-column lookup list are
            ' filled.
            PresentarLista("select refegreso,refegreso from " + tabla + " cab order by refegreso", "NUMERO  |FACTURA         ", NombreBD, contraseñabd)
            ' An empty CodigoSeleccionado means nothing was picked, so the typed number is kept.
            If Not CodigoSeleccionado = "" Then
                txtnumero.Text = CodigoSeleccionado

            End If
        End If

        If e.KeyCode = Keys.Enter Then
            PresentarVenta(txtnumero.Text)
        End If
    End Sub
    'INICIO para guardar imagen venta
    Sub GUARDARIMAGENAUDITA()
        ' Any error in the capture or in the save is skipped, so the deletion that calls this
        ' carries on even when no image is written.
        On Error Resume Next
        ' Imagen (Captura de pantalla
        Dim objGrafico As System.Drawing.Graphics = Me.CreateGraphics

        Dim objRectangulo As Rectangle
        Dim tamaño As Size
        ' The whole primary screen is captured from its top-left corner, not only this form.
        objRectangulo = Screen.PrimaryScreen.Bounds
        tamaño = objRectangulo.Size


        Dim imagen As New Bitmap(tamaño.Width, tamaño.Height, objGrafico)
        Dim g As Graphics = Graphics.FromImage(imagen)


        g.CopyFromScreen(0, 0, 0, 0, tamaño)
        g.Dispose()
        objGrafico.Dispose()
        ' The previous bitmap is disposed only after the picture box holds the new one, so the
        ' control never points at a disposed image.
        Dim imagenAnterior As Image = picCaptura.Image
        picCaptura.Image = imagen
        If imagenAnterior IsNot Nothing Then imagenAnterior.Dispose()
        ' The file name comes from the document number; for example, number 125 is saved as
        ' AnulaVenta125.jpg in the imagenes folder under NOMBREINFACO.
        picCaptura.Image.Save("C:\" + NOMBREINFACO + "\imagenes\AnulaVenta" & txtnumero.Text & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
        ' Imagen


    End Sub
    'fin para guardar imagen venta

    Private Function ComandoConParametros(ByVal conexion As ADODB.Connection, ByVal sql As String, ByVal ParamArray valores() As Object) As ADODB.Command
        ' Each value becomes an adVarWChar input parameter, in the same order as the ? markers in
        ' the SQL. Nothing and DBNull are sent as an empty string, and Math.Max gives an empty
        ' value a size of 1 rather than 0.
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conexion
        cmd.CommandText = sql
        cmd.CommandType = CommandTypeEnum.adCmdText
        For Each valor As Object In valores
            Dim texto As String = If(valor Is Nothing OrElse IsDBNull(valor), "", CStr(valor))
            cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, texto.Length), texto))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Invariant culture keeps the decimal point, so 2.5 is written as 2.5 and not 2,5, and the
    ''' number stays a valid SQL literal when it is concatenated.
    ''' </summary>
    Private Function NumeroSQL(ByVal valor As Object) As String
        Return Convert.ToString(valor, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Rollback sits in its own Try because it throws when no transaction is open. Both steps
    ''' swallow errors so that the caller can clean up all three connections one after another.
    ''' </summary>
    Private Sub CerrarConexion(ByVal conexion As ADODB.Connection)
        Try
            conexion.RollbackTrans()
        Catch
        End Try
        Try
            If conexion.State <> ObjectStateEnum.adStateClosed Then conexion.Close()
        Catch
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim id As Long
        ' The screenshot is taken before the role and password checks, so a refused attempt also
        ' leaves an image.
        GUARDARIMAGENAUDITA()
        Dim abonotabla, abonodettabla, abonoclientecuenta As String
        Dim abonoreferencia, refabono, origen As String

        ' These defaults match the FACTURA case; the Select Case below sets them again for every
        ' accepted type.
        abonotabla = "egresocab"
        abonodettabla = "egresodet"
        abonoclientecuenta = "clientecuenta"
        abonoreferencia = "CV-"
        refabono = "VENTA"

        ' Only ADMINISTRADOR continues. FrmUsuarioClave then sets CLAVECOMPROBACION, and "NO"
        ' stops the deletion.
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Acción a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub
        End If
        FrmUsuarioClave.ShowDialog()

        If CLAVECOMPROBACION = "NO" Then
            Exit Sub
        End If

        origen = cmbtipodoc.Text

        ' For example, NVENTA 45 uses notaventacab and notaventadet, removes cash entry CVNV-45
        ' and labels its kardex rows N.VENTA.
        Select Case origen
            Case "FACTURA"
                abonotabla = "egresocab"
                abonodettabla = "egresodet"
                abonoclientecuenta = "clientecuenta"
                abonoreferencia = "CV-"
                refabono = "VENTA"
            Case "NVENTA"
                abonotabla = "notaventacab"
                abonodettabla = "notaventadet"
                abonoclientecuenta = "clientenotacuenta"
                abonoreferencia = "CVNV-"
                refabono = "N.VENTA"

            Case "NENTREGA"
                abonotabla = "notaentregacab"
                abonodettabla = "notaentregadet"
                abonoclientecuenta = "clientecuentane"
                abonoreferencia = "CVNE-"
                refabono = "N.ENTREGA"
            Case "PROFORMA"
                abonotabla = "proformacab"
                abonodettabla = "proformadet"
                abonoclientecuenta = "clientecuentapr"
                abonoreferencia = "CVPR-"
                refabono = "PROFORMA"

            Case Else
                MsgBox("No ha elegido el documento correcto", MsgBoxStyle.Critical, "Información")
                Exit Sub
        End Select

        ' Val only affects the prompt text, so "00123" is shown as 123.
        If MsgBox("DESEA ELIMINAR AL DOCUMENTO " & Val(txtnumero.Text), MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
            Dim stock, cantidad As Double

            ' The main database holds documents and products, NombreBDCON holds cash transactions
            ' and NombreBDKAR holds the kardex.
            Dim cECNE, CAJ As ADODB.Connection
            Dim Rproductos, cecnerecord As ADODB.Recordset
            Dim prx As ADODB.Connection
            cECNE = New ADODB.Connection
            cECNE.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cECNE.Open(NombreCONEXION & NombreBD & contraseñabd)
            CAJ = New ADODB.Connection
            CAJ.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            CAJ.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

            prx = New ADODB.Connection
            prx.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            prx.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)

            ' The query already filters on ELIMINADO, so any row returned means the document was
            ' deleted earlier.
            cecnerecord = ComandoConParametros(cECNE, "select * from " & abonotabla & " where estado='ELIMINADO' and refEgreso=? ", txtnumero.Text).Execute()

            If Not cecnerecord.EOF Then
                If cecnerecord.Fields("estado").Value = "ELIMINADO" Then
                    MsgBox("Este documento ya fue eliminado, imposible continuar", MsgBoxStyle.Critical)
                    cecnerecord.Close()
                    cECNE.Close()
                    prx.Close()
                    CAJ.Close()
                    Exit Sub

                End If

            End If
            cecnerecord.Close()
            Try
                cECNE.BeginTrans()
                CAJ.BeginTrans()
                prx.BeginTrans()
                Dim xrecord As ADODB.Recordset
                xrecord = New ADODB.Recordset
                ' The kardex number is the highest existing number plus one, or 1 when the table
                ' is empty and MAX returns NULL. For example, a highest number of 980 gives 981,
                ' and every kardex row written by this deletion shares it.
                xrecord.Open("select max(numero) as num from kardex;", prx, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                If Not xrecord.EOF Then
                    id = IIf(IsDBNull(xrecord.Fields("num").Value), 1, Val(xrecord.Fields("num").Value & "") + 1)
                End If

                xrecord.Close()
                cecnerecord = ComandoConParametros(cECNE, "select * from " & abonodettabla & " WHERE REFEGRESO=?;", txtnumero.Text).Execute()
                While Not cecnerecord.EOF

                    ' The product row must match both the code and the warehouse of the detail
                    ' line.
                    Rproductos = ComandoConParametros(cECNE, "select productos.codigo,costo,precio,stock from productos WHERE productos.codigo=? and cbodega=?", cecnerecord.Fields("codigo").Value, cecnerecord.Fields("bodegas").Value).Execute()
                    While Not Rproductos.EOF

                        ' Proforma lines are walked but never change the stock or the kardex.
                        If cmbtipodoc.Text <> "PROFORMA" Then
                            ' actualizacion de la existencia kardex
                            stock = Rproductos.Fields("stock").Value
                            ' The units returned equal the line quantity times its units per item;
                            ' for example, 3 boxes of 12 give 36.
                            cantidad = cecnerecord.Fields("cantidad").Value * cecnerecord.Fields("unid").Value

                            ' Stock is only returned while gne has at most one row.
                            If gne.Rows <= 1 Then
                                ' Kardex values: saldoanterior is the current stock, ingreso is
                                ' the returned units, egreso is 0, and saldo is their sum, e.g. 10
                                ' + 36 = 46. The four parameters fill referencia, concepto, codigo
                                ' and bodega in that order.
                                ComandoConParametros(prx, "insert into kardex(numero,fecha,referencia,concepto,codigo,descripcion,saldoanterior,ingreso,egreso,saldo,costo,precio,COMPRAOVENTA,hora,minuto,fechacreacion,bodega,horacompleta) values(" & id & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",?,?,?,' '," & NumeroSQL(stock) & "," & NumeroSQL(cecnerecord.Fields("cantidad").Value * cecnerecord.Fields("unid").Value) & ",0," & NumeroSQL(stock + cantidad) & "," & NumeroSQL(Rproductos.Fields("costo").Value) & "," & NumeroSQL(Rproductos.Fields("precio").Value) & ",'" & refabono & "'," & Now.Hour & "," & Now.Minute & "," & sigfech & Format(DateValue(Now.Date), FORMATF) & sigfech & ",?,'" & TimeString & "')", txtnumero.Text, "Ingreso Eliminacion Vta." & refabono & txtnumero.Text, Rproductos.Fields("CODIGO").Value, cecnerecord.Fields("bodegas").Value).Execute()
                                ' The same units are added to the product's stock, keyed by the
                                ' code and warehouse that were read above.
                                ComandoConParametros(cECNE, "UPDATE PRODUCTOS SET STOCK=STOCK+" & NumeroSQL(cecnerecord.Fields("CANTIDAD").Value * cecnerecord.Fields("unid").Value) & " WHERE CODIGO=? and CBODEGA=?", Rproductos.Fields("CODIGO").Value, cecnerecord.Fields("BODEGAS").Value).Execute()

                            End If


                        End If
                        Rproductos.MoveNext()
                    End While
                    Rproductos.Close()

                    cecnerecord.MoveNext()
                End While
                cecnerecord.Close()


                ' The header is read again without a state filter. Only REGISTRO or MODIFICADO
                ' headers are marked and cleaned up.
                cecnerecord = ComandoConParametros(cECNE, "select * from " & abonotabla & " where refEgreso=?", txtnumero.Text).Execute()
                If Not cecnerecord.EOF Then
                    If cecnerecord.Fields("estado").Value = "REGISTRO" Or cecnerecord.Fields("estado").Value = "MODIFICADO" Then
                        ComandoConParametros(cECNE, "UPDATE " & abonotabla & " SET ESTADO='ELIMINADO' WHERE REFEGRESO=?", txtnumero.Text).Execute()
                        ' Customer account rows point to the document through their FACTURA
                        ' column.
                        ComandoConParametros(cECNE, "delete from " & abonoclientecuenta & " where FACTURA=?", txtnumero.Text).Execute()
                        ' Cash entries are found by prefix plus number, e.g. CV-125 for invoice
                        ' 125.
                        ComandoConParametros(CAJ, "delete from transacciones where REFERENCIA=?", abonoreferencia & txtnumero.Text).Execute()
                        ' The advance that matches this customer, this document and the number in
                        ' TXTANTICIPONUMERO is unlinked by blanking tipodoc and numfactura. An
                        ' empty number box gives Val 0.
                        ComandoConParametros(cECNE, "update clienteanticipos set tipodoc='',numfactura='' where cliente=? and numfactura=? AND NUMERO=" & Val(TXTANTICIPONUMERO.Text), txtruc.Text, txtnumero.Text).Execute()
                        Call RegistrarCaja(DIRECTORIOACTUAL, DateValue(Now.Date), Str(Now.Hour), txtnumero.Text, refabono, 0, 0, "ELIMINADO", 0, 0)
                    End If
                End If
                ' Each connection commits on its own, in the order main, kardex, cash. All three
                ' are then closed and two of them are reopened for the delivery-note pass.
                cECNE.CommitTrans()
                prx.CommitTrans()
                CAJ.CommitTrans()
                cecnerecord.Close()
                cECNE.Close()
                prx.Close()
                CAJ.Close()
                ' For an invoice, fresh connections with their own transaction handle delivery notes
                ' linked through NUMEROFACTURA. Each one is marked deleted and its CVNE- cash entry removed.
                cECNE = New ADODB.Connection
                cECNE.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                cECNE.Open(NombreCONEXION & NombreBD & contraseñabd)

                CAJ = New ADODB.Connection
                CAJ.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                CAJ.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
                If origen = "FACTURA" Then
                    cECNE.BeginTrans()
                    CAJ.BeginTrans()
                    cecnerecord = ComandoConParametros(cECNE, "SELECT * FROM NOTAENTREGACAB WHERE NUMEROFACTURA=?", txtnumero.Text).Execute()
                    While Not cecnerecord.EOF
                        ' For example, delivery note 77 loses its CVNE-77 cash entry before it is
                        ' marked ELIMINADO.
                        ComandoConParametros(CAJ, "delete from transacciones where referencia=?", "CVNE-" & cecnerecord.Fields("refegreso").Value).Execute()
                        ComandoConParametros(cECNE, "update notaentregacab set estado='ELIMINADO' WHERE REFEGRESO=?", cecnerecord.Fields("refegreso").Value).Execute()
                        cecnerecord.MoveNext()
                    End While
                    cecnerecord.Close()
                    cECNE.CommitTrans()
                    CAJ.CommitTrans()
                End If
                ' Only after both passes succeed is the deletion audited and the form reset
                ' through NuevaVenta.
                MsgBox("Documento " & txtnumero.Text & " eliminado", MsgBoxStyle.Information, "Información")
                RegistrarAuditoria(txtnumero.Text, "ANULACION DE VENTA: " & cmbtipodoc.Text, "VENTAS", usuario)
                NuevaVenta()

            Catch
                ' The error text is read before cleanup, because the errors that CerrarConexion
                ' catches could replace Err.
                Dim mensajeError As String = Err.Description
                CerrarConexion(cECNE)
                CerrarConexion(prx)
                CerrarConexion(CAJ)
                MsgBox("Se produjo un error" & mensajeError, MsgBoxStyle.Critical, "titulo")
                ' The audit entry keeps only the first 60 characters of the error text.
                RegistrarAuditoria(txtnumero.Text, "ERROR ELIMINA VENTA: " & cmbtipodoc.Text & " ERR:" & Mid(mensajeError, 1, 60), "VENTAS", usuario)

            End Try

        End If

    End Sub

End Class
