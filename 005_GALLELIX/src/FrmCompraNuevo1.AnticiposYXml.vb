' Handlers and helpers of a purchase-entry form. They reopen a processed purchase as a registered
' one, propose the next withholding number, check tax codes, look up card-payment receipts, apply
' supplier advances and fill the invoice header from an electronic-invoice XML file. The database
' routines each open their own client-side ADODB connection from the shared connection-string
' globals, run read-only forward-only queries and close the connection again. Text-box values
' reach SQL as parameters built by CrearConsultaParametrizada, while numeric values are
' concatenated after Val or as Long. F1 lookups depend on PresentarLista leaving the picked code
' in the shared CodigoSeleccionado.
Imports ADODB

Partial Public Class FrmCompraNuevo1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the purchase in the first selected grid cell back from its processed state to a
    ''' registered one through RegistroCompra, after checking its warehouse and state.
    ''' </summary>
    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        ' The document type selects the header table, the detail table and the tag passed to
        ' RegistroCompra; a type not listed keeps the FACTURA values set here.
        Dim Tabla1 As String = "ingresocab"
        Dim Tabla2 As String = "ingresodet"
        Dim T1 As String = "COMPRA"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                Tabla1 = "ingresocab"
                Tabla2 = "ingresodet"
                T1 = "COMPRA"
            Case "NVENTA"
                Tabla1 = "ingresonvcab"
                Tabla2 = "ingresonvdet"
                T1 = "COMPRANV"
            Case "NENTREGA"
                Tabla1 = "ingresonecab"
                Tabla2 = "ingresonedet"
                T1 = "COMPRANE"
            Case "LCOMPRA"
                Tabla1 = "lcompracab"
                Tabla2 = "lcompradet"
                T1 = "COMPRALC"
        End Select

        With DataGridView1
            Dim RegCo As adodb.Connection
            RegCo = New adodb.Connection
            RegCo.CursorLocation = adodb.CursorLocationEnum.adUseClient
            RegCo.Open(NombreCONEXION & NombreBD & contraseñabd)
            Dim ReclibroCompra As New adodb.Recordset
            ' Val turns the cell text into the numeric key, for example "125" into 125, and any
            ' non-numeric text into 0.
            ReclibroCompra.Open("select * from " & Tabla1 & " where refingreso=" & Val(.SelectedCells(0).Value.ToString) & "", RegCo, adodb.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Dim estado As String
            Dim fecha As Date
            If ReclibroCompra.EOF = False Then
                estado = ReclibroCompra.Fields("estado").Value
                fecha = ReclibroCompra.Fields("fecha").Value
                ' A purchase may only be reopened from the warehouse it was entered in, so the
                ' routine stops before any change when CODIGOBODEGA differs.
                If ReclibroCompra.Fields("bodegac").Value <> Trim(CODIGOBODEGA) Then
                    MsgBox("Error: Esta compra fue ingresada en la bodega " & ReclibroCompra.Fields("bodegac").Value & ", cambie de bodega para poder continuar", MsgBoxStyle.Information, "Información")
                    ReclibroCompra.Close()
                    RegCo.Close()
                    Exit Sub
                Else
                End If
                If ReclibroCompra.Fields("estado").Value = "ELIMINADO" Then
                    MsgBox("LA SITUACION DEL DOCUMENTO " & UCase(.SelectedCells(0).Value.ToString) & vbCrLf & " NO ES LA ADECUADA PARA REALIZAR ESTA ACCION", MsgBoxStyle.Information, "ERROR")
                    ReclibroCompra.Close()
                    RegCo.Close()
                    Exit Sub
                End If
            Else
                ' When no header row matches the number, the routine ends without a message.
                ReclibroCompra.Close()
                RegCo.Close()
                Exit Sub
            End If
            ' The connection is closed before the prompt, because RegistroCompra receives only the
            ' number, the date and the table names.
            ReclibroCompra.Close()
            RegCo.Close()
            ' Only a state outside REGISTRO, MODIFICADO and ELIMINADO (the processed state)
            ' reaches the confirmation and the call to RegistroCompra.
            Select Case estado
                Case "REGISTRO"
                    MsgBox("LA SITUACION DEL DOCUMENTO " & UCase(.SelectedCells(0).Value.ToString) & vbCrLf & " NO ES LA ADECUADA PARA REALIZAR ESTA ACCION", MsgBoxStyle.Information, "ERROR")
                Case "MODIFICADO"
                    MsgBox("LA SITUACION DEL DOCUMENTO " & UCase(.SelectedCells(0).Value.ToString) & vbCrLf & " NO ES LA ADECUADA PARA REALIZAR ESTA ACCION", MsgBoxStyle.Information, "ERROR")
                Case "ELIMINADO"
                    MsgBox("LA SITUACION DEL DOCUMENTO " & UCase(.SelectedCells(0).Value.ToString) & vbCrLf & " NO ES LA ADECUADA PARA REALIZAR ESTA ACCION", MsgBoxStyle.Information, "ERROR")
                Case Else
                    'si el estado esta en PROCESADO
                    If MsgBox("SE Cancelaran el estado procesado de compra" & vbCrLf & " DESEA ESTABLECER COMO REGISTRO AL DOCUMENTO: COMPRA " & .SelectedCells(0).Value.ToString & "   [S/N]", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.Yes Then
                        RegistroCompra(Val(.SelectedCells(0).Value.ToString), fecha, Tabla1, Tabla2, T1)
                        MsgBox("Registro", MsgBoxStyle.Information, "Información")
                        ' When the reopened purchase is the one loaded in the form (txtnumero),
                        ' Button1 and Button3 are disabled for it.
                        If Val(.SelectedCells(0).Value.ToString) = Val(txtnumero.Text) Then
                            Me.Button1.Enabled = False
                            Button3.Enabled = False
                        End If

                    End If

            End Select
        End With
    End Sub

    Private Sub cmbtipocompra_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbtipocompra.SelectedIndexChanged

    End Sub

    Private Sub txtcodsust_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodsust.TextChanged

    End Sub
    ''' <summary>
    ''' F1 offers the tipoflujo rows with tipoie='E' from the accounting database (NombreBDCON); the
    ''' field changes only when a code was actually picked.
    ''' </summary>
    Private Sub txttipoflujo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttipoflujo.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select cuenta,descripcion from tipoflujo where tipoie='E' order by cuenta", "CODIGO       |  CONCEPTO                                                                                   ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then
                txttipoflujo.Text = CodigoSeleccionado
            End If
        End If

    End Sub

    Private Sub txttipoflujo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttipoflujo.TextChanged

    End Sub

    Private Sub txttipopagosri_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttipopagosri.KeyDown
        If e.KeyCode = Keys.F1 Then

            ' Same F1 pattern as the flow-type field, but the list comes from tipospagosSRI in the
            ' main database.
            PresentarLista("select codigo,descripcion from tipospagosSRI order by codigo", "CODIGO   |  CONCEPTO                                                 ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txttipopagosri.Text = CodigoSeleccionado
            End If
        End If

    End Sub

    Private Sub txttipopagosri_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttipopagosri.TextChanged

    End Sub

    ''' <summary>
    ''' Proposes the withholding number, and only while the form is in Guardar mode, that is, while
    ''' entering a new document.
    ''' </summary>
    Sub NumeroRetencion()
        If Button1.Text <> "Guardar" Then
            Exit Sub
        End If
        'numero de retencion
        Dim RecRe As adodb.Recordset
        ' The emission point is read from the registry under DATOSBASICOS, with a key that varies
        ' with DIRECTORIOACTUAL.
        lblpuntoemisionretencion.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "")
        Establecerpuntoemisionbase()
        ' With all four withholding percentages at zero there is no withholding, so the number is
        ' 0; with 1 and 30 the sum is 31 and a number is computed.
        If (Val(txtporcrenta.Text) + Val(txtporciva.Text)) + Val(porcretrenta2.Text) + Val(porcretiva2.Text) = 0 Then
            txtnumret.Text = 0
        End If
        Dim regx2 As adodb.Connection
        regx2 = New adodb.Connection
        regx2.CursorLocation = adodb.CursorLocationEnum.adUseClient
        regx2.Open(NombreCONEXION & NombreBD & contraseñabd)
        RecRe = New Recordset
        ' If the current number already exists as an electronic RETENCION document, it is kept
        ' unchanged and no new number is computed.
        RecRe.Open(CrearConsultaParametrizada(regx2, "select * from Documentos_Electronicos where TIPO_DOCUMENTO='RETENCION' AND NUMERO_DOCUMENTO=?", txtnumret.Text), , CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If RecRe.EOF = False Then
            RecRe.Close()
            regx2.Close()
            Exit Sub
        End If
        RecRe.Close()

        RecRe = New Recordset
        ' Takes the highest NUMERACION for the emission point (default "001-001-") and adds one,
        ' so a maximum of 57 gives 58. A null maximum means the point has no rows; the user is
        ' told and the number is not changed.
        RecRe.Open(CrearConsultaParametrizada(regx2, "select max(NUMERACION) as maximo from PUNTOEMISION where TIPO='RET' AND punto_de_venta=?", GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-")), , CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If RecRe.EOF = False Then
            If IsDBNull(RecRe.Fields("maximo").Value) = True Then
                MsgBox("No existe este punto de emision")
            Else
                txtnumret.Text = RecRe.Fields("maximo").Value + 1
            End If

        Else
            txtnumret.Text = 1
        End If
        ' The zero rule is applied again after numbering, so a document without withholding always
        ' ends with 0 whatever the query produced.
        If (Val(txtporcrenta.Text) + Val(txtporciva.Text)) + Val(porcretrenta2.Text) + Val(porcretiva2.Text) = 0 Then
            txtnumret.Text = 0
        End If
        RecRe.Close()
        regx2.Close()

    End Sub
    ''' <summary>
    ''' Converts a discount amount into a percentage of the subtotal: 15 on a subtotal of 300 gives
    ''' 5. A cancelled or blank input counts as 0.
    ''' </summary>
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        Dim valor As Double
        Dim subtotal As Double = Val(InputBox("Ingrese la Cantidad de Descuento", "Calculo del descuento"))

        ' A zero subtotal exits before the division.
        If Val(txtsubtotal.Text) = 0 Then Exit Sub
        valor = (subtotal * 100) / Val(txtsubtotal.Text)
        txtdescuentoporc.Text = valor

    End Sub

    ''' <summary>
    ''' Returns "SI" only when both the withholding code and the support code are found in their
    ''' tables, and "NO" when either is missing.
    ''' </summary>
    Function verificarcodigosSRIexisten() As String
        Dim RET As String
        RET = "SI"
        Dim REGS As adodb.Connection
        REGS = New adodb.Connection
        REGS.CursorLocation = adodb.CursorLocationEnum.adUseClient
        REGS.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rsr As New adodb.Recordset
        rsr.Open(CrearConsultaParametrizada(REGS, "select * from TablaRetencionesRenta where codigo=?", txtcodret.Text), , adodb.CursorTypeEnum.adOpenForwardOnly, adodb.LockTypeEnum.adLockReadOnly)
        If rsr.EOF = True Then
            RET = "NO"
        End If
        rsr.Close()
        rsr = New Recordset
        rsr.Open(CrearConsultaParametrizada(REGS, "select * from TablaCodigosSustento where codigo=?", txtcodsust.Text), , CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If rsr.EOF = True Then
            RET = "NO"
        End If
        rsr.Close()
        REGS.Close()
        ' Delivery notes (NENTREGA) always pass, whatever the two lookups found.
        If cmbtipodoc.Text = "NENTREGA" Then RET = "SI"
        Return RET
    End Function

    ''' <summary>
    ''' F1 lists the distinct 15-character prefixes of the CBTAR transaction references, newest
    ''' first. Access uses MID, other databases use SUBSTRING.
    ''' </summary>
    Private Sub TXTNUMRECIBOTARJETA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXTNUMRECIBOTARJETA.KeyDown
        If e.KeyCode = Keys.F1 Then
            If TipoBase = "ACCESS" Then
                PresentarLista("SELECT DISTINCT MID(REFERENCIA,1,15) AS T1,FECHAREFERENCIA AS T2  FROM TRANSACCIONES WHERE  MID(REFERENCIA,1,5)  ='CBTAR' ORDER BY MID(REFERENCIA,1,15)  DESC", "NUM.            |FECHA               ", NombreBDCON, CONTRASEÑABDCON)
            Else
                PresentarLista("SELECT DISTINCT SUBSTRING(REFERENCIA,1,15) AS T1,FECHAREFERENCIA AS T2  FROM TRANSACCIONES WHERE  SUBSTRING(REFERENCIA,1,5)  ='CBTAR' ORDER BY SUBSTRING(REFERENCIA,1,15)  DESC", "NUM.            |FECHA               ", NombreBD, contraseñabd)
            End If

            If CodigoSeleccionado <> "" Then
                TXTNUMRECIBOTARJETA.Text = CodigoSeleccionado
                ' The shared selection is cleared so a later lookup cannot pick up this receipt by
                ' mistake.
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                Dim busc As String
                Dim numdia As Long
                busc = "CBTAR-"
                ' Mid from position 7 skips the six characters of "CBTAR-", so "CBTAR-000123"
                ' becomes "000123"; VerAsientoCompraVenta uses it with the prefix to find the
                ' journal number.
                numdia = VerAsientoCompraVenta(busc, Mid(TXTNUMRECIBOTARJETA.Text, 7, 20))
                Presentartarjetapagada(numdia)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Loads the supplier and the commission summary of a card-payment journal entry into the form,
    ''' after making sure a new purchase does not reuse the receipt.
    ''' </summary>
    Sub Presentartarjetapagada(ByVal diario As Long)
        Dim comision As Double
        Dim ComisionSiva As Double
        Dim ivacom As Double
        Dim regX As New adodb.Connection

        regX.CursorLocation = adodb.CursorLocationEnum.adUseClient
        regX.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' Only for new purchases: a receipt number already used by any ingresocab purchase that is
        ' not ELIMINADO is rejected, and the field is cleared.
        If Button1.Text = "Guardar" Then
            ' validamos que no se ingrese el mismo numero de recibo
            Dim RecIn As New adodb.Recordset
            RecIn.Open(CrearConsultaParametrizada(regX, "select * from INgresocab where numrecibotarjeta=? and estado<>'ELIMINADO'", TXTNUMRECIBOTARJETA.Text), , CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If RecIn.EOF = False Then
                MsgBox("Este numero de recibo ya esta ocupado en la compra " & RecIn.Fields("refingreso").Value)
                TXTNUMRECIBOTARJETA.Text = ""
                RecIn.Close()
                regX.Close()
                Exit Sub
            End If
            RecIn.Close()
        End If
        Dim RecAsT As New adodb.Recordset

        ' The supplier is the card issuer, found by joining egresocab.tarjetacred to
        ' tarjetas.nombre; PresentarProv then fills the supplier data from txtruc.
        RecAsT.Open("select ruc from egresocab cab,tarjetas tar where cab.tarjetacred=tar.nombre and  cab.numdiario=" & diario & "", regX, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If RecAsT.EOF = False Then
            txtruc.Text = RecAsT.Fields("ruc").Value
            PresentarProv()
        End If
        RecAsT.Close()

        Dim FECHA As String
        Dim NUMDOCUMENTO As String
        FECHA = ""
        NUMDOCUMENTO = ""
        RecAsT = New Recordset
        RecAsT.Open("select fechacobrotarjeta,numdocumento,comtarjetadig,comivadig from egresocab where numdiario=" & diario, regX, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        If RecAsT.EOF = False Then
            ' RecordCount is usable here because the connection uses a client-side cursor. Rows
            ' (10, 1.2) and (5, 0) give 10 with VAT, 5 without VAT and 1.2 of VAT.
            For ifor As Integer = 1 To RecAsT.RecordCount
                If RecAsT.Fields("comivadig").Value > 0 Then
                    comision = comision + RecAsT.Fields("comtarjetadig").Value
                    ivacom = ivacom + RecAsT.Fields("comivadig").Value
                Else
                    ComisionSiva = ComisionSiva + RecAsT.Fields("comtarjetadig").Value

                End If
                ' The date and document number shown are those of the last row read.
                FECHA = RecAsT.Fields("fechacobrotarjeta").Value
                NUMDOCUMENTO = RecAsT.Fields("numdocumento").Value
                RecAsT.MoveNext()
            Next
            MsgBox("Fecha " & FECHA & vbCrLf & _
               "Num Documento: " & NUMDOCUMENTO & vbCrLf & _
               "COMISION CON IVA: " & comision & vbCrLf & _
               "COMISION SIN IVA: " & ComisionSiva & vbCrLf & _
              "IVA: " & ivacom)
            txtconcepto.Text = "COMISION CON IVA: " & comision & " SIN IVA: " & ComisionSiva & " IVA: " & ivacom

        End If
        RecAsT.Close()
        regX.Close()

    End Sub

    Private Sub TXTNUMRECIBOTARJETA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXTNUMRECIBOTARJETA.Leave

    End Sub
    Private Sub TXTNUMRECIBOTARJETA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTNUMRECIBOTARJETA.TextChanged

    End Sub
    Function PresentarAnticipoProveedorPORNUMERO() As Double
        ' The advance fields are cleared first, so a cancel, an unknown number or a "No" leaves
        ' them empty and white.
        TXTANTICIPONUMERO.Text = ""
        txtanticipo.Text = ""
        txtanticipo.BackColor = Color.White

        Dim reg As New adodb.connection
        reg.CursorLocation = adodb.CursorLocationEnum.adUseClient
        reg.Open(NombreCONEXION & NombreBD & contraseñabd)
        txtanticipo.BackColor = Color.White
        Dim RecProAn As New adodb.Recordset
        Dim ENLISTAR As String
        ' Unapplied advances are those with an empty numfactura for the supplier in txtruc; they
        ' are listed as "number-> value" lines in the prompt.
        RecProAn.Open(CrearConsultaParametrizada(reg, "select NUMERO,valor from proveedoranticipos where numfactura='' and proveedor=?", txtruc.Text), , adodb.CursorTypeEnum.adOpenForwardOnly, adodb.LockTypeEnum.adLockReadOnly)
        Dim numero As Long
        Do While RecProAn.EOF = False
            ENLISTAR = ENLISTAR & RecProAn.Fields("numero").Value & "-> " & RecProAn.Fields("valor").Value & "," & vbCrLf
            RecProAn.MoveNext()
        Loop
        RecProAn.Close()
        ' A blank entry or a cancel gives 0 through Val.
        numero = Val(InputBox("Digite el numero de Anticipo que quiere aplicar " & vbCrLf & ENLISTAR))
        RecProAn = New Recordset
        RecProAn.Open(CrearConsultaParametrizada(reg, "select * from proveedoranticipos where numfactura='' and proveedor=? and numero=" & numero, txtruc.Text), , adodb.CursorTypeEnum.adOpenForwardOnly, adodb.LockTypeEnum.adLockReadOnly)
        If RecProAn.EOF = False Then
            ' Only on confirmation does the chosen advance go into TXTANTICIPONUMERO and
            ' txtanticipo, which turns yellow as a marker; callers read the result from these text
            ' boxes.
            If MsgBox("Este Proveedor tiene un Anticipo, desea presentar el Anticipo para aplicar a esta Factura? ", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Informacion") = MsgBoxResult.Yes Then
                TXTANTICIPONUMERO.Text = numero
                txtanticipo.Text = RecProAn.Fields("valor").Value
                txtanticipo.BackColor = Color.Yellow
            End If
        End If
        reg.Close()
    End Function
    ''' <summary>
    ''' Returns the value of the advance the user chooses for the supplier, or 0 when the supplier
    ''' has none or none is chosen.
    ''' </summary>
    Function PresentarAnticipoProveedor() As Double
        Dim reg As New adodb.connection
        reg.CursorLocation = adodb.CursorLocationEnum.adUseClient
        reg.Open(NombreCONEXION & NombreBD & contraseñabd)
        txtanticipo.BackColor = Color.White
        Dim anticipo As Double

        Dim RecProAn As New adodb.Recordset
        RecProAn.Open(CrearConsultaParametrizada(reg, "select sum(valor) as tvalor from proveedoranticipos where numfactura='' and proveedor=?", txtruc.Text), , adodb.CursorTypeEnum.adOpenForwardOnly, adodb.LockTypeEnum.adLockReadOnly)
        If RecProAn.EOF = False Then
            ' A null sum, when the supplier has no unapplied advances, counts as 0, and the
            ' selection prompt is skipped.
            If IIf(IsDBNull(RecProAn.Fields("tvalor").Value) = True, 0, RecProAn.Fields("tvalor").Value) <> 0 Then
                PresentarAnticipoProveedorPORNUMERO()
                ' The value comes from txtanticipo, which PresentarAnticipoProveedorPORNUMERO
                ' fills or leaves empty; Val turns empty into 0.
                anticipo = Val(txtanticipo.Text)


            End If


        End If
        RecProAn.Close()
        reg.Close()
        Return anticipo

    End Function
    'facturacion electronica
    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        ' Any failure, such as a missing tag or a date that does not parse, ends the handler
        ' silently; fields filled before the failure keep their new values.
        On Error GoTo err
        If filexml.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim archi As String
        archi = filexml.FileName
        If archi = "OpenFileDialog1" Then
            Exit Sub
        End If
        ' Each field is read with a separate call, so the file is read again for every tag.
        txtruc.Text = recuperarvalorcampoXML(archi, "ruc")
        ' PresentarProv runs right after txtruc is set so the supplier data follows the imported
        ' RUC.
        PresentarProv()
        txtautoriza.Text = recuperarvalorcampoXML(archi, "numeroAutorizacion")
        txtnum1.Text = recuperarvalorcampoXML(archi, "estab")
        txtnum2.Text = recuperarvalorcampoXML(archi, "ptoEmi")
        ' Val drops leading zeros, so "000000123" becomes 123.
        txtnum3.Text = Val(recuperarvalorcampoXML(archi, "secuencial"))
        dtfecha.Value = DateValue(recuperarvalorcampoXML(archi, "fechaEmision"))
        ' The supplier's legal name goes to the clipboard so the user can paste it where needed.
        Clipboard.Clear()
        Clipboard.SetText(recuperarvalorcampoXML(archi, "razonSocial"))
        Exit Sub
err:
    End Sub
    ''' <summary>
    ''' Returns the text between the first case-insensitive &lt;name&gt; and the first &lt;/name&gt;
    ''' found in the file. It works by text search, not XML parsing, so a tag with attributes or a
    ''' namespace prefix is not found.
    ''' </summary>
    Public Function recuperarvalorcampoXML(ByVal archivo As String, ByVal nombrecampo As String) As String
        On Error GoTo err
        Dim data As String
        data = leerdearchivotexto(archivo)
        Dim inicio As Long
        Dim Final As Long
        Dim nombre As String
        nombre = nombrecampo
        Dim LenNombre As Long
        ' Two extra characters for the angle brackets. For "ruc", LenNombre is 5; with "<ruc>" at
        ' 10 and "</ruc>" at 28, the value starts at 15 and has 28-10-5 = 13 characters.
        LenNombre = Len(nombre) + 2
        inicio = InStr(data, "<" & nombre & ">", CompareMethod.Text)
        Final = InStr(data, "</" & nombre & ">", CompareMethod.Text)
        Dim tamaño As Long
        tamaño = Final - inicio - LenNombre
        recuperarvalorcampoXML = Mid(data, inicio + LenNombre, tamaño)
        Exit Function
' When the closing tag is missing, the length goes negative and Mid raises an error, which leads
' here; the function then returns Nothing.
err:
        MsgBox("El formato de xml no es el estandar usado en INFACO, imposible recuperar datos")

    End Function
    ''' <summary>
    ''' Reads the whole file into one string and closes the reader before returning.
    ''' </summary>
    Public Function leerdearchivotexto(ByVal archivo As String) As String
        Dim archi As String
        archi = archivo
        Dim severidad As System.IO.StreamReader
        severidad = New System.IO.StreamReader(archi)
        leerdearchivotexto = severidad.ReadToEnd
        severidad.Close()
    End Function

    Private Sub txthasta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txthasta.TextChanged

    End Sub
    Private Sub txtnumfactbusq_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnumfactbusq.TextChanged

    End Sub

    Private Sub TXTICE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTICE.TextChanged
        ' A change to the ICE amount recalculates the document totals.
        Totales()
    End Sub

    Private Sub txtnum1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnum1.KeyPress
        ' Only digits and Backspace are accepted; any other typed character is discarded by
        ' setting Handled.
        If Char.IsNumber(e.KeyChar) = False Then
            If e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtnum1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnum1.TextChanged

    End Sub

    Private Sub txtnum2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnum2.KeyPress
        ' Same digit-only filter as the first number field.
        If Char.IsNumber(e.KeyChar) = False Then
            If e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtnum2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnum2.TextChanged

    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        ' Opens the emission-point tool form, non-modally.
        FrmHerrPuntoEmision.Show()
    End Sub

    ''' <summary>
    ''' Builds an ADODB Command whose "?" placeholders are filled in the order of valores. Callers
    ''' pass it as the Recordset source with no connection argument, because the command carries its
    ''' connection.
    ''' </summary>
    Private Function CrearConsultaParametrizada(ByVal conexion As adodb.Connection, ByVal consulta As String, ByVal ParamArray valores() As String) As adodb.Command
        Dim comando As New adodb.Command
        comando.ActiveConnection = conexion
        comando.CommandText = consulta
        For Each valor As String In valores
            ' Each value is an input adVarWChar sized to its own length, with a minimum of 1 so an
            ' empty string still gets a valid size.
            comando.Parameters.Append(comando.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(Len(valor), 1), valor))
        Next
        Return comando
    End Function

End Class
