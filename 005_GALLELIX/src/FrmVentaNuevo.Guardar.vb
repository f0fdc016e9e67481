' Saves a sale document entered on this form (FACTURA, NVENTA, NENTREGA or PROFORMA), then prints
' it and clears the form for the next sale. GuardarVenta first runs form and database checks, any
' of which can end the save before the transactions start. It then opens three connections (main,
' kardex and accounting databases) and, inside one transaction per connection, writes the
' payments, header, detail lines, stock, kardex and the journal entry. The tipo argument separates
' a new document (0), whose number must be unused and whose numbering advances, from a re-save
' (1), which first returns stock and deletes the earlier rows for the same number. The chosen
' document type picks the header, detail and account tables plus the journal reference prefix and
' kardex label used throughout; cost entries, cash register, printing and audit run after the
' commit, and TextoSql escapes the text values spliced into the SQL.
Imports ADODB
Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' tipo 0 saves a new document: the number must be unused, NumeroVenta runs, the change screen
    ''' may appear and the numbering tables advance. tipo 1 re-saves the number in txtnumero: stored
    ''' stock is given back, the old rows are deleted and everything is inserted again, and the
    ''' header ends up marked MODIFICADO instead of REGISTRO.
    ''' </summary>
    Public Sub GuardarVenta(ByVal tipo As Long)

        ' A delivery note is refused outright for this fixed RUC, which the message ties to the
        ' final consumer; being the first check, nothing else runs or changes on the form.
        If cmbtipodoc.Text = "NENTREGA" And txtruc.Text = "9999999999999" Then
            MsgBox("No se puede hacer notas de entrega a consumidor final")
            Exit Sub
        End If
        '------- validacion de vendedor cuando se usa vendedor ------
        If Trim(txtruta.Text) = "" Then
            ' A blank route becomes a single dot, so from here on txtruta is never blank,
            ' including for the remission-guide checks and for the guide row written later.
            txtruta.Text = "."
        End If
        ' GetSetting reads the program's saved settings under NOMBREINFACO; a salesperson is
        ' required only when ELEGIRVENDEDOR is exactly 1. A missing setting gives an empty string,
        ' which Val turns into 0, so no salesperson is then required.
        If Val(GetSetting(NOMBREINFACO, "PARAMETROS", "ELEGIRVENDEDOR", "")) = 1 Then
            If Trim(txtvendedor.Text) = "" Then
                MsgBox("Escoja vendedor")
                Exit Sub
            End If
        End If

        ' Val reads the leading number of the term text, so "30 dias" gives 30 and a non-numeric
        ' term gives 0 and passes; the header later stores the integer part of this value.
        If Val(cmbplazo.Text) > 1000.0 Then
            MsgBox("El plazo de la factura no puede ser mayor a 1000 dias")
            Exit Sub
        End If

        ''  validacion de fecha de mes y año bloqueado ''''''''''''
        If verificarmesaniobloqueo(Month(dtfecha.Value), Year(dtfecha.Value)) = 1 Then
            MsgBox("Este mes esta bloqueado por seguridad, imposible continuar")
            Exit Sub
        End If
        '''' validar maximo consumidor final '''''
        If Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FMAXIMOVTACONSUMIDORFINAL", "0")) <> 0 Then
            If cmbtipodoc.Text <> "PROFORMA" Then
                If cmbtipodoc.Text <> "NENTREGA" Then
                    If Val(txttotal.Text) > Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FMAXIMOVTACONSUMIDORFINAL", "0")) Then
                        If txtruc.Text = GetSetting(NOMBREINFACO, "PARAMETROS", "CLIENTEDEFAULT", "") And txtruc.Text <> "" Then
                            MsgBox("El monto total de la factura de Consumidor Final sobrepasa lo definido en la configuracion, digite RUC o Cedula del cliente")
                            txtruc.Text = ""
                        End If
                    End If
                End If
            End If
        End If

        ' Only FACTURA requires a non-zero VAT percentage; sales notes, delivery notes and
        ' proformas may carry 0%.
        If Val(txtivaporc.Text) = 0 And cmbtipodoc.Text = "FACTURA" Then
            MsgBox("El casillero de porcentaje de IVA no puede ser 0%, imposible continuar", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim x As Integer
        Dim z As Long
        Dim PRECIOunitario As Double
        Dim sumatotales As Double
        Dim resp, respimp As Integer
        Dim TipoDoc, ELABORACIONNOMBRETABLA, TABLADETALLE, TABLACUENTAS, PREFIJOT, CMP As String
        Dim pagos, redistribuir As Double
        Dim cn, cn1, cnkardex, cncontable As ADODB.Connection
        Dim rsbuscarcliente, rsbuscaregreso, rseg, rsb, rse, rskar, rspro, rsr, rscuentasbanco, rsco As ADODB.Recordset
        ' The card figures are filled only when the card is found in tarjetas; otherwise they stay
        ' 0, and the per-line commission split further down is skipped because it runs only when
        ' totalcomision is non-zero.
        Dim factortarjeta, subtotaltarjeta, valrafatarjeta, valcomtarjeta, retencommrenta, totalcomision As Double
        Dim cuentabanco As String
        Dim verificarnotaentrega As Long
        Dim numanti As String
        ' These Object variables receive the Double amounts of the payment boxes and are compared
        ' with 0 to decide which payment legs of the journal entry are posted.
        Dim formapagocontado, formapagocredito, formapagocheque, numerocheque, valortarjetaCOMISION, comisiontarjeta As Object
        Dim numeroautorizacion, tabladetalledebito, DETALLEDEBITO, DETALLECREDITO As String
        Dim numeroguiarem, numero, numerokardex, NUMERODIARIO As Long
        Dim costo, stockproducto, redistribuido, fraccion, totalesvalor1 As Double
        Dim sumasinivacuentas, sumaconivacuentas, ValorIVAcuentas As Double
        Dim afecta, cta As Object
        Dim conivaiva, sinivaiva, sumassiniva As Double
        Dim cuentatarjeta, cuentacobitem As String
        Dim DESTINOAMBIENTEE, nombrehistorial, NOMBREEVENTO As String
        Dim CostoPromedioproducto As Double

        '04 nov 2019
        For z = 1 To grillatipopagosri.Rows - 1
            ' Column 2 of the SRI payment grid holds the amount per payment type. When the amounts
            ' of all rows add up to 0, the whole total is put on the first row, so a sale of
            ' 112.00 with an untouched grid saves 112 against the first payment type.
            sumatotales += Val(grillatipopagosri.TextMatrix(z, 2))
        Next
        If sumatotales = 0 Then
            grillatipopagosri.TextMatrix(1, 2) = Val(txttotal.Text)
        End If

        ' GUARDARIMAGENERROR is called here before the checks, and again after the commit when the
        ' journal entry does not balance.
        GUARDARIMAGENERROR()
        ''' verificar que existan totales por los tipos de pago de sri '''
        Dim totalsripago As Double
        Dim esigualsritotal As Boolean
        esigualsritotal = False
        For x = 1 To grillatipopagosri.Rows - 1
            ' totalsripago adds every row's amount, while esigualsritotal only records whether any
            ' row has a non-blank amount; a grid with no amount at all stops the save.
            totalsripago = totalsripago + Val(grillatipopagosri.TextMatrix(x, 2))

            If Trim(grillatipopagosri.TextMatrix(x, 2)) <> "" Then
                esigualsritotal = True
            End If
        Next


        If esigualsritotal = False Then
            MsgBox("Escoja el tipo de pago para el sri", MsgBoxStyle.Critical, "Error ")
            Exit Sub
        End If


        ' Example with a total of 100: payment-type amounts adding to 120 stop the save, 80 asks
        ' the user and may go on, and exactly 100 passes without a question.
        If totalsripago > Val(txttotal.Text) Then
            MsgBox("Los totales de tipo de pago sri no deben ser mayores al total de la factura, imposible continuar", MsgBoxStyle.Critical, "Error ")
            Exit Sub
        End If

        If totalsripago <> Val(txttotal.Text) Then
            If MsgBox("Los totales de tipo de pago sri deben ser iguales al total de la factura, continuar S/N?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Error ") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        '' verificar vacios en items

        For x = 1 To g.Rows - 1
            ' Column 1 of the item grid is the product code; a single blank code anywhere stops
            ' the save.
            If Trim(g.TextMatrix(x, 1)) = "" Then
                MsgBox("Hay codigos con espacio en blanco imposible continuar...")
                Exit Sub
            End If
        Next

        ' ValidaCIRuc returning 0 means the RUC or ID failed validation; the user can still choose
        ' to continue with it.
        If ValidaCIRuc(txtruc.Text) = 0 Then
            If MsgBox("RUC/CI mal ingresado, desea continuar", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then Exit Sub
        End If


        ' Only a new save (button caption Guardar) asks about a date other than today; on
        ' Actualizar the date difference is instead written to the audit log after saving.
        If Button1.Text = "Guardar" Then
            If DateValue(dtfecha.Value) <> DateValue(Date.Now) Then
                resp = MsgBox("¿Esta seguro de guardar esta factura con fecha distinta a la actual?", MsgBoxStyle.YesNo)
                If resp = vbNo Then
                    Exit Sub
                End If
            End If
        End If

        ' A card name without an amount stops here; the reverse case, an amount without a card, is
        ' checked after Totales.
        If Trim(txtnombretarjeta.Text) <> "" And Val(txtvalortarjeta.Text) = 0 Then
            MsgBox("Digite valor de tarjeta credito, imposible continuar")
            Exit Sub
        End If

        If chkconguia.Checked = True Then
            If Trim(txtruta.Text) = "" Then
                MsgBox("Digite la ruta para la guia de remision, imposible continuar")
                Exit Sub
            End If

        End If


        ' '' verificar fecha de ventana mayor que la actual 
        If (DateValue(dtfecha.Value) > DateValue(Now.Date)) Then
            ' A future date only asks for confirmation; for new saves any date other than today
            ' was already confirmed above, so a future date asks twice.
            If MsgBox("La fecha de registro es posterior a la fecha actual del sistema, desea continuar", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Totales runs before the change screen and before the payment-balance check, both of
        ' which read the total and payment boxes.
        Totales()

        ' The change screen appears only for new non-proforma documents with a cash amount; it
        ' receives the cash amount in lbltotal and is shown modally, so the save waits until it
        ' closes.
        If tipo = 0 And cmbtipodoc.Text <> "PROFORMA" Then
            If Val(txtcontado.Text) <> 0 Then
                FrmVentaPantallaVuelto.lbltotal.Text = Val(txtcontado.Text)
                FrmVentaPantallaVuelto.ShowDialog()


            End If
        End If


        If Val(txtvalortarjeta.Text) <> 0 And txtnombretarjeta.Text = "" Then
            MsgBox("Escoja la tarjeta de credito para el valor digitado")
            Exit Sub
        End If


        If chkconguia.Checked = True Then
            ' A sale with a remission guide needs reason, carrier name and carrier RUC; the guide
            ' dates and the other guide fields are written as they are.
            If txtmotivo.Text = "" Then
                MsgBox("Ingrese motivo para la guia de remision", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
            If txttransnombre.Text = "" Then
                MsgBox("Ingrese nombre Transportista", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
            If txttransruc.Text = "" Then
                MsgBox("Ingrese RUC Transportista", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
        End If


        For z = 1 To g.Rows - 1
            ' Each item row is normalised in place before its quantity check: a blank unit label
            ' becomes UNID and a zero unit factor becomes 1. Column 3 is the quantity and column 9
            ' the units per item, so quantity 2 with factor 12 later moves 24 units of stock. Rows
            ' before a zero-quantity row keep their normalised values even though the save stops.
            If Trim(g.TextMatrix(z, 8)) = "" Then
                g.TextMatrix(z, 8) = "UNID"
            End If

            ''''''''''verificar unid '''''''''''
            If Val(g.TextMatrix(z, 9)) = 0 Then
                g.TextMatrix(z, 9) = 1
            End If

            ''' validacion cantidades 0 no dejar vender  '''
            If Val(g.TextMatrix(z, 3)) <= 0 Then
                MsgBox("No se puede facturar un item con cantidad 0", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Next

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        TipoDoc = "VENTA"
        ' The FACTURA tables are preset, so a type outside the four listed keeps them. The header
        ' table, detail table, account table, the journal prefix PREFIJOT and the kardex label CMP
        ' decide where rows go and how a re-save finds and deletes the old ones.
        ELABORACIONNOMBRETABLA = "Egresocab"
        TABLADETALLE = "egresodet"
        TABLACUENTAS = "clientecuenta"
        PREFIJOT = "CV-"
        CMP = "VENTA"
        If cmbtipodoc.Text = "FACTURA" Then
            TipoDoc = "VENTA"
            ELABORACIONNOMBRETABLA = "egresocab"
            TABLADETALLE = "egresodet"
            TABLACUENTAS = "clientecuenta"
            PREFIJOT = "CV-"
            CMP = "VENTA"
        ElseIf cmbtipodoc.Text = "NVENTA" Then
            TipoDoc = "VENTANV"
            ELABORACIONNOMBRETABLA = "notaventacab"
            TABLADETALLE = "notaventadet"
            TABLACUENTAS = "clientenotacuenta"
            PREFIJOT = "CVNV-"
            CMP = "N.VENTA"
        ElseIf cmbtipodoc.Text = "NENTREGA" Then
            TipoDoc = "VENTANE"
            ELABORACIONNOMBRETABLA = "NOTAENTREGACAB"
            TABLADETALLE = "notaentregadet"
            TABLACUENTAS = "clientecuentane"
            PREFIJOT = "CVNE-"
            CMP = "N.ENTREGA"
        ElseIf cmbtipodoc.Text = "PROFORMA" Then
            TipoDoc = "VENTAPR"
            ELABORACIONNOMBRETABLA = "PROFORMACAB"
            TABLADETALLE = "PROFORMADET"
            TABLACUENTAS = "clientecuentapr"
            PREFIJOT = "CVPR-"
            CMP = "PROFORMA"
        End If


        ' Payments must cover the total minus both retentions, compared at two decimals. Example:
        ' total 112.00 with income retention 1.00 and VAT retention 3.60 leaves 107.40, so cash,
        ' credit, cheque, card and advance must add up to 107.40; 107.39 stops the save.
        pagos = Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) + Val(txtvalortarjeta.Text) + Val(txtanticipo.Text)
        redistribuir = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text))

        If Math.Round(pagos, 2) <> Math.Round(redistribuir, 2) Then
            MsgBox("El valor a redistribuir en contado, credito o cheque para el pago es diferente tiene que ser igual a " & redistribuir, MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If

        ' For new non-proforma documents, VerificarCupoMaximo returning 1 asks whether to keep
        ' giving credit. Stock is checked only when no delivery notes are attached (gne holds just
        ' its header row), matching the kardex and stock updates below, which are skipped in the
        ' same case.
        If tipo = 0 Then
            If cmbtipodoc.Text <> "PROFORMA" Then
                If VerificarCupoMaximo(txtruc.Text, Val(txtcredito.Text)) = 1 Then
                    If MsgBox("Desea continuar dando credito al cliente", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                If gne.Rows <= 1 Then
                    If VerificaStockDeProductos() = 1 Then
                        Exit Sub
                    End If


                End If
            End If
        End If

        ''' CONEXION cabecera
        cn = New ADODB.Connection

        ' A client-side cursor on a short-lived connection serves the read-only checks below; the
        ' connection is closed again before the next group of form checks.
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        rsbuscarcliente = New ADODB.Recordset
        rsbuscarcliente.Open("select * from CLIENTES where RUC='" & TextoSql(txtruc.Text) & "';", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        ' The RUC must exist in CLIENTES; the journal entry later also reads the client's own
        ' ledger account from this table for the credit portion.
        If rsbuscarcliente.EOF = True Then
            MsgBox("Cliente no existe", MsgBoxStyle.Critical, "Informacion")
            cn.Close()
            Exit Sub
        End If
        rsbuscarcliente.Close()


        If Trim(txtnombretarjeta.Text) <> "" Then
            rsbuscarcliente = New ADODB.Recordset
            rsbuscarcliente.Open("select porcentajecomision,retencioniva,retencionrenta from tarjetas where nombre='" & TextoSql(txtnombretarjeta.Text) & "';", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' The card cost adds three parts: the card's percentage on the gross card value, the
            ' income retention on the card value without VAT, and the VAT retention on that VAT.
            ' Example: card 112.00 at 12% VAT gives factor 1.12, subtotal 100.000 and VAT 12; with
            ' 3%, 1% and 30% that is 3.36 + 1.00 + 3.60 = 7.96 in totalcomision.
            If rsbuscarcliente.EOF = False Then


                'FACTOR IVA
                factortarjeta = (Val(txtivaporc.Text) / 100) + 1
                'subtotal menos retencion
                subtotaltarjeta = Format(Val(txtvalortarjeta.Text) / factortarjeta, "0.000")
                'factor de iva
                valrafatarjeta = subtotaltarjeta * (Val(txtivaporc.Text) / 100)
                'factor de comision
                valcomtarjeta = (Val(txtvalortarjeta.Text) * (rsbuscarcliente.Fields("porcentajecomision").Value / 100))
                retencommrenta = subtotaltarjeta * (rsbuscarcliente.Fields("retencionrenta").Value / 100)
                valrafatarjeta = valrafatarjeta * (rsbuscarcliente.Fields("retencioniva").Value / 100)
                ' totalcomision is stored on the header as valorcomisiontarjeta and spread over
                ' the item lines in the kardex, with subtotaltarjeta as the divisor of that
                ' spread.
                totalcomision = Math.Round(valcomtarjeta + retencommrenta + valrafatarjeta, 2)
            End If
            rsbuscarcliente.Close()

        End If

        '''''' validacion bodega
        For z = 1 To g.Rows - 1
            rsbuscarcliente = New ADODB.Recordset
            ' Column 0 of each item row is the warehouse code, which must exist in bodegas; the
            ' first unknown one selects that cell, shows the code, closes the connection and ends
            ' the save.
            rsbuscarcliente.Open("select * from bodegas where codigo='" & TextoSql(g.TextMatrix(z, 0)) & "';", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rsbuscarcliente.EOF = True Then
                g.Row = z
                g.Col = 0
                MsgBox("no existe bodega ->[ " & g.TextMatrix(z, 0) & " ]", MsgBoxStyle.Information, "Informacion")

                g.Focus()

                rsbuscarcliente.Close()
                cn.Close()

                Exit Sub
            End If

            rsbuscarcliente.Close()
        Next

        cn.Close()


        ''' VALIDAR QUE NO EXISTAN PRODUCTOS ANTES DEL VALIDAR CODIGOS 

        If g.Rows = 2 And Trim(g.TextMatrix(1, 1)) = "" Then
            MsgBox("Ingrese por lo menos un producto", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If

        '' VALIDAR SI EXISTEN 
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

        ' VerificarCierre returning 1 for the year of the document date stops the save as a closed
        ' year.
        If VerificarCierre(Year(DateValue(dtfecha.Value))) = 1 Then
            MsgBox("Este año esta cerrado, IMPOSIBLE CONTINUAR", MsgBoxStyle.Information, "INFORMACION")
            Exit Sub
        End If

        ' A zero total or an empty RUC ends the save silently, only moving the focus to the grid
        ' or the RUC box.
        If Val(txttotal.Text) = 0 Then
            g.Focus()
            Exit Sub
        End If

        If Trim(txtruc.Text) = "" Then
            txtruc.Focus()
            Exit Sub
        End If

        cuentabanco = ""
        ' A second short connection covers the number and emission-point checks and is closed
        ' before NumeroVenta runs.
        cn1 = New ADODB.Connection
        cn1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn1.Open(NombreCONEXION & NombreBD & contraseñabd)


        ' ''''''''''''' NUEVO VERIFICAR SI EXISTE NUMERO DE FACTURA ''''''''''''
        If tipo = 0 Then
            rsbuscaregreso = New ADODB.Recordset
            ' For new documents the number must not exist in the header table of the chosen type,
            ' so the same number may still exist under another document type.
            rsbuscaregreso.Open("select * from " & ELABORACIONNOMBRETABLA & " where refegreso='" & TextoSql(txtnumero.Text) & "'", cn1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rsbuscaregreso.EOF = False Then
                MsgBox("Numero de Egreso existente", MsgBoxStyle.Information, "Información")
                rsbuscaregreso.Close()
                cn1.Close()
                Exit Sub
            End If
            rsbuscaregreso.Close()

            ''' validacion en caso de haya ingreso punto de emision en facturas items normales sino verificar nuevamente 
            If cmbtipodoc.Text = "FACTURA" Then
                rsbuscaregreso = New ADODB.Recordset
                If TipoBase = "SQL" Then
                    rsbuscaregreso.Open("SELECT DISTINCT TOP (10) FECHA, SUBSTRING(REFEGRESO, 1, 8) AS puntoemision FROM         EGRESOCAB ORDER BY FECHA DESC", cn1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                Else
                    rsbuscaregreso.Open("SELECT DISTINCT FECHA, MID(REFEGRESO, 1, 8) AS puntoemision FROM         EGRESOCAB ORDER BY FECHA DESC", cn1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                End If
                If rsbuscaregreso.EOF = False Then
                    If rsbuscaregreso.Fields("puntoemision").Value <> Mid(txtnumero.Text, 1, 8) Then
                        If MsgBox("El anterior registro ingresado tenia un punto de emision " & rsbuscaregreso.Fields("puntoemision").Value & ", continuar de todos modos ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            rsbuscaregreso.Close()
                            cn1.Close()
                            Exit Sub
                        End If
                    End If
                End If
                rsbuscaregreso.Close()
            End If
        End If
        cn1.Close()
        If tipo = 0 Then
            ' NumeroVenta is called only for new documents and before the transactions begin, so
            ' the rollback in the Catch does not cover it.
            NumeroVenta()
        End If

        ' The sale spans three databases: cn is the main one, cnkardex the stock-movement database
        ' and cncontable the accounting database, each opened with its own name and password.
        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)

        cnkardex = New ADODB.Connection
        cnkardex.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnkardex.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)

        cncontable = New ADODB.Connection
        cncontable.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cncontable.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

        ''''''''''''''''''''verificar notas de entrega eliminadas
        If cmbtipodoc.Text = "FACTURA" Then


            ' Delivery notes chosen for invoicing are the gne rows whose first cell is painted
            ' green. If any of them is now marked ELIMINADO in NOTAENTREGACAB, all three
            ' connections close and the user must enter the invoice again.
            For z = 1 To gne.Rows - 1
                gne.Row = z
                gne.Col = 0
                If gne.CellBackColor = Color.Green Then
                    rseg = New Recordset
                    rseg.Open("select * from NOTAENTREGACAB where refegreso='" & TextoSql(gne.TextMatrix(z, 0)) & "' AND ESTADO='ELIMINADO'", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                    If rseg.EOF = False Then
                        MsgBox("la Nota de entrega " & rseg.Fields("refegreso").Value & " fue eliminada desde otro pc o externamente mediante otra herramienta de Gestion de Base de Datos, salga e ingrese de nuevo la factura escogiendo las notas de entrega pendiente")
                        rseg.Close()
                        cn.Close()
                        cnkardex.Close()
                        cncontable.Close()
                        Exit Sub
                    End If

                    rseg.Close()
                End If
            Next

        End If

        ''''''''''''''''
        Dim transaccionabierta As Boolean = False
        Try

            ' transaccionabierta becomes true only after all three BeginTrans calls and false
            ' again right after the three commits; the Catch rolls back only while it is true, so
            ' an error after the commit leaves the saved sale in place.
            cn.BeginTrans()
            cnkardex.BeginTrans()
            cncontable.BeginTrans()
            transaccionabierta = True

            ''' eliminar si existe pagos multiples '''

            ' facturaformaspagomultiples
            cn.Execute("delete from facturaformaspagomultiples where tipodoc='" & TextoSql(cmbtipodoc.Text) & "' and factura='" & TextoSql(txtnumero.Text) & "' ")

            'guardar forma de pago multiple
            For z = 1 To grillatipopagosri.Rows - 1

                cn.Execute("insert into facturaformaspagomultiples(fecha,tipodoc,factura,cliente,tipopago,DESCRIPCION,valor) values(" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & TextoSql(cmbtipodoc.Text) & "','" & TextoSql(txtnumero.Text) & "','" & TextoSql(txtruc.Text) & "','" & TextoSql(grillatipopagosri.TextMatrix(z, 0)) & "','" & TextoSql(grillatipopagosri.TextMatrix(z, 1)) & "'," & Val(grillatipopagosri.TextMatrix(z, 2)) & ")")

            Next

            '''''''' verificar a guia de remision notas de entrega 
            verificarnotaentrega = 0
            ' Each green delivery note is marked invoiced with this invoice number;
            ' verificarnotaentrega = 1 then keeps the cost-of-sales entries after the commit from
            ' being posted for this invoice.
            If cmbtipodoc.Text = "FACTURA" Then
                '''facturar notas entrega
                For z = 1 To gne.Rows - 1
                    gne.Row = z
                    gne.Col = 0
                    If gne.CellBackColor = Color.Green Then
                        verificarnotaentrega = 1
                        cn.Execute("update notaentregacab set facturado=1,numerofactura='" & TextoSql(txtnumero.Text) & "' where refegreso='" & TextoSql(gne.TextMatrix(z, 0)) & "'")
                    End If
                Next
            End If


            ''' SI HAY ANTICIPO DEL SISTEMA 13 oct 2019 '''
            If Val(txtanticipo.Text) <> 0 Then


                ' Links the advance chosen in TXTANTICIPONUMERO to this document, but only if it
                ' belongs to this client and has no invoice yet. The empty-invoice test uses
                ' ISNULL() for Access and IS NULL for any other TipoBase.
                numanti = "" : If TipoBase = "ACCESS" Then numanti = "AND (ISNULL(NUMFACTURA) OR NUMFACTURA='')" Else numanti = "AND (NUMFACTURA IS NULL OR NUMFACTURA='')"
                cn.Execute("update clienteanticipos set tipodoc='" & TextoSql(cmbtipodoc.Text) & "',numfactura='" & TextoSql(txtnumero.Text) & "' where cliente='" & TextoSql(txtruc.Text) & "'" & numanti & " AND NUMERO=" & Val(TXTANTICIPONUMERO.Text))

            End If


            ' A re-save first undoes the old document: each stored detail line gives back cantidad
            ' times unid to its product and warehouse (2 × 12 = 24 units), except for proformas
            ' and when delivery notes are attached. Then the guide, account, header and detail
            ' rows, the kardex rows with this number and label, and the journal lines with prefix
            ' plus number are deleted, so the inserts below write a complete new copy.
            If tipo = 1 Then

                ''' regresar stock, no para proforma
                If cmbtipodoc.Text <> "PROFORMA" Then


                    rsb = New ADODB.Recordset
                    rsb.Open("select * from " & TABLADETALLE & " where refegreso='" & TextoSql(txtnumero.Text) & "'", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    While rsb.EOF <> True

                        If gne.Rows <= 1 Then
                            cn.Execute("UPDATE PRODUCTOS SET STOCK=STOCK+" & rsb.Fields("cantidad").Value * rsb.Fields("unid").Value & " WHERE CODIGO='" & TextoSql(rsb.Fields("CODIGO").Value) & "' and cbodega='" & TextoSql(rsb.Fields("bodegas").Value) & "'")
                        End If
                        rsb.MoveNext()
                    End While
                    rsb.Close()

                End If
                cn.Execute("delete from guiaderemision where factura='" & TextoSql(txtnumero.Text) & "'")

                cn.Execute("delete from " & TABLACUENTAS & " where factura='" & TextoSql(txtnumero.Text) & "'")

                cn.Execute("delete from " & ELABORACIONNOMBRETABLA & " where refegreso='" & TextoSql(txtnumero.Text) & "'")

                cn.Execute("delete from " & TABLADETALLE & " where refegreso='" & TextoSql(txtnumero.Text) & "'")


                cnkardex.Execute("delete from kardex where referencia='" & TextoSql(txtnumero.Text) & "' and compraoventa='" & CMP & "'")

                cncontable.Execute("delete from transacciones where referencia='" & PREFIJOT & TextoSql(txtnumero.Text) & "'")

            End If

            ' debe adds cash, credit, cheque and card; paga is the part settled now (cash, cheque,
            ' card); saldo is the credit. Example: cash 50, credit 40, card 17.40 gives debe
            ' 107.40, paga 67.40 and saldo 40; the advance is not part of debe. An empty cheque
            ' number or bank is stored as NE, and descripcion is FACTURA for every document type.
            cn.Execute("insert into " & TABLACUENTAS & "(cliente,fecha,factura,tipopago,descripcion,documento,fechacreacion,debe,paga,saldo,contado,credito,cheque,numcheque,banco,valornc)" & " values('" & TextoSql(IIf(txtruc.Text = "", " ", txtruc.Text)) & "'," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & TextoSql(txtnumero.Text) & "','" & TextoSql(cmbtipopago.Text) & "','FACTURA','" & TextoSql(txtnumero.Text) & "'," & sigfech & Format(Now, FORMATF) & sigfech & "," & Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) + Val(txtvalortarjeta.Text) & "," & Val(txtcontado.Text) + Val(txtcheque.Text) + Val(txtvalortarjeta.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcontado.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcheque.Text) & ",'" & TextoSql(IIf(txtnumcheque.Text = "", "NE", txtnumcheque.Text)) & "','" & TextoSql(IIf(txtbanco.Text = "", "NE", txtbanco.Text)) & "',0)")
            ' Snapshot of the payment amounts that decide which payment legs of the journal entry
            ' are posted further down.
            formapagocontado = Val(txtcontado.Text)
            formapagocredito = Val(txtcredito.Text)
            formapagocheque = Val(txtcheque.Text)
            numerocheque = txtnumcheque.Text
            valortarjetaCOMISION = 0
            comisiontarjeta = 0

            numeroautorizacion = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-")
            tabladetalledebito = "1"
            DETALLEDEBITO = "c"
            DETALLECREDITO = "c"
            numeroguiarem = 0
            ''''''''' generar numero de guia de remision '16- sept-2017 si esta con guia de remision '''
            If chkconguia.Checked Then
                ' New documents take the next number of the GUIAR emission point from the FGUIAR
                ' setting: a highest NUMERACION of 41 gives 42, the guide number becomes the
                ' prefix followed by EncerarPuntoemision(42, 7), and PUNTOEMISION is advanced. A
                ' re-save keeps the guide number already on the form; in both cases the guide row
                ' is inserted, after a re-save deleted the old one.
                If tipo = 0 Then
                    rse = New ADODB.Recordset
                    rse.Open("select max(NUMERACION) as maximo from PUNTOEMISION where TIPO='GUIAR' AND punto_de_venta='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FGUIAR", "001-001-")) + "'", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If rse.EOF = False Then
                        numero = rse.Fields("maximo").Value + 1
                        txtnumguia.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FGUIAR", "001-001-") + EncerarPuntoemision(numero, 7)
                        cn.Execute("UPDATE puntoemision SET numeracion=" & numero & " WHERE TIPO='GUIAR' AND punto_de_venta='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FGUIAR", "001-001-")) + "'")
                    End If
                    rse.Close()
                End If

                cn.Execute("insert into guiaderemision (numguia,factura,fechaemision,fechainicio,fechafin,motivo,puntopartida,puntollegada,transnombre,transruc,placas,docaduanero,codigoestablecimiento,ruta) values('" & TextoSql(txtnumguia.Text) & "','" & TextoSql(txtnumero.Text) & "'," & sigfech & Format(DateValue(dtfechaemiteguia.Value), FORMATF) & sigfech & "," & sigfech & Format(DateValue(dtfechainicio.Value), FORMATF) & sigfech & "," & sigfech & Format(DateValue(dtfechafin.Value), FORMATF) & sigfech & ",'" & TextoSql(txtmotivo.Text) & "','" & TextoSql(txtpuntopartida.Text) & "','" & TextoSql(txtpuntollegada.Text) & "','" & TextoSql(txttransnombre.Text) & "','" & TextoSql(txttransruc.Text) & "','" & TextoSql(txtplacas.Text) & "','" & TextoSql(txtdocaduanero.Text) & "','" & TextoSql(txtcodigoestablecimiento.Text) & "','" & TextoSql(txtruta.Text) & "')")
            End If
            ' Header row. ESTADO starts as REGISTRO, DESCUENTO starts as the discount amount,
            ' tsubtotalsiniva holds txtiva0 and tsubtotalconiva holds txtiva (both read back for
            ' the journal entry), PLAZO keeps the integer part of the term, TIPOPRECIO gets
            ' tabladetalledebito, and valorcomisiontarjeta is the card cost computed above.
            cn.Execute("insert into " & ELABORACIONNOMBRETABLA & "(REFEGRESO,fecha,CLIENTE,DESCRIPCION,ESTADO,DESCUENTO,transporte,IVA,contado,credito,cheque,numcheque,banco,APAGAR,PAGO,PLAZO,VENDEDOR,bodegac,guiaremision,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,tsubtotalsiniva,tsubtotalconiva,totalneto,HORA,MINUTO,USUARIO,TIPOPRECIO,numeroautorizacion,fechacreacion,tarjetacred,tipocredito,mesesplazo,RETENCIONIMPUESTO,RETENCIONIVA,numerotarjeta,valortarjeta,valorcomisiontarjeta,conguia,facturado,parafacturar,valoranticipo,CUENTAFLUJO,tipopagoSRI,ANTICIPONUMERO,PROPINA_VALOR,PROPINA_PORCENTAJE)" & " values('" & TextoSql(txtnumero.Text) & "'," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & TextoSql(txtruc.Text) & "','" & TextoSql(txtconcepto.Text) & " ','REGISTRO'," & Val(txtdescuento.Text) & "," & Val(txttransporte.Text) & "," & Val(txtivaporc.Text) & "," & Val(txtcontado.Text) & "," & Val(txtcredito.Text) & "," & Val(txtcheque.Text) & ",'" & TextoSql(IIf(txtnumcheque.Text = "", "NE", txtnumcheque.Text)) & "','" & TextoSql(IIf(txtbanco.Text = "", "NE", txtbanco.Text)) & "'," & Val(txttotal.Text) & ",'" & TextoSql(cmbtipopago.Text) & "','" & Int(Val(cmbplazo.Text)) & "'," & Val(txtvendedor.Text) & ",'" & TextoSql(CODIGOBODEGA) & "','0'," & Val(txtsubtotal.Text) & "," & Val(txtdescuento.Text) & "," & Val(txtsubtotal.Text) & ",0," & Val(txtiva0.Text) & "," & Val(txtvaloriva.Text) & "," & Val(txttotal.Text) & "," & Val(txtiva0.Text) & "," & Val(txtiva.Text) & "," & Val(txttotal.Text) & "," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "'," & tabladetalledebito & ",'" & TextoSql(ObtenerNumeroautorizacion("FAC")) & "'," & sigfech & Format(DateValue(Date.Now), FORMATF) & sigfech & ",'" & TextoSql(txtnombretarjeta.Text) & " ','" & TextoSql(cmbtipopagotarjeta.Text) & " '," & Val(txtmeses.Text) & "," & Val(txtporcrenta.Text) & "," & Val(txtporciva.Text) & ",'" & TextoSql(txtnlote.Text) & " '," & Val(txtvalortarjeta.Text) & "," & totalcomision & "," & Val(chkconguia.Checked) & ",0," & Val(chkparafacturar.Checked) & "," & Val(txtanticipo.Text) & ",'" & TextoSql(txttipoflujo.Text) & "','" & TextoSql(txttipopagosri.Text) & "'," & Val(TXTANTICIPONUMERO.Text) & "," & Val(txtpropina.Text) & "," & Val(txtpropinaporcentaje.Text) & ")")
            ' New documents advance the FACTURA row of NUMERACION for every document type, plus
            ' the emission point of the chosen type; the proforma point is always 1. A re-save
            ' leaves numbering alone and marks the header MODIFICADO.
            If tipo = 0 Then

                cn.Execute("UPDATE NUMERACION SET NUMERO=" & numeroegreso & " WHERE DOCUMENTO='FACTURA'")
                If cmbtipodoc.Text = "FACTURA" Then
                    cn.Execute("UPDATE puntoemision SET numeracion=" & numeroegreso & " WHERE TIPO='FAC' AND punto_de_venta='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTA", "001-001-")) & "'")
                End If
                If cmbtipodoc.Text = "NVENTA" Then
                    cn.Execute("UPDATE puntoemision SET numeracion=" & numeroegreso & " WHERE TIPO='NV' AND punto_de_venta='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANV", "001-001-")) & "'")
                End If
                If cmbtipodoc.Text = "NENTREGA" Then
                    cn.Execute("UPDATE puntoemision SET numeracion=" & numeroegreso & " WHERE TIPO='NE' AND punto_de_venta='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANE", "1")) & "'")
                End If
                If cmbtipodoc.Text = "PROFORMA" Then
                    cn.Execute("UPDATE puntoemision SET numeracion=" & numeroegreso & " WHERE TIPO='PR' AND punto_de_venta='1'")
                End If


            Else
                cn.Execute("update " & ELABORACIONNOMBRETABLA & " set estado='MODIFICADO' where refegreso='" & TextoSql(txtnumero.Text) & "'")
            End If

            ''''
            cn.Execute("UPDATE " & ELABORACIONNOMBRETABLA & " SET DESCUENTO=" & Val(txtdescuentoporc.Text) & " WHERE REFEGRESO='" & TextoSql(txtnumero.Text) & "';")
            ' After these updates DESCUENTO holds the discount percentage instead of the amount
            ' written by the insert; IVA and both retention percentages are written again with the
            ' same values.
            cn.Execute("UPDATE " & ELABORACIONNOMBRETABLA & " SET IVA=" & Val(txtivaporc.Text) & " WHERE REFEGRESO='" & TextoSql(txtnumero.Text) & "';")
            cn.Execute("UPDATE " & ELABORACIONNOMBRETABLA & " SET RETENCIONIVA=" & Val(txtporciva.Text) & " WHERE REFEGRESO='" & TextoSql(txtnumero.Text) & "'")
            cn.Execute("UPDATE " & ELABORACIONNOMBRETABLA & " SET RETENCIONIMPUESTO=" & Val(txtporcrenta.Text) & " WHERE REFEGRESO='" & TextoSql(txtnumero.Text) & "'")

            'registro kardex
            rskar = New Recordset
            ' One kardex number for the whole sale: highest number plus 1; a NULL from an empty
            ' table becomes an empty string by the concatenation, Val gives 0, so the first number
            ' is 1.
            rskar.Open("select max(numero) as num from kardex;", cnkardex, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rskar.EOF = False Then
                numerokardex = Val(rskar.Fields("num").Value & "") + 1
            End If
            rskar.Close()


            ' Rows without both warehouse and code are skipped. Columns used: 0 warehouse, 1 code,
            ' 2 description, 3 quantity, 4 price, 7 VAT marker, 8 unit label, 9 units per item, 10
            ' line discount, 11 value before discount, 12 price type.
            For z = 1 To g.Rows - 1
                ''VALIDAR VACIO
                If Trim(g.TextMatrix(z, 0)) <> "" And Trim(g.TextMatrix(z, 1)) <> "" Then
                    'REGISTRAR EGRESO
                    rspro = New ADODB.Recordset
                    ' Cost and stock are read per product and warehouse before this line's stock
                    ' update, so the kardex row records the stock before this sale.
                    rspro.Open("select * from productos where codigo='" & TextoSql(g.TextMatrix(z, 1)) & "' and cbodega='" & TextoSql(g.TextMatrix(z, 0)) & "'", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If rspro.EOF = False Then
                        costo = rspro.Fields("costo").Value
                        ''cargar existencia de item
                        stockproducto = rspro.Fields("stock").Value
                    End If
                    rspro.Close()
                    ' The VAT marker is the first character of column 7 with a space appended, so
                    ' a blank cell stores a single space; the journal entry counts a line as taxed
                    ' only when the marker is *. ordenitem keeps the grid row number.
                    cn.Execute("insert into " & TABLADETALLE & "(refegreso,codigo,cantidad,costo,precio,bodegas,CONOSINIVA,eti,unid,descripcionp,descitem,valorantesdesc,tipodeprecio,ordenitem) values ('" & TextoSql(txtnumero.Text) & "','" & TextoSql(g.TextMatrix(z, 1)) & "'," & Val(g.TextMatrix(z, 3)) & "," & costo & "," & Val(g.TextMatrix(z, 4)) & ",'" & TextoSql(g.TextMatrix(z, 0)) & "','" & TextoSql(Mid(g.TextMatrix(z, 7) & " ", 1, 1)) & "','" & TextoSql(g.TextMatrix(z, 8)) & "'," & Val(g.TextMatrix(z, 9)) & ",'" & TextoSql(g.TextMatrix(z, 2)) & "'," & Val(g.TextMatrix(z, 10)) & "," & Val(g.TextMatrix(z, 11)) & ",'" & TextoSql(g.TextMatrix(z, 12)) & "'," & z & ")")

                    ''''''''''''''REGISTRO DE COSTEO ''''''''

                    '' PARA VENTAS FACTURAS Y TICKETS
                    If cmbtipodoc.Text <> "PROFORMA" Then
                        If totalcomision <> 0 Then
                            ' The card cost is spread over the lines in proportion to their value.
                            ' Example: price 10, quantity 2, factor 1 gives 20; with card cost
                            ' 7.96 over subtotal 100 the line share is round(20 × 7.96 / 100, 2) =
                            ' 1.59, or 0.795 per unit, stored in valorcomisiontarjetaprod.
                            redistribuido = Val(g.TextMatrix(z, 4)) * (Val(g.TextMatrix(z, 3)) * Val(g.TextMatrix(z, 9)))
                            PRECIOunitario = Math.Round(((redistribuido * totalcomision) / subtotaltarjeta), 2)
                            PRECIOunitario = PRECIOunitario / (Val(g.TextMatrix(z, 3)) * Val(g.TextMatrix(z, 9)))
                        End If

                        ' fraccion is the number of stock units leaving, quantity times units per
                        ' item.
                        fraccion = (Val(g.TextMatrix(z, 3)) * Val(g.TextMatrix(z, 9)))
                        'REGISTRO EL KARDEX'''''''''''''''''''''''''''
                        If gne.Rows <= 1 Then
                            ' Lines invoiced from delivery notes move neither the kardex nor the
                            ' stock. Example: stock 100, quantity 2 of 12 units, price 24:
                            ' saldoanterior 100, egreso 24, saldo 76, kardex price round(24 / 12,
                            ' 4) = 2, and PRODUCTOS stock drops by 24.
                            totalesvalor1 = Math.Round((Val(g.TextMatrix(z, 4)) / Val(g.TextMatrix(z, 9))), 4)


                            cnkardex.Execute("insert into kardex(numero,fecha,referencia,concepto,bodega,codigo,descripcion,saldoanterior,ingreso,egreso,saldo,costo,precio,compraoventa,hora,minuto,fechacreacion,valorcomisiontarjetaprod,horacompleta)  values(" & numerokardex & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'" & TextoSql(txtnumero.Text) & "','Egreso Merc. " & CMP & "','" & TextoSql(g.TextMatrix(z, 0)) & "','" & TextoSql(g.TextMatrix(z, 1)) & "',' '," & stockproducto & ",0," & Val(g.TextMatrix(z, 3)) * Val(g.TextMatrix(z, 9)) & "," & (stockproducto - (fraccion)) & "," & costo & "," & totalesvalor1 & ",'" & CMP & "'," & Now.Hour & "," & Now.Minute & "," & sigfech & Format(DateValue(Now.Date), FORMATF) & sigfech & "," & PRECIOunitario & ",'" & TimeString & "')")
                            cn.Execute("UPDATE PRODUCTOS SET STOCK=STOCK-" & Val(g.TextMatrix(z, 3)) * Val(g.TextMatrix(z, 9)) & " WHERE CODIGO='" & TextoSql(g.TextMatrix(z, 1)) & "' and cbodega='" & TextoSql(g.TextMatrix(z, 0)) & "'")
                        End If
                    End If

                End If


            Next


            rsr = New ADODB.Recordset
            ' The header just written is read back joined to CLIENTES, and its stored bases and
            ' VAT amount feed the journal entry; if the join finds nothing, no journal entry is
            ' made.
            rsr.Open("select * from " & ELABORACIONNOMBRETABLA & " CAB,CLIENTES WHERE CAB.CLIENTE=CLIENTES.RUC AND REFEGRESO='" & TextoSql(txtnumero.Text) & "'", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rsr.EOF = False Then


                sumasinivacuentas = rsr.Fields("tsubtotalsiniva").Value
                sumaconivacuentas = rsr.Fields("tsubtotalconiva").Value
                ValorIVAcuentas = rsr.Fields("tvaloriva").Value

                rscuentasbanco = New ADODB.Recordset
                rscuentasbanco.Open("select * from bancos WHERE codigo='" & TextoSql(txtbanco.Text) & "'", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If rscuentasbanco.EOF = False Then
                    cuentabanco = rscuentasbanco.Fields("cuenta").Value

                End If
                rscuentasbanco.Close()


                afecta = ""
                'LLEVA AFECTACION AL SALDO DE CIERTO CLEINTE ESPECIFICO
                rsr = New ADODB.Recordset
                rsr.Open("select * from CLIENTES where ruc='" & TextoSql(Trim(txtruc.Text)) & "'", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' afecta is the client's own ledger account from CLIENTES.clientecuenta; the
                ' credit portion of the sale is debited to it.
                If rsr.EOF = False Then afecta = rsr.Fields("clientecuenta").Value
                rsr.Close()

                ''''''''''''''''''''''''''''''''''SUMA DE GRAVA 12 IVA 0 IVA Y GRAVADO SIN IVA

                rsr = New ADODB.Recordset
                ' Sales before discount are split by the VAT marker: lines marked * go to
                ' conivaiva, the rest to sinivaiva. Each quantity × value-before-discount product
                ' is cut to three decimals and each total to two, so 3 × 1.3333 adds 4.000; the
                ' quantity here is not multiplied by the unit factor.
                rsr.Open("select CONOSINIVA,cantidad,PRECIO,valorantesdesc from " & TABLADETALLE & " where refEgreso='" & TextoSql(txtnumero.Text) & "'", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                While rsr.EOF <> True
                    If rsr.Fields("conosiniva").Value = "*" Then
                        conivaiva = conivaiva + Format(rsr.Fields("CANTIDAD").Value * rsr.Fields("valorantesdesc").Value, "0.000")
                    Else

                        sinivaiva = sinivaiva + Format(rsr.Fields("CANTIDAD").Value * rsr.Fields("valorantesdesc").Value, "0.000")
                    End If
                    rsr.MoveNext()
                End While
                rsr.Close()
                conivaiva = Format(conivaiva, "0.00") : sinivaiva = Format(sinivaiva, "0.00")
                sumassiniva = conivaiva + sinivaiva

                ' Proformas get no journal entry and do not consume a journal number.
                If cmbtipodoc.Text <> "PROFORMA" Then
                    rsr = New ADODB.Recordset
                    '' asiento a generar numero diario

                    rsr.Open("select NUMERO from numeracion where documento='DIARIO'", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If rsr.EOF = False Then
                        NUMERODIARIO = rsr.Fields("NUMERO").Value + 1
                    Else
                        NUMERODIARIO = 1
                    End If
                    rsr.Close()
                    cn.Execute("UPDATE NUMERACION SET NUMERO=" & NUMERODIARIO & " WHERE documento='DIARIO'")

                    ''''''''' asiento descuento ''''''''''''''''''
                    ' The discount (the lines' and the header's) is what the sales lose from their
                    ' amount before the discount (conivaiva, sinivaiva, credited below) to the net
                    ' bases txtiva and txtiva0; 0 without a discount.
                    cta = Math.Round(sumassiniva - Val(txtiva.Text) - Val(txtiva0.Text), 2)

                    ' Journal values are signed, debits positive and credits negative. A cash sale
                    ' of 100 taxed plus 12 VAT posts sales -100, VAT -12 and cash +112, which add
                    ' to 0. Each leg is written only if its configured account exists in CUENTAS
                    ' and chkparafacturar is unchecked; a missing account drops its leg and leaves
                    ' the entry unbalanced, which the check after the commit reports.
                    rsco = New ADODB.Recordset
                    rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FDSCTOCUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If rsco.EOF = False Then
                        If chkparafacturar.Checked = False Then
                            cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rsco.Fields("CUENTA").Value) & "','" & TextoSql(rsco.Fields("NOMBRECUENTA").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & cta & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "')")
                        End If
                    End If
                    ''''''''''''''''''''''''''''''' ASIENTO DE IVA'''''''1010.1010.10 '''''''''''''''''''''''''''''''
                    rsco = New ADODB.Recordset
                    ' The sales account depends on the document type: invoices use FVENTASCUENTA,
                    ' sales notes FNOTAVENTACUENTA and delivery notes FNOTAENTREGACUENTA; the
                    ' zero-rate leg below uses FIVA0CUENTA for invoices and the same type accounts
                    ' otherwise.
                    If cmbtipodoc.Text = "FACTURA" Then
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FVENTASCUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    End If
                    If cmbtipodoc.Text = "NVENTA" Then
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FNOTAVENTACUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    End If
                    If cmbtipodoc.Text = "NENTREGA" Then
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FNOTAENTREGACUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    End If
                    If cmbtipodoc.Text = "PROFORMA" Then
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FNOTAENTREGACUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    End If

                    If rsco.EOF = False Then
                        If chkparafacturar.Checked = False Then
                            ' The VAT-bearing sales before the discount, not the VAT amount. That
                            ' amount is posted separately below from txtvaloriva.
                            cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rsco.Fields("CUENTA").Value) & "','" & TextoSql(rsco.Fields("NOMBRECUENTA").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & conivaiva * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "')")
                        End If
                    End If

                    ''''''''''''''')''''''''''''''''''IVA0'''''''1010.1010.20'''''''''''''''''''''''''''''''''''''''

                    rsco = New ADODB.Recordset
                    If cmbtipodoc.Text = "FACTURA" Then
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVA0CUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    End If
                    If cmbtipodoc.Text = "NVENTA" Then
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FNOTAVENTACUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    End If
                    If cmbtipodoc.Text = "NENTREGA" Then
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FNOTAENTREGACUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    End If
                    If cmbtipodoc.Text = "PROFORMA" Then
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FNOTAENTREGACUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    End If

                    If rsco.EOF = False Then
                        If chkparafacturar.Checked = False Then
                            ' The zero-rate sales before the discount.
                            cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rsco.Fields("CUENTA").Value) & "','" & TextoSql(rsco.Fields("NOMBRECUENTA").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & sinivaiva * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "')")
                        End If
                    End If

                    ''''''''''''''''''''''''''''''''' ASIENTO GASTO IVA 3030.3030.40 PNC ''''''''''''''''''''''''''''
                    rsco = New ADODB.Recordset
                    ' Output VAT is credited from txtvaloriva on the form, not from the stored
                    ' tvaloriva read back above.
                    rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVACUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If rsco.EOF = False Then
                        Dim ValorIVAcuentasv As Object
                        ValorIVAcuentasv = ValorIVAcuentas
                        If chkparafacturar.Checked = False Then
                            'debito 2016,8,1 nuevo ingreso iva
                            cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rsco.Fields("CUENTA").Value) & "','" & TextoSql(rsco.Fields("NOMBRECUENTA").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtvaloriva.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "')")
                        End If
                    End If

                    ''''''''''''''''''''''''''''''''''RETRENTA 3 1020.30.05
                    rsco = New ADODB.Recordset
                    ' Retentions made by the client are debits. Continuing the example with income
                    ' retention 1.00 and VAT retention 3.60, cash becomes 107.40 and -100 - 12 + 1
                    ' + 3.60 + 107.40 = 0.
                    rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FRETCUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If rsco.EOF = False Then
                        If chkparafacturar.Checked = False Then
                            cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rsco.Fields("CUENTA").Value) & "','" & TextoSql(rsco.Fields("NOMBRECUENTA").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtvalorretrenta.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "')")
                        End If
                    End If

                    'ret 3 iva 1020.30.05
                    rsco = New ADODB.Recordset
                    ' The VAT retention leg uses the account in the FCECUENTA setting.
                    rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCECUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If rsco.EOF = False Then
                        If chkparafacturar.Checked = False Then
                            cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rsco.Fields("CUENTA").Value) & "','" & TextoSql(rsco.Fields("NOMBRECUENTA").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtvalorretiva.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "')")
                        End If
                    End If
                    ''''''''''''''''''''''''''''''''' TRANSPORTE ''''''''''''''
                    rsco = New ADODB.Recordset
                    ' Transport charged to the client is credited to FTRANSCUENTA.
                    rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FTRANSCUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If rsco.EOF = False Then
                        If chkparafacturar.Checked = False Then
                            cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rsco.Fields("CUENTA").Value) & "','" & TextoSql(rsco.Fields("NOMBRECUENTA").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txttransporte.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "')")
                        End If
                    End If

                    ''''''''''''''''''''''''CAJA <500 1010.1010.30 '''''''''''''''
                    If formapagocontado <> 0 Then
                        ' Cash is debited to FCAJACUENTA together with the cash-flow type from
                        ' txttipoflujo.
                        rsco = New ADODB.Recordset
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCAJACUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If rsco.EOF = False Then
                            If chkparafacturar.Checked = False Then
                                cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario,CUENTAFLUJO) values('" & TextoSql(rsco.Fields("CUENTA").Value) & "','" & TextoSql(rsco.Fields("NOMBRECUENTA").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcontado.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "','" & TextoSql(txttipoflujo.Text) & "')") 'contra 1010.1010.30 
                            End If
                        End If
                    End If

                    'VALIDAR EL CONJUNTO DE FORMAS DE PAGOS :)
                    ''''''''''''''''''''''''CLIENTE PAGO CREDITO 1010.1030.05  ''''''''''''''''''''''
                    If formapagocredito <> 0 Then
                        ' Credit is debited to the client's own account; a client whose account is
                        ' not in CUENTAS gets no credit leg.
                        rsco = New ADODB.Recordset
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(afecta) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If rsco.EOF = False Then
                            If chkparafacturar.Checked = False Then
                                cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rsco.Fields("CUENTA").Value) & "','" & TextoSql(rsco.Fields("NOMBRECUENTA").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcredito.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "')")  'contra 1010.1010.30 
                            End If
                        End If
                    End If
                    ''''''''''''''''''''''''CLIENTE PROPINA 1010.1030.05  ''''''''''''''''''''''
                    If Val(txtpropina.Text) <> 0 Then
                        ' A tip is credited to PROPINACUENTA.
                        rsco = New ADODB.Recordset
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "PROPINACUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If rsco.EOF = False Then
                            If chkparafacturar.Checked = False Then
                                cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rsco.Fields("CUENTA").Value) & "','" & TextoSql(rsco.Fields("NOMBRECUENTA").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtpropina.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "')")  'contra 1010.1010.30 
                            End If
                        End If
                    End If


                    ''''''''''''''''''' VENTA DE CHEKE DIFERIDO ''''''''''''''''''''''
                    If formapagocheque <> 0 Then
                        ' Cheques are debited to the same cash account as cash, also with the
                        ' cash-flow type.
                        rsco = New ADODB.Recordset
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCAJACUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If rsco.EOF = False Then
                            If chkparafacturar.Checked = False Then
                                cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario,CUENTAFLUJO) values('" & TextoSql(rsco.Fields("CUENTA").Value) & "','" & TextoSql(rsco.Fields("NOMBRECUENTA").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtcheque.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "','" & TextoSql(txttipoflujo.Text) & "')")
                            End If
                        End If
                    End If


                    ''''''''''''''''''''' VENTA DE ANTICIPOS 13 octubre 2019

                    If Val(txtanticipo.Text) <> 0 Then
                        ' An applied advance is debited to FANTICIPOCLICUENTA.
                        rsco = New ADODB.Recordset
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FANTICIPOCLICUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If rsco.EOF = False Then
                            If chkparafacturar.Checked = False Then
                                cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rsco.Fields("CUENTA").Value) & "','" & TextoSql(rsco.Fields("NOMBRECUENTA").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txtanticipo.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "')") 'contra 1010.1010.30 
                            End If
                        End If
                    End If


                    ' VENTA POR TARJETAS DE CREDITO '''''''''''1010.XX.XX'''

                    If Trim(txtnombretarjeta.Text) <> "" Then


                        cuentatarjeta = ""

                        rsco = New ADODB.Recordset
                        ' The card amount is debited in full, rounded to two decimals, to the
                        ' account stored for the card in TARJETAS, with origin EGR; the card cost
                        ' computed above is not posted as a journal line.
                        rsco.Open("select CUENTA from TARJETAS where NOMBRE='" & TextoSql(txtnombretarjeta.Text) & "'", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If rsco.EOF = False Then
                            cuentatarjeta = rsco.Fields("cuenta").Value
                        End If
                        rsco.Close()

                        rsco = New ADODB.Recordset
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(cuentatarjeta) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If rsco.EOF = False Then

                            If chkparafacturar.Checked = False Then


                                cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario,CUENTAFLUJO) values('" & TextoSql(rsco.Fields("cuenta").Value) & "','" & TextoSql(rsco.Fields("nombrecuenta").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','EGR'," & Month(dtfecha.Value) & "," & Math.Round((Val(txtvalortarjeta.Text)), 2) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "','" & TextoSql(txttipoflujo.Text) & "')")

                            End If
                        End If

                    End If
                    rsco.Close()

                    ' Removes zero-valued journal lines, such as the discount leg when there is no
                    ' discount. The condition has no reference, so zero lines of any entry in the
                    ' table are deleted.
                    cncontable.Execute("delete from TRANSACCIONES WHERE VALOR=0")

                End If

            End If

            If FACELETRONICA = 1 Then

                ' Electronic invoicing: tipodeambiente 1 registers the document for the test
                ' environment, any other value for production. The access key from
                ' GENERARCLAVEACCESO is stored and later passed to the printing program.
                If tipodeambiente = "1" Then 'PRUEBAS
                    DESTINOAMBIENTEE = "Pruebas"

                Else  'PRODUCTIVO 2
                    DESTINOAMBIENTEE = "Produccion"

                End If
                nombrehistorial = GENERARCLAVEACCESO()
                If cmbtipodoc.Text = "FACTURA" Then
                    ''''''''''''''''''ELECTRONICA ''''''''''''''''''''
                    If Button1.Text = "Guardar" Then
                        ' Only a new invoice (caption Guardar) gets a Documentos_Electronicos row,
                        ' with every step flagged NO; getdate() is SQL Server syntax. The product
                        ' detail whose code matches lbl_codigo_detalle and whose text contains
                        ' lbl_detalle is tagged with this invoice.
                        cn.Execute("INSERT INTO Documentos_Electronicos(Ambiente,Fecha_registro,Tipo_documento,Numero_documento,Clave_acceso,Pdf_generado,Xml_generado,Xml_firmado,Xml_autorizado,Documentos_enviados_email,Documentos_subidos_ftp,Ultima_accion,Respuesta_SRI) VALUES ('" & TextoSql(DESTINOAMBIENTEE) & "',getdate(),'FACTURA','" & TextoSql(txtnumero.Text) & "','" & TextoSql(nombrehistorial) & "','NO','NO','NO','NO','NO','NO','','')")

                        cn.Execute("update productos_detalle set factura='" & TextoSql(txtnumero.Text) & "' where codigo='" & TextoSql(lbl_codigo_detalle.Text.Trim) & "' and detalle LIKE '%" & TextoSql(lbl_detalle.Text.Trim) & "%'")
                    End If

                End If
                ''''''''''''''''''''''''''''''

            End If

            ' Commits run main, kardex, accounting; they are separate transactions, so each one
            ' commits on its own.
            cn.CommitTrans()
            cnkardex.CommitTrans()
            cncontable.CommitTrans()
            transaccionabierta = False

            cn.Close()
            cnkardex.Close()
            cncontable.Close()
            ' The BIEN marker is saved only after all three commits.
            SaveSetting(NOMBREINFACO, "DATOS FACTURA" & EMPRESAACTUAL, "VERIFICADOR GRABADO", "BIEN")

            ' Runs on the committed data, outside the transactions.
            verificardescuadre1centavoarreglarventa(cmbtipodoc.Text, txtnumero.Text)

            ''' 29 enero se puede ver si hay costo mayor a venta
            If asientocosto = 1 Then
                ' Cost entries are made only when asientocosto is 1, outside the transactions, on
                ' fresh connections: for each distinct code of the saved detail,
                ' CalcularCostoProductos gives the cost, debited to FCVTACUENTA and credited to
                ' the item's inventory account under the same journal number. Invoices that billed
                ' delivery notes skip both lines, and an error here reaches the Catch with nothing
                ' to roll back.
                If cmbtipodoc.Text <> "PROFORMA" Then
                    ' VerificarCostoVsVenta returning 1 only warns; the sale is already committed.
                    If VerificarCostoVsVenta() = 1 Then
                        MsgBox("El Costo de Ventas es mayor a la venta, por favor verifique los costos de los productos de esta venta", MsgBoxStyle.Critical)
                    End If
                    ''
                    cn = New ADODB.Connection

                    cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                    cn.Open(NombreCONEXION & NombreBD & contraseñabd)

                    cncontable = New ADODB.Connection
                    cncontable.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                    cncontable.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

                    rsbuscaregreso = New ADODB.Recordset
                    rsbuscaregreso.Open("select DISTINCT CODIGO from " & TABLADETALLE & " where REFEGRESO='" & TextoSql(txtnumero.Text) & "'", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                    While rsbuscaregreso.EOF = False


                        ''' CALCULAR COSTO PROMEDIO DEL PRODUCTO PARA DESPUES GENERAR ASIENTO CON EL COSTEO PROMEDIO
                        CostoPromedioproducto = CalcularCostoProductos(txtnumero.Text, TABLADETALLE, rsbuscaregreso.Fields("CODIGO").Value)


                        ''' registro cobtable 
                        rsco = New ADODB.Recordset
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCVTACUENTA", "")) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If rsco.EOF = False Then
                            If verificarnotaentrega = 0 Then
                                cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rsco.Fields("cuenta").Value) & "','" & TextoSql(rsco.Fields("nombrecuenta").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','EGR'," & Month(dtfecha.Value) & "," & Math.Round((Val(CostoPromedioproducto)), 2) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "')")
                            End If
                        End If

                        ''' FIN registro cobtable 

                        ''' REGISTRO COSTO INVENATRIO ''''''''''''
                        cuentacobitem = cuentacontableBodega(CODIGOBODEGA)
                        ' The inventory account used is the one cuentacontableitem gives for the
                        ' product, since it is assigned after the warehouse account.
                        cuentacobitem = cuentacontableitem(rsbuscaregreso.Fields("codigo").Value)

                        rsco = New ADODB.Recordset
                        rsco.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSql(cuentacobitem) & "'", cncontable, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If rsco.EOF = False Then
                            If verificarnotaentrega = 0 Then

                                '''' haber inventario CTA 1.
                                cncontable.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSql(rsco.Fields("cuenta").Value) & "','" & TextoSql(rsco.Fields("nombrecuenta").Value) & "'," & NUMERODIARIO & ",1,'" & TextoSql(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSql(Mid(txtnombre.Text, 1, 35)) & "','" & PREFIJOT & TextoSql(txtnumero.Text) & "','EGR'," & Month(dtfecha.Value) & "," & Math.Round(Val(CostoPromedioproducto * -1), 2) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSql(usuario) & "')") 'contra 1010.1010.30 contado

                            End If
                        End If

                        rsbuscaregreso.MoveNext()
                    End While

                    cn.Close()
                    cncontable.Close()
                End If
            End If
            ''''''''''''''''''''''''''''


            If cmbtipodoc.Text <> "PROFORMA" Then
                If cmbtipodoc.Text <> "NENTREGA" Then
                    ' The balance check covers invoices and sales notes; a non-zero result from
                    ' VerAsientoCuadre sends an error report by mail and names the journal number.
                    If VerAsientoCuadre(NUMERODIARIO) <> 0 Then
                        GUARDARIMAGENERROR()
                        enviaramailERRORSISTEMA("C:\" & NOMBREINFACO & "\imagenes\ERRORSISTEMA.jpg", "descuadre en venta", "soporte@proveedor.example", "", "", "")
                        MsgBox("Diario ->" & NUMERODIARIO & " descuadrado revise las cuentas que esten bien configuradas")
                    End If
                End If
            End If

            If tipo = 0 Then
                NOMBREEVENTO = "REGISTRO"
            Else
                NOMBREEVENTO = "MODIFICADO"
            End If
            '''''''''''''''registro de caja '24 julio 2014

            If cmbtipodoc.Text <> "PROFORMA" Then
                If chkparafacturar.Checked = False Then
                    ' The cash register receives cash plus cheque as the amount, with cash and
                    ' cheque also passed separately and the event REGISTRO or MODIFICADO.
                    RegistrarCaja(DIRECTORIOACTUAL, DateValue(dtfecha.Value), Str(Now.Hour), txtnumero.Text, CMP, Val(txtcontado.Text) + Val(txtcheque.Text), 0, NOMBREEVENTO, Val(txtcontado.Text), Val(txtcheque.Text))
                End If
            End If

            If tipo = 1 Then
                MsgBox("Registro Actualizado", MsgBoxStyle.Information, "Ingreso")
            End If

            'REGISTRO FACTURA ELECTRONICA
            If FACELETRONICA = 1 Then


                If cmbtipodoc.Text = "FACTURA" Then

                    'pdf
                    If GetSetting(NOMBREINFACO, "PRODUCTO", "DESTINOIMPRESION", "Preguntar") = "Preguntar" Then
                        ' Destination Preguntar asks: Yes launches the external document program
                        ' for a PDF, No for a ticket, Cancel prints nothing; Pdf and Tck choose
                        ' without asking. Each call passes the access key, FACTURA, the number and
                        ' VARIABLEPDFMMFIRMAE with the current directory.
                        respimp = MsgBox("Imprimir Pdf SI, ticket NO", MsgBoxStyle.YesNoCancel)
                        If respimp = vbYes Then
                            Shell("C:\MMfirma-E\FE\Facturacion-E.exe PDF " & nombrehistorial & " FACTURA " & Trim(txtnumero.Text) & " " & VARIABLEPDFMMFIRMAE & DIRECTORIOACTUAL, AppWinStyle.MaximizedFocus)

                        End If

                        If respimp = vbNo Then
                            Shell("C:\MMfirma-E\FE\Facturacion-E.exe TCK " & nombrehistorial & " FACTURA " & Trim(txtnumero.Text) & " " & VARIABLEPDFMMFIRMAE & DIRECTORIOACTUAL, AppWinStyle.MaximizedFocus)
                        End If
                    Else
                        If GetSetting(NOMBREINFACO, "PRODUCTO", "DESTINOIMPRESION", "Preguntar") = "Pdf" Then
                            Shell("C:\MMfirma-E\FE\Facturacion-E.exe PDF " & nombrehistorial & " FACTURA " & Trim(txtnumero.Text) & " " & VARIABLEPDFMMFIRMAE & DIRECTORIOACTUAL, AppWinStyle.MaximizedFocus)
                        End If
                        If GetSetting(NOMBREINFACO, "PRODUCTO", "DESTINOIMPRESION", "Preguntar") = "Tck" Then
                            Shell("C:\MMfirma-E\FE\Facturacion-E.exe TCK " & nombrehistorial & " FACTURA " & Trim(txtnumero.Text) & " " & VARIABLEPDFMMFIRMAE & DIRECTORIOACTUAL, AppWinStyle.MaximizedFocus)
                        End If
                    End If

                Else

                    If cmbtipodoc.Text.Trim = "NENTREGA" Then
                        ' Delivery notes print Yes on the ticket printer through PD.Print and No
                        ' through frm_reporte_nentrega; other non-invoice types print only on
                        ' confirmation.
                        resp = MsgBox("SI imprime en la ticketera, NO imprime en el formato grande PDF, CANCELAR no imprime...", MsgBoxStyle.YesNoCancel)
                        If resp = vbYes Then
                            PD.Print()
                        End If
                        If resp = vbNo Then
                            frm_reporte_nentrega.lbl_nota_entrega.Text = txtnumero.Text
                            frm_reporte_nentrega.ShowDialog()
                        End If
                    Else
                        If MsgBox("IMPRIMIR " & cmbtipodoc.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then
                            ImprimirFacturas(txtnumero.Text, cmbtipodoc.Text)
                        End If
                    End If


                End If

            End If

            If FACELETRONICA = 0 Then

                ' Without electronic invoicing, delivery notes get the same three-way question;
                ' other types print directly unless DESTINOIMPRESION is Preguntar.
                If cmbtipodoc.Text.Trim = "NENTREGA" Then
                    resp = MsgBox("SI imprime en la ticketera, NO imprime en el formato grande PDF, CANCELAR no imprime...", MsgBoxStyle.YesNoCancel)
                    If resp = vbYes Then
                        PD.Print()
                    End If
                    If resp = vbNo Then
                        frm_reporte_nentrega.lbl_nota_entrega.Text = txtnumero.Text
                        frm_reporte_nentrega.ShowDialog()
                    End If
                Else
                    If GetSetting(NOMBREINFACO, "PRODUCTO", "DESTINOIMPRESION", "Preguntar") = "Preguntar" Then
                        If MsgBox("IMPRIMIR " & cmbtipodoc.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then
                            ImprimirFacturas(txtnumero.Text, cmbtipodoc.Text)
                        End If
                    Else
                        ImprimirFacturas(txtnumero.Text, cmbtipodoc.Text)
                    End If

                End If
            End If

            'GUIA DE REMISION '' 16 sept 2017
            If chkconguia.Checked Then

                If FACELETRONICA = 1 Then


                    If tipodeambiente = "1" Then 'PRUEBAS
                        DESTINOAMBIENTEE = "Pruebas"
                    Else  'PRODUCTIVO 2
                        DESTINOAMBIENTEE = "Produccion"
                    End If

                    ' The guide gets its own access key; its Documentos_Electronicos row is added
                    ' only on a new save, while the guide PDF is launched every time.
                    nombrehistorial = GENERARCLAVEACCESOGUIAREMISION()
                    If Button1.Text = "Guardar" Then
                        cn = New ADODB.Connection
                        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
                        cn.Execute("INSERT INTO Documentos_Electronicos(Ambiente,Fecha_registro,Tipo_documento,Numero_documento,Clave_acceso,Pdf_generado,Xml_generado,Xml_firmado,Xml_autorizado,Documentos_enviados_email,Documentos_subidos_ftp,Ultima_accion,Respuesta_SRI) VALUES ('" & TextoSql(DESTINOAMBIENTEE) & "',getdate(),'GUIA','" & TextoSql(txtnumguia.Text) & "','" & TextoSql(nombrehistorial) & "','NO','NO','NO','NO','NO','NO','','')")
                        cn.Close()
                    End If
                    Shell("C:\MMfirma-E\FE\Facturacion-E.exe PDF " & nombrehistorial & " GUIA " & Trim(txtnumguia.Text) & " " & VARIABLEPDFMMFIRMAE & DIRECTORIOACTUAL, AppWinStyle.MaximizedFocus)
                End If
            End If

            If cmbtipodoc.Text = "FACTURA" And chkconguia.Checked = True And FACELETRONICA = 0 Then
                If MsgBox("IMPRIMIR Guia Remision", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then
                    ' Without electronic invoicing, an invoice's guide prints through PrParametros
                    ' after the current directory is saved in the settings.
                    SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                    '' direccion comando shell que ejecutable 
                    Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPVGRE " & txtnumero.Text, AppWinStyle.NormalFocus)
                End If
            End If


            '''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'CONTABLE VISUAL DE LA FACTURA
            ImprimirAsientoContableCompraVenta(PREFIJOT, txtnumero.Text, 0)
            ' The item grid is cut back to its header plus one empty row, after the journal entry
            ' of this sale is shown by prefix and number.
            g.Rows = 2

            ' Every save that gets here is audited under VENTAS; a re-save also logs under
            ' INCONSISTENCIAS a changed total, a user different from the previous one, or a date
            ' other than today.
            RegistrarAuditoria(txtnumero.Text, "REGISTRO DE VENTA: " & cmbtipodoc.Text, "VENTAS", usuario)

            If Button1.Text = "Actualizar" Then
                If Val(txttotal.Text) <> Val(txttotalanterior.Text) Then
                    RegistrarAuditoria(txtnumero.Text, "VENTA DIF. VALOR ANTES DE ACTUALIZAR:" & txttotalanterior.Text & " ACTUAL:" & txttotal.Text, "INCONSISTENCIAS", usuario)
                End If
                If txtusuarioanterior.Text <> usuario Then
                    RegistrarAuditoria(txtnumero.Text, "VENTA DIF. USUARIO ANTES DE ACTUALIZAR:" & txtusuarioanterior.Text & " ACTUAL:" & usuario, "INCONSISTENCIAS", usuario)
                End If
                If DateValue(dtfecha.Value) <> DateValue(Now.Date) Then
                    RegistrarAuditoria(txtnumero.Text, "VENTA DIF. DIA PARA ACTUALIZAR", "INCONSISTENCIAS", usuario)
                End If
            End If
            'INICIAR TODO

            NuevaVenta()

        Catch
            ' Rolls back only while the transactions are open; errors from the post-commit steps
            ' skip it.
            If transaccionabierta Then
                cn.RollbackTrans()
                cnkardex.RollbackTrans()
                cncontable.RollbackTrans()
            End If

            RegistrarAuditoria(txtnumero.Text, "ERROR REGISTRA VENTA: " & cmbtipodoc.Text & " ERR:" & Mid(Err.Description, 1, 60), "VENTAS", usuario)
            ' An error with neither description nor source gets a generic message about characters
            ' not allowed in the database; otherwise the description and source are shown.
            If Err.Description & Err.Source = "" Then
                MsgBox("Error de insercion de caracter extraño en tabla  comillas simple, u otros no permitidos en la base")
            Else
                MsgBox(Err.Description & " >" & Err.Source, MsgBoxStyle.Critical, "Error")
            End If
            ' Each connection is closed only if still open, since some may already be closed when
            ' the error happens.
            If cn.State <> ObjectStateEnum.adStateClosed Then cn.Close()
            If cnkardex.State <> ObjectStateEnum.adStateClosed Then cnkardex.Close()
            If cncontable.State <> ObjectStateEnum.adStateClosed Then cncontable.Close()


        End Try


    End Sub

    ''' <summary>
    ''' Nothing and DBNull become an empty string; anything else is converted with CStr and each
    ''' single quote is doubled, so the text it's is written as it''s inside the quoted SQL literal.
    ''' </summary>
    Private Function TextoSql(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then
            Return ""
        End If
        Return CStr(valor).Replace("'", "''")
    End Function

End Class
