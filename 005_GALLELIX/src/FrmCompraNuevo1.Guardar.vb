' Saves a purchase document entered on the form into a main database, either as a new record or as
' a replacement for an existing one, with a kardex connection and an accounting database opened
' alongside. GuardarCompra first runs a long chain of checks against the form, the grid g and
' lookup tables, and any failed check ends the save with a message. The chosen document type then
' selects the header, detail and supplier ledger tables and the journal reference prefix. Inside
' one transaction per connection it writes the supplier ledger, retention voucher, header, detail
' lines and journal postings, then commits, checks the journal balance and offers printing.
' TextoSQL doubles single quotes in most text values spliced into the SQL.
Imports ADODB
Imports itextsharp.text.xml
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmCompraNuevo1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With tipo 0 the purchase number comes from NumeroCompra and the numbering counters are
    ''' advanced. With tipo 1 the rows stored under the current txtnumero are deleted and written
    ''' again, and the header ends with estado MODIFICADO. No statement in this method writes to a
    ''' database before the transactions begin, but an early exit can still leave registry settings
    ''' that were saved during validation.
    ''' </summary>
    Public Sub GuardarCompra(ByVal tipo As Long)
        '0 es nuevo y 1 modificado
        Dim cn1, cn2, cn3, cn4, cn5, cn6, cn33 As ADODB.Connection
        ' These recordsets are reused for many successive queries; ccCEH in particular is reopened
        ' for each lookup against whichever connection is current at that point.
        Dim ccCEH, CE3, CEB, CD, bb3 As ADODB.Recordset
        Dim cuenta, tabla, tabla2, ctaprov, tz, doccompra, seriee, bienserv, bienserv2, seriecomr As String
        Dim cuentaprov As Object
        Dim y As Long
        Dim filabodega, e As Object
        Dim totalapagar, sumapagos As Double
        Dim contado, credito, cheque, numcheque, transporte, valorret As Object
        Dim numretiva, numrentaiva As Double
        Dim numreteu, secue As Long
        Dim numdiario As Long
        Dim claveaccreten, aretener As String

        ' Purchases whose total is 1000 or more must carry an SRI payment form code. Val reads
        ' only the leading numeric part of the text, so an empty total counts as 0 and passes this
        ' check.
        If Val(txttotal.Text) >= 1000 And Me.txttipopagosri.Text = "" Then
            MsgBox("Ingrese forma de pago")
            Exit Sub
        End If
        If Trim(txtcodret.Text) <> "" Then
            ' Identical first and second retention codes only raise a warning; answering No
            ' cancels the save.
            If txtcodret.Text = txtcodret2.Text Then
                If MsgBox("Precaucion: El codigo de retencion es el mismo para la segunda retencion, continuar s/n?", vbCritical + vbYesNo) = vbNo Then
                    Exit Sub
                End If
            End If

        End If
        ' When both first-pair percentages are zero but a retention number is already filled in, a
        ' modification (tipo 1) is refused; a new purchase in the same state continues.
        If Val(txtporciva.Text) = 0 And Val(Me.txtporcrenta.Text) = 0 And Val(Me.txtnumret.Text) > 0 Then
            If tipo = 1 Then
                MsgBox("Ya se ha generado la retencion en 0 imposible actualizar la compra")
                Exit Sub
            End If
        End If
        If Val(txtporciva.Text) + Val(Me.txtporcrenta.Text) + Val(porcretrenta2.Text) + Val(porcretiva2.Text) <> 0 Then
            ' The emission point shown comes from the registry key CNUMEROSERIERET suffixed with
            ' DIRECTORIOACTUAL, with 001-001- as fallback, so each working directory can have its
            ' own point. The same key is read again for the PUNTOEMISION lookup and for the
            ' counter update.
            If MsgBox("Se generara la retencion con el punto de emision " + GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-") + " desea continuar s/n", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If
        Dim tc, numfac, clavecomo As String
        ' tc is a suffix for the electronic retention document type: -LC for LCOMPRA, -NV for
        ' NVENTA, and unset for other types. An unset value concatenates as an empty string, which
        ' gives plain RETENCION.
        If Me.cmbtipodoc.Text = "LCOMPRA" Then tc = "-LC"
        If Me.cmbtipodoc.Text = "NVENTA" Then tc = "-NV"
        ' The payment term is compared numerically, so 1000 days is accepted and 1001 is refused.
        If Val(Me.cmbplazo.Text) > 1000 Then
            MsgBox("El plazo de la factura no puede ser mayor a 1000 dias")
            Exit Sub
        End If
        ' verificarmesaniobloqueo returns 1 when the month and year of the document date are
        ' locked.
        If verificarmesaniobloqueo(Month(Me.dtfecha.Value), Year(Me.dtfecha.Value)) = 1 Then MsgBox("Este mes esta bloqueado por seguridad, imposible continuar") : Exit Sub
        ' Only FACTURA requires a nonzero IVA rate; the other document types may be saved at 0%.
        If Val(txtivaporc.Text) = 0 And Me.cmbtipodoc.Text = "FACTURA" Then
            MsgBox("El casillero de porcentaje de IVA no puede ser 0%, imposible continuar", MsgBoxStyle.Critical)
            Exit Sub
        End If
        GUARDARIMAGENERROR()
        ''verificar codigos
        For filasproducto = 1 To g.Rows - 1
            ' Grid row 0 is the header, so data rows run from 1 to g.Rows - 1; column 1 holds the
            ' product code checked here.
            If Trim(g.TextMatrix(filasproducto, 1)) = "" Then MsgBox("Hay codigos con espacio en blanco imposible continuar...") : Exit Sub
        Next
        ' Only the length of the first two number segments is checked, not their content: 12 fails
        ' and 001 passes.
        If Len(Me.txtnum1.Text) < 3 Then MsgBox("Tiene que ser de 3 digitos el casillero", MsgBoxStyle.Critical) : txtnum1.Focus() : Exit Sub
        If Len(Me.txtnum2.Text) < 3 Then MsgBox("Tiene que ser de 3 digitos el casillero", MsgBoxStyle.Critical) : txtnum2.Focus() : Exit Sub

        ' ValidaCIRuc returning 0 marks an invalid identification, which the user may still
        ' accept.
        If ValidaCIRuc(txtruc.Text) = 0 Then
            If MsgBox("RUC/CI mal ingresado, desea continuar", vbCritical + vbYesNo, "Informacion") = vbNo Then Exit Sub
        End If

        If Me.cmbtipodoc.Text = "LCOMPRA" Then
            ' A liquidacion de compra is refused when the identification is 13 characters long,
            ' the length this check treats as a RUC.
            If Len(txtruc.Text) = 13 Then
                MsgBox("No se puede registrar unaliquidacion de compra con RUC,imposible continuar")
                Exit Sub
            End If
        End If
        ' Only the date parts are compared, so a later time on the same day does not trigger the
        ' warning.
        If DateValue(dtfecha.Value) > DateValue(Now.Date) Then
            If MsgBox("La fecha de registro es posterior a la fecha actual del sistema, desea continuar", MsgBoxStyle.YesNo) = vbNo Then
                Exit Sub
            End If
        End If
        ' The five checks below compare the first IVA retention percentage with the goods/services
        ' option. Values of 10 and 30 warn when servicio is chosen, and values of 20, 70 and 100
        ' warn when bien is chosen. These are warnings only; answering Yes keeps the combination.
        If Val(Me.txtporciva.Text) = 10 And optionservicio.Checked = True Then
            If MsgBox("EL PORCENTAJE " & Me.txtporciva.Text & "% ES PARA BIENES CONTINUAR S/N", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If
        If Val(Me.txtporciva.Text) = 30 And optionservicio.Checked = True Then
            If MsgBox("EL PORCENTAJE " & Me.txtporciva.Text & "% ES PARA BIENES CONTINUAR S/N", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If
        If Val(Me.txtporciva.Text) = 20 And optionbien.Checked = True Then
            If MsgBox("EL PORCENTAJE " & Me.txtporciva.Text & "% ES PARA SERVICIOS CONTINUAR S/N", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If
        If Val(Me.txtporciva.Text) = 70 And optionbien.Checked = True Then
            If MsgBox("EL PORCENTAJE " & Me.txtporciva.Text & "% ES PARA SERVICIOS CONTINUAR S/N", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If
        If Val(Me.txtporciva.Text) = 100 And optionbien.Checked = True Then
            If MsgBox("EL PORCENTAJE " & Me.txtporciva.Text & "% ES PARA SERVICIOS CONTINUAR S/N", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If


        ' These are the same warnings, applied to the second IVA retention percentage and its own
        ' goods/services option pair.
        If Val(porcretiva2.Text) = 10 And optionservicio2.Checked = True Then
            If MsgBox("EL PORCENTAJE " & porcretiva2.Text & "% ES PARA BIENES CONTINUAR S/N", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If
        If Val(porcretiva2.Text) = 30 And optionservicio2.Checked = True Then
            If MsgBox("EL PORCENTAJE " & porcretiva2.Text & "% ES PARA BIENES CONTINUAR S/N", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If
        If Val(porcretiva2.Text) = 20 And optionbien2.Checked = True Then
            If MsgBox("EL PORCENTAJE " & porcretiva2.Text & "% ES PARA SERVICIOS CONTINUAR S/N", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If
        If Val(porcretiva2.Text) = 70 And optionbien2.Checked = True Then
            If MsgBox("EL PORCENTAJE " & porcretiva2.Text & "% ES PARA SERVICIOS CONTINUAR S/N", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If
        If Val(porcretiva2.Text) = 100 And optionbien2.Checked = True Then
            If MsgBox("EL PORCENTAJE " & porcretiva2.Text & "% ES PARA SERVICIOS CONTINUAR S/N", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If
        If Me.cmbtipodoc.Text <> "NENTREGA" Then
            ' Every document type except NENTREGA needs an authorization number.
            If Trim(Me.txtautoriza.Text) = "" Then MsgBox("Ingrese un numero de autorizacion") : Exit Sub
        End If
        ' verificarcodigosSRIexisten returns the string NO when a sustento or retention code is
        ' not found.
        If verificarcodigosSRIexisten() = "NO" Then
            MsgBox("No existe el codigo de retencion, codigo de sustento, escoja bien", vbCritical)

            Exit Sub
        End If
        If Val(txttotal.Text) >= 1000 And Trim(Me.txttipopagosri.Text) = "" Then MsgBox("Esta compra es mayor a $1000 Ingrese el tipo de Pago") : Me.txttipopagosri.Focus() : Exit Sub
        Call Establecerctagastos(Me.cmbtipocompra.Text, Me.cmbtipodoc.Text)
        ' gastocuenta12 and gastocuenta0 are read right after the Establecerctagastos call. Grid
        ' rows with no account in column 10 get gastocuenta12 when column 7 is * and gastocuenta0
        ' otherwise, while rows that already have an account keep it.
        For y = 1 To g.Rows - 1
            If g.TextMatrix(y, 10) = "" Then
                If g.TextMatrix(y, 7) = "*" Then
                    g.TextMatrix(y, 10) = gastocuenta12
                Else
                    g.TextMatrix(y, 10) = gastocuenta0
                End If

            End If
        Next

        ' VerSiExisteCodigo returning 1 stops the save.
        If VerSiExisteCodigo() = 1 Then Exit Sub


        ''''VERIFICAR SI EXISTE LA CUENTA
        cn3 = New ADODB.Connection
        cn3.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn3.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        ' Every grid account in column 10, including the defaults just filled in, must exist in
        ' CUENTAS of NombreBDCON, the database the journal is written to later. The first missing
        ' account closes the recordset and connection and ends the save.
        For y = 1 To g.Rows - 1
            CE3 = New ADODB.Recordset
            CE3.Open("select * from CUENTAS where CUENTA='" & TextoSQL(g.TextMatrix(y, 10)) & "'", cn3, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If CE3.EOF = True Then
                CE3.Close()
                cn3.Close()
                MsgBox("No existe esta cuenta, escoja cuenta correcta")
                Exit Sub
            End If
            CE3.Close()
        Next
        cn3.Close()

        ' A second confirmation is asked when the first retention pair is nonzero; it comes after
        ' the emission point question above.
        If Val(Me.txtporciva.Text) + Val(Me.txtporcrenta.Text) <> 0 Then

            If MsgBox("Esta compra se va aplicar retencion,desea continuar", vbYesNo) = vbNo Then Exit Sub
        End If

        cn6 = New ADODB.Connection
        cn6.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn6.Open(NombreCONEXION & NombreBD & contraseñabd)
        If Me.cmbtipodoc.Text = "FACTURA" Then
            ccCEH = New ADODB.Recordset
            ' TOP 1 with ORDER BY REFINGRESO DESC yields the highest-numbered non-deleted FACTURA
            ' header. If its SERIERET differs from the emission point label, the user is warned
            ' and may cancel.
            ccCEH.Open("select TOP 1 * from INGRESOCAB where ESTADO<>'ELIMINADO' ORDER BY REFINGRESO DESC", cn6, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If ccCEH.EOF = False Then
                If ccCEH("SERIERET").Value <> lblpuntoemisionretencion.Text Then
                    If MsgBox("El anterior registro ingresado tenia un punto de emision " & ccCEH("serieret").Value & ", continuar de todos modos ?", vbCritical + vbYesNo) = vbNo Then
                        ccCEH.Close()
                        cn6.Close()
                        Exit Sub
                    End If
                End If
            End If
            ccCEH.Close()
        End If
        If Val(txtporciva.Text) + Val(txtporcrenta.Text) + Val(porcretrenta2.Text) + Val(porcretiva2.Text) <> 0 Then
            aretener = "NO"
            ' aretener becomes SI when an electronic RETENCION document with this retention number
            ' already exists. Inside the transaction, that value keeps a second
            ' Documentos_Electronicos row for the same number from being inserted.
            If Me.cmbtipodoc.Text = "FACTURA" Or Me.cmbtipodoc.Text = "LCOMPRA" Or Me.cmbtipodoc.Text = "NVENTA" Then
                ccCEH = New ADODB.Recordset
                ccCEH.Open("select * from Documentos_Electronicos where TIPO_DOCUMENTO='RETENCION' AND NUMERO_DOCUMENTO='" & TextoSQL(txtnumret.Text) & "'", cn6, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If ccCEH.EOF = False Then aretener = "SI"
                ccCEH.Close()
            End If
        End If
        If Val(txtporcrenta.Text) <> 0 Then
            ccCEH = New ADODB.Recordset
            ' The renta percentage must map to an account in compracuentaretrenta, and without a
            ' mapping the save stops. The account is stored in the registry key CRETCUENTA, which
            ' the posting for the first renta retention reads back later.
            ccCEH.Open("select * from compracuentaretrenta where porcentaje=" & Val(txtporcrenta.Text) & "", cn6, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If ccCEH.EOF = False Then
                SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CRETCUENTA", ccCEH("cuenta").Value)
            Else
                MsgBox("No se ha definido la cuenta para el porcentaje renta, lo sentimos pero es imposible continuar, primero configure los porcentajes con sus respectivas cuentas", MsgBoxStyle.Critical, "Informacion")
                ccCEH.Close()
                cn6.Close()
                txtporcrenta.Focus()
                Exit Sub
            End If
            ccCEH.Close()
        End If
        If Val(porcretiva2.Text) <> 0 Then
            ccCEH = New ADODB.Recordset
            ' The second IVA retention percentage must also have a row in compracuentaretiva. Its
            ' account is saved to the registry only later, during the posting.
            ccCEH.Open("select * from compracuentaretiva where porcentaje=" & Val(porcretiva2.Text) & "", cn6, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If ccCEH.EOF = True Then
                MsgBox("No se ha definido la cuenta para el porcentaje renta, lo sentimos pero es imposible continuar, primero configure los porcentajes con sus respectivas cuentas", MsgBoxStyle.Critical, "Informacion")
                ccCEH.Close()
                cn6.Close()
                porcretiva2.Focus()
                Exit Sub
            End If
            ccCEH.Close()
        End If
        If Val(txtporciva.Text) <> 0 Then
            ccCEH = New ADODB.Recordset
            ' This is the same mapping for the first IVA retention percentage; its account is
            ' stored in CCNECUENTA for the IVA retention posting.
            ccCEH.Open("select * from compracuentaretiva where porcentaje=" & Val(txtporciva.Text) & "", cn6, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If ccCEH.EOF = False Then
                SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CCNECUENTA", ccCEH("cuenta").Value)
            Else
                MsgBox("No se ha definido la cuenta para el porcentaje IVA, lo sentimos pero es imposible continuar, primero configure los porcentajes con sus respectivas cuentas", MsgBoxStyle.Critical, "Informacion")
                ccCEH.Close()
                cn6.Close()
                txtporciva.Focus()
                Exit Sub
            End If
            ccCEH.Close()
        End If
        cn6.Close()
        ' Totales runs before the payment sums, totals and grid values are read for saving.
        Totales()
        For y = 1 To g.Rows - 1
            ' An empty unit becomes UNID and a zero in column 9 becomes 1, so every saved detail
            ' row has a unit and a nonzero unid value.
            If Trim(g.TextMatrix(y, 8)) = "" Then g.TextMatrix(y, 8) = "UNID"
            If Val(g.TextMatrix(y, 9)) = 0 Then g.TextMatrix(y, 9) = 1
        Next
        doccompra = "COMPRA"
        tabla = "ingresocab"
        tabla2 = "ingresodet"
        ctaprov = "proveedorcuenta"
        tz = "CC-"
        ' The document type selects the NUMERACION document name, the header and detail tables,
        ' the supplier ledger table and the journal reference prefix; unlisted types keep the
        ' FACTURA defaults set above. For example, NVENTA number 45 writes to ingresonvcab and
        ' ingresonvdet and posts with reference CCNV-45.
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                doccompra = "COMPRA"
                tabla = "ingresocab"
                tabla2 = "ingresodet"
                ctaprov = "proveedorcuenta"
                tz = "CC-"
            Case "NVENTA"
                doccompra = "COMPRANV"
                tabla = "ingresonvcab"
                tabla2 = "ingresonvdet"
                ctaprov = "proveedorcuentanv"
                tz = "CCNV-"
            Case "NENTREGA"
                doccompra = "COMPRANE"
                tabla = "ingresonecab"
                tabla2 = "ingresonedet"
                ctaprov = "proveedorcuentane"
                tz = "CCNE-"
            Case "LCOMPRA"
                doccompra = "COMPRALC"
                tabla = "lcompracab"
                tabla2 = "lcompradet"
                ctaprov = "proveedorcuentalc"
                tz = "CCLC-"
        End Select
        Call Establecerctagastos(Me.cmbtipocompra.Text, Me.cmbtipodoc.Text)

        ''''VALOR A REDISTRIBUIR EN CONTADO, CREDITO O CHEQUE PARA EL PAGO
        sumapagos = Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text) + Val(txtanticipo.Text)
        ' Payments (cash, credit, cheque and advance) must equal the total minus all four
        ' retention values, compared at two decimals. For instance, a total of 112 with retentions
        ' of 1 and 3 leaves 108, so cash 50 plus credit 58 passes while cash 50 plus credit 57 is
        ' rejected.
        totalapagar = Val(txttotal.Text) - (Val(txtvalorretrenta.Text) + Val(txtvalorretiva.Text) + Val(valorretrta2.Text) + Val(valorretiva2.Text))
        If Math.Round(sumapagos, 2) <> Math.Round(totalapagar, 2) Then
            MsgBox("El valor a redistribuir en contado, credito o cheque para el pago es diferente tiene que ser igual a " & totalapagar, MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If
        ' B is the default when neither option is checked; the letters are saved as bienoservicio
        ' and bienoservicio2.
        bienserv = "B"
        If optionbien.Checked Then bienserv = "B"
        If optionservicio.Checked Then bienserv = "S"
        bienserv2 = "B"
        If optionbien2.Checked Then bienserv2 = "B"
        If optionservicio2.Checked Then bienserv2 = "S"
        ' numfac joins the three segments with dashes, so 001, 002 and 000123 give 001-002-000123.
        ' It keys the duplicate check, the ledger, the header and the retention rows.
        numfac = txtnum1.Text & "-" & txtnum2.Text & "-" & txtnum3.Text
        If Me.cmbtipodoc.Text = "FACTURA" Then
            If tipo = 0 Then
                ' VerificaRetencion returning 1 stops a new FACTURA; modifications skip this
                ' check.
                If VerificaRetencion() = 1 Then Exit Sub
            End If
        End If
        ' A retention authorization setting for the current directory is required for every save,
        ' whether or not a retention applies.
        If GetSetting(NOMBREINFACO, "DATOSBASICOS", "CAUTORIZACIONRET" & DIRECTORIOACTUAL, "") = "" Then
            MsgBox("El numero autorizacion de retencion no esta definido, ingrese en menu Herramientas->Configuraciones Ficha compras", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If
        If Me.cmbtipodoc.Text <> "NENTREGA" Then
            If txtcodsust.Text = "" Then
                MsgBox("Ingrese codigo de sustento", MsgBoxStyle.Critical, "Informacion")
                txtcodsust.Focus()
                Exit Sub
            End If
            If txtcodret.Text = "" Then
                MsgBox("Ingrese codigo de retencion", MsgBoxStyle.Critical, "Informacion")
                txtcodret.Focus()
                Exit Sub
            End If
            ' With all four percentages at zero the retention number is cleared, so no retention
            ' voucher is written and the header stores 0 as numeroretencion.
            If Val(txtporciva.Text) + Val(txtporcrenta.Text) + Val(porcretrenta2.Text) + Val(porcretiva2.Text) = 0 Then txtnumret.Text = ""
            ' A nonzero first-pair renta or IVA percentage needs both a retention number and a
            ' retention code.
            If Val(txtporcrenta.Text) <> 0 And Val(txtnumret.Text) = 0 Then
                MsgBox("Imposible continuar: Ingrese el numero de retencion", MsgBoxStyle.Critical, "Información")
                txtnumret.Focus()
                Exit Sub
            End If
            If Val(txtporciva.Text) <> 0 And Val(txtnumret.Text) = 0 Then
                MsgBox("Imposible continuar: Ingrese el numero de retencion", MsgBoxStyle.Critical, "Información")
                txtnumret.Focus()
                Exit Sub
            End If
            If Val(txtporcrenta.Text) <> 0 And Trim(txtcodret.Text) = "" Then
                MsgBox("Imposible continuar: Ingrese el codigo de retencion", MsgBoxStyle.Critical, "Información")
                txtcodret.Focus()
                Exit Sub
            End If
            If Val(txtporciva.Text) <> 0 And Trim(txtcodret.Text) = "" Then
                MsgBox("Imposible continuar: Ingrese el codigo de retencion", MsgBoxStyle.Critical, "Información")
                txtcodret.Focus()
                Exit Sub
            End If
        End If
        cn1 = New ADODB.Connection
        cn1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn1.Open(NombreCONEXION & NombreBD & contraseñabd)
        If tipo = 0 Then
            CD = New ADODB.Recordset
            ' A new purchase is a duplicate when a non-deleted header in the same table has the
            ' same supplier and invoice number; modifications skip this check.
            CD.Open("select * from " & tabla & " where estado<>'ELIMINADO' and proveedor='" & TextoSQL(txtruc.Text) & "' and facturaproveedor='" & TextoSQL(Trim(numfac)) & "';", cn1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If CD.EOF = False Then
                MsgBox("Ya se ha ingresado la Factura Imposible continuar", MsgBoxStyle.Critical, "REGISTRO INVALIDO")
                CD.Close()
                cn1.Close()
                Exit Sub
            End If
            CD.Close()
        End If
        cn1.Close()
        '''''''''''''''VALIDAR QUE COTNINUE CON BODEGA
        cn1 = New ADODB.Connection
        cn1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn1.Open(NombreCONEXION & NombreBD & contraseñabd)
        For filabodega = 1 To g.Rows - 1
            CD = New ADODB.Recordset
            ' Column 0 of each row is a warehouse code that must exist in bodegas. On failure the
            ' grid cursor moves to that row and column so the user lands on it.
            CD.Open("select * from bodegas where codigo='" & TextoSQL(g.TextMatrix(filabodega, 0)) & "';", cn1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If CD.EOF = True Then
                g.Row = filabodega
                g.Col = 0
                MsgBox("no existe bodega ->[ " & g.TextMatrix(filabodega, 0) & " ]", MsgBoxStyle.Information, "Informacion")
                g.Focus()
                CD.Close()
                cn1.Close()
                Exit Sub
            End If
            CD.Close()
        Next
        cn1.Close()

        ' A grid holding only the header and one row with no code means no product was entered.
        If g.Rows = 2 And Trim(g.TextMatrix(1, 1)) = "" Then MsgBox("Ingrese por lo menos un producto", MsgBoxStyle.Information, "Información") : Exit Sub
        If Trim(Me.txtnum1.Text) = "" Or Trim(Me.txtnum2.Text) = "" Or Trim(Me.txtnum3.Text) = "" Then MsgBox("Ingrese numero de Factura de compra", MsgBoxStyle.Information, "INFORMACION") : Me.txtnum3.Focus() : Exit Sub
        If Val(txtdescuentoporc.Text) > 100 Then MsgBox("Descuento no debe ser mayor a 100%", MsgBoxStyle.Information, "INFORMACION") : Me.txtdescuentoporc.Focus() : Exit Sub
        If Val(txtivaporc.Text) > 100 Then MsgBox("IVA no debe ser mayor a 100%", MsgBoxStyle.Information, "INFORMACION") : Me.txtivaporc.Focus() : Exit Sub
        ' VerificarCierre returning 1 marks the fiscal year of the document date as closed.
        If VerificarCierre(Year(DateValue(dtfecha.Value))) = 1 Then MsgBox("Este año esta cerrado, IMPOSIBLE CONTINUAR", MsgBoxStyle.Information, "INFORMACION") : Exit Sub
        ' A zero total or an empty RUC exits without a message and only moves the focus.
        If Val(Me.txttotal.Text) = 0 Then g.Focus() : Exit Sub
        If Trim(Me.txtruc.Text) = "" Then Me.txtruc.Focus() : Exit Sub

        cuenta = ""
        ''''''VERIFICAR NUMERO DE FACTURA REPETIDO
        cn5 = New ADODB.Connection
        cn5.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn5.Open(NombreCONEXION & NombreBD & contraseñabd)
        If tipo = 0 Then
            ccCEH = New ADODB.Recordset
            ' For a new purchase, the number in txtnumero must not already exist in the header
            ' table. This check uses the value as it stands before NumeroCompra is called below.
            ccCEH.Open("select * from " & tabla & " where refingreso=" & Val(Me.txtnumero.Text), cn5, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If ccCEH.EOF = False Then MsgBox("Numero de Ingreso existente", MsgBoxStyle.Information, "Información") : ccCEH.Close() : cn5.Close() : Exit Sub
            ccCEH.Close()
        End If
        cn5.Close()

        cn5 = New ADODB.Connection
        cn5.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn5.Open(NombreCONEXION & NombreBD & contraseñabd)
        seriee = ""
        ccCEH = New ADODB.Recordset
        ' seriee receives the authorization stored for the configured retention emission point and
        ' is saved in the header as numeroautorizacionretencion. A zero or missing authorization
        ' stops the save only when the first retention pair is nonzero.
        ccCEH.Open("select * from PUNTOEMISION where TIPO='RET' AND punto_de_venta='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-") & "'", cn5, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If ccCEH.EOF = False Then seriee = ccCEH("autorizacion").Value

        ccCEH.Close()
        If Val(seriee) = 0 And (Val(txtporcrenta.Text) + Val(txtporciva.Text) <> 0) Then
            cn5.Close()
            MsgBox("Configure el numero autorizacion para la retencion en " + vbCrLf +
           "Herramientas->Configuracion: Inicio" + vbCrLf +
           "Boton Cambiar Numeracion de Documentos")
            Exit Sub
        End If
        ccCEH = New ADODB.Recordset
        ' The supplier must exist in PROVEEDORES before anything is written.
        ccCEH.Open("select RUC,numeroautorizacion from PROVEEDORES where RUC='" & TextoSQL(Me.txtruc.Text) & "';", cn5, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If ccCEH.EOF = True Then
            MsgBox("No existe proveedor", MsgBoxStyle.Information, "Información")
            Me.txtruc.Focus()
            ccCEH.Close()
            cn5.Close()
            Exit Sub
        End If

        ccCEH.Close()
        cn5.Close()
        If tipo = 0 Then
            Call NumeroCompra()
        End If

        ' cn2 is the main database (NombreBD), cn33 the kardex database (NombreBDKAR) and cn4 the
        ' accounting database (NombreBDCON).
        cn2 = New ADODB.Connection
        cn2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn2.Open(NombreCONEXION & NombreBD & contraseñabd)

        cn33 = New ADODB.Connection
        cn33.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn33.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)

        cn4 = New ADODB.Connection
        cn4.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn4.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        ' Each of the three connections runs its own transaction, and the Catch rolls back each
        ' one not yet committed. Any error before the commits therefore undoes the writes in the main, kardex and
        ' accounting databases together.
        Dim entrans2, entrans33, entrans4 As Boolean
        Try
            cn2.BeginTrans()
            entrans2 = True
            cn33.BeginTrans()
            entrans33 = True
            cn4.BeginTrans()
            entrans4 = True
            If tipo = 0 Then
                If cmbtipodoc.Text = "LCOMPRA" Then
                    ' For a new liquidacion de compra, the LCOMPRA emission point counter is set
                    ' to the third number segment inside the transaction.
                    cn2.Execute("UPDATE puntoemision SET numeracion=" & Val(Me.txtnum3.Text) & " WHERE TIPO='LCOMPRA' AND punto_de_venta='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "LCOMPRAPUNTOEMISION" & DIRECTORIOACTUAL, "001-001-") & "'")
                End If

            End If

            '''''aqui anticipo
            If Val(txtanticipo.Text) <> 0 Then
                Dim BUSCARSIESCONOANTICIP As String = ""
                ' The null test is written per engine: Access uses ISNULL(column) and other
                ' engines use IS NULL. Only an advance of this supplier with the given NUMERO and
                ' no invoice yet is linked to the purchase, so an advance already tied to an
                ' invoice is left alone.
                If TipoBase = "ACCESS" Then
                    BUSCARSIESCONOANTICIP = "AND (ISNULL(NUMFACTURA) OR NUMFACTURA='')"
                Else
                    BUSCARSIESCONOANTICIP = "AND (NUMFACTURA IS NULL OR NUMFACTURA='')"
                End If
                cn2.Execute("update proveedoranticipos set tipodoc='" & TextoSQL(cmbtipodoc.Text) & "',numfactura='" & TextoSQL(txtnumero.Text) & "' where proveedor='" & TextoSQL(txtruc.Text) & "' " + BUSCARSIESCONOANTICIP + " AND NUMERO=" & Val(TXTANTICIPONUMERO.Text))
            End If

            ' Keeps the supplier's latest authorization number, cut to its first 20 characters.
            cn2.Execute("update proveedores set NUMEROAUTORIZACION='" & TextoSQL(Mid(txtautoriza.Text, 1, 20)) & "' where RUC='" & TextoSQL(txtruc.Text) & "'")
            ''ELIMINAR DETALLE
            If tipo = 1 Then
                ' For a modification, every row keyed to this purchase is deleted so the inserts
                ' below recreate it: the ledger, the header, the detail, the retention detail and
                ' header, and the journal lines whose reference is tz plus the number. Retention
                ' detail goes first because it is selected through the retention header's numero.
                cn2.Execute("delete from " & ctaprov & " where ingreso=" & Val(Me.txtnumero.Text))
                cn2.Execute("delete from " & tabla & " where refingreso=" & Val(Me.txtnumero.Text))
                cn2.Execute("delete from " & tabla2 & " where refingreso=" & Val(Me.txtnumero.Text))

                If Me.cmbtipodoc.Text = "FACTURA" Or Me.cmbtipodoc.Text = "LCOMPRA" Or Me.cmbtipodoc.Text = "NVENTA" Then
                    cn2.Execute("delete from comprobanteretd where numerofactura='" & TextoSQL(numfac) & "' and numero in (select numero from comprobanteretc where numerofactura='" & TextoSQL(numfac) & "' and ruc='" & TextoSQL(txtruc.Text) & "')")


                    cn2.Execute("delete from comprobanteretc where numerofactura='" & TextoSQL(numfac) & "' and ruc='" & TextoSQL(txtruc.Text) & "'")
                End If
                cn4.Execute("delete from transacciones where referencia='" & tz & Val(Me.txtnumero.Text) & "'")
            End If

            ' In the ledger row, debe is cash + credit + cheque, paga is cash + cheque and saldo
            ' is credit; the advance is not included. For example, cash 50, cheque 0 and credit 58
            ' give debe 108, paga 50 and saldo 58. An empty cheque number or bank is stored as NE.
            cn2.Execute("insert into " & ctaprov & "(proveedor,fecha,ingreso,tipopago,descripcion,documento,fechacreacion,debe,paga,saldo,contado,credito,cheque,numcheque,banco,valornc)" _
            + " values('" & IIf(txtruc.Text = "", " ", TextoSQL(txtruc.Text)) & "'," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & "," & Val(Me.txtnumero.Text) & ",'" & TextoSQL(Me.cmbtipopago.Text) & "','COMPRA','" & TextoSQL(numfac) & "'," & sigfech + Format(Now, FORMATF) + sigfech & "," & (Val(txtcontado.Text) + Val(txtcredito.Text) + Val(txtcheque.Text)) & "," & (Val(txtcontado.Text) + Val(txtcheque.Text)) & "," & Val(txtcredito.Text) & "," & Val(Me.txtcontado.Text) & "," & Val(Me.txtcredito.Text) & "," & Val(txtcheque.Text) & ",'" & IIf(Me.txtnumcheque.Text = "", "NE", TextoSQL(Me.txtnumcheque.Text)) & "','" & IIf(Me.txtbanco.Text = "", "NE", TextoSQL(Me.txtbanco.Text)) & "',0" + ")")


            If Val(Me.txtporciva.Text) + Val(Me.txtporcrenta.Text) + Val(porcretrenta2.Text) + Val(porcretiva2.Text) <> 0 Then
                Call NumeroRetencion()
                ccCEH = New ADODB.Recordset
                ' The retention number is 1 when comprobanteretc is empty and max(numero) + 1
                ' otherwise, so a maximum of 57 gives 58. secue is a local that starts at 0 and is
                ' set to 1 only in the empty case, which skips the max query.
                ccCEH.Open("select top 1 * from comprobanteretc", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If ccCEH.EOF = True Then
                    numreteu = 1
                    secue = 1
                End If
                ccCEH.Close()
                If secue = 0 Then ''vamos a buscar consecutivo diferente de 0
                    ccCEH = New ADODB.Recordset
                    ccCEH.Open("select max(numero) as maximo from comprobanteretc", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If ccCEH.EOF = False Then
                        numreteu = ccCEH("maximo").Value + 1
                    End If
                    ccCEH.Close()
                End If
                ' For these three types, NUMERACION for COMPROBANTE DE RETENCION is set to the new
                ' number. Any earlier retention for this invoice and supplier is then deleted
                ' before the new one is inserted.
                If Me.cmbtipodoc.Text = "FACTURA" Or Me.cmbtipodoc.Text = "LCOMPRA" Or Me.cmbtipodoc.Text = "NVENTA" Then
                    'Graba NUMERACION actualizado
                    cn2.Execute("UPDATE NUMERACION SET NUMERO=" & numreteu & " WHERE DOCUMENTO='COMPROBANTE DE RETENCION'")

                    ''''ELIMINAR DETALLE
                    cn2.Execute("delete from comprobanteretd WHERE NUMEROfactura='" & TextoSQL(numfac) & "' AND numero IN (select numero from comprobanteretc WHERE NUMEROfactura='" & TextoSQL(numfac) & "' AND ruc='" & TextoSQL(txtruc.Text) & "')")
                    cn2.Execute("delete from comprobanteretc WHERE NUMEROfactura='" & TextoSQL(numfac) & "' AND ruc='" & TextoSQL(txtruc.Text) & "'")

                    numretiva = Val(txtvalorretiva.Text)
                    numrentaiva = Val(txtvalorretrenta.Text)

                    ' The retention header total is the sum of all four retention values, for
                    ' example IVA 3 + renta 1 + 0 + 0 = 4, and the row is marked TIPOINGEGR I.
                    cn2.Execute("insert into comprobanteretc(numero,fecha,ruc,total,numerofactura,TIPOINGEGR) values(" & numreteu & "," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & TextoSQL(txtruc.Text) & "'," & (numretiva + numrentaiva + Val(valorretiva2.Text) + Val(valorretrta2.Text)) & ",'" & TextoSQL(numfac) & "','I')")

                    'detalle retencion
                    If Val(txtporciva.Text) <> 0 Then
                        ' In the first IVA retention line, the base is the invoice IVA value minus
                        ' the second pair's IVA value, for example 12 - 2 = 10, and the concept is
                        ' blank.
                        cn2.Execute("insert into comprobanteretd(NUMERO,FACTURA,NUMEROFACTURA,CONCEPTO,BASE,PORCENTAJE,TIPOCOMPROBANTE,IMPUESTO,VALOR) values(" & numreteu & "," & Val(txtnumero.Text) & ",'" & TextoSQL(numfac) & "',' '," & (Val(txtvaloriva.Text) - Val(valoriva2.Text)) & "," & Val(Me.txtporciva.Text) & ",'" & TextoSQL(Me.cmbtipodoc.Text) & "','IVA'," & numretiva & ")")
                    End If


                    If Val(Me.txtporcrenta.Text) <> 0 Then
                        ' The first renta line uses txtcodret as its concept and txtiva + txtiva0
                        ' - baseimp2 as its base, that is, both subtotals minus the second pair's
                        ' base; for example 100 + 20 - 30 = 90.
                        cn2.Execute("insert into comprobanteretd(NUMERO,FACTURA,NUMEROFACTURA,CONCEPTO,BASE,PORCENTAJE,TIPOCOMPROBANTE,IMPUESTO,VALOR) values(" & numreteu & "," & Val(txtnumero.Text) & ",'" & TextoSQL(numfac) & "','" & TextoSQL(txtcodret.Text) & "'," & (Val(txtiva.Text) + Val(txtiva0.Text) - Val(baseimp2.Text)) & "," & Val(Me.txtporcrenta.Text) & ",'" & TextoSQL(Me.cmbtipodoc.Text) & "','RENTA'," & numrentaiva & ")")
                    End If
                    ' The second pair writes its own IVA and renta lines from valoriva2 and
                    ' baseimp2, with txtcodret2 as the renta concept. All the lines share the same
                    ' retention number.
                    If Val(porcretiva2.Text) <> 0 Then
                        cn2.Execute("insert into comprobanteretd(NUMERO,FACTURA,NUMEROFACTURA,CONCEPTO,BASE,PORCENTAJE,TIPOCOMPROBANTE,IMPUESTO,VALOR) values(" & numreteu & "," & Val(txtnumero.Text) & ",'" & TextoSQL(numfac) & "',' '," & Val(valoriva2.Text) & "," & Val(porcretiva2.Text) & ",'" & TextoSQL(cmbtipodoc.Text) & "','IVA'," & Val(valorretiva2.Text) & ")")
                    End If
                    If Val(porcretrenta2.Text) <> 0 Then
                        cn2.Execute("insert into comprobanteretd(NUMERO,FACTURA,NUMEROFACTURA,CONCEPTO,BASE,PORCENTAJE,TIPOCOMPROBANTE,IMPUESTO,VALOR) values(" & numreteu & "," & Val(txtnumero.Text) & ",'" & TextoSQL(numfac) & "','" & TextoSQL(txtcodret2.Text) & "'," & Val(baseimp2.Text) & "," & Val(porcretrenta2.Text) & ",'" & TextoSQL(cmbtipodoc.Text) & "','RENTA'," & Val(valorretrta2.Text) & ")")
                    End If

                End If
            End If


            ''''FORMA DE PAGO
            contado = Val(txtcontado.Text)
            credito = Val(txtcredito.Text)
            cheque = Val(txtcheque.Text)
            numcheque = txtnumcheque.Text
            transporte = Val(txttransporte.Text)
            valorret = 0
            seriecomr = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-")
            ' In the header insert below, serieret takes the text of lblpuntoemisionretencion, and
            ' tparcial and tsubtotal both take txtsubtotal. tvalorsiniva and tsubtotalsiniva take
            ' txtiva0, tsubtotalconiva takes txtiva, and valorretencion is 0. numeroretencion is
            ' the numeric value of txtnumret written as text, fechacaduca is the two-digit month,
            ' a slash and the year of dtfechacaduca, and bodegac is Mdlprincipal.CODIGOBODEGA
            ' rather than the row warehouses.
            seriecomr = lblpuntoemisionretencion.Text
            ''INSERCION EN CABEZERA
            cn2.Execute("insert into " & tabla & "(REFINGRESO,fecha,FACTURAPROVEEDOR,PROVEEDOR,DESCRIPCION,ESTADO,DESCUENTO,IVA,PAGO,APAGAR,CONTADO,CREDITO,CHEQUE,NUMCHEQUE,banco,transporte,numeroretencion,valorretencion,bodegac,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,HORA,MINUTO,USUARIO,tsubtotalsiniva,tsubtotalconiva,fechacreacion," _
            & "numeroautorizacion,codigoretencion,fechacaduca,codigosustento,numeroautorizacionretencion,bienoservicio,plazo,tipodecompra,baseimp2, valoriva2, porcretrenta2, porcretiva2, valorretrta2, valorretiva2,codret2,bienoservicio2,CUENTAFLUJO,tipopagoSRI,serieret,NUMRECIBOTARJETA,valoranticipo,ICE,CODIGOCOMPRA,ANTICIPONUMERO) " _
            & " values(" & Val(Me.txtnumero.Text) & "," _
            & sigfech & Format(dtfecha.Value, FORMATF) & sigfech _
            & ",'" & TextoSQL(numfac) & "','" & TextoSQL(Me.txtruc.Text) _
            & "','" & TextoSQL(Me.txtconcepto.Text) & " ','REGISTRO'," & Val(Me.txtdescuentoporc.Text) & "," & Val(Me.txtivaporc.Text) _
            & ",'" & TextoSQL(Me.cmbtipopago.Text) & "'," & Val(txttotal.Text) & "," & contado & "," & credito & "," & cheque & ",'" & TextoSQL(numcheque) & " ','" & IIf(Me.txtbanco.Text = "", "NE", TextoSQL(Me.txtbanco.Text)) & "'," & transporte _
            & ",'" & Val(txtnumret.Text) & "'," & Val(valorret) & ",'" & Mdlprincipal.CODIGOBODEGA & "'," & Val(Me.txtsubtotal.Text) & "," & Val(Me.txtdescuento.Text) _
            & "," & Val(Me.txtsubtotal.Text) & "," & transporte & "," & Val(txtiva0.Text) & "," & Val(txtvaloriva.Text) _
            & "," & Val(Me.txttotal.Text) & "," & Now.Hour & "," & Now.Minute & ",'" & usuario & "'," & Val(Me.txtiva0.Text) & "," & Val(Me.txtiva.Text) & "," & sigfech + Format(DateValue(Now), FORMATF) + sigfech & ",'" & IIf(txtautoriza.Text = "", ".", TextoSQL(txtautoriza.Text)) & "','" & IIf((txtcodret.Text = ""), " ", TextoSQL(Me.txtcodret.Text)) & "','" & (Format(Month(dtfechacaduca.Value), "00") & "/" & Year(dtfechacaduca.Value)) & "','" & TextoSQL(txtcodsust.Text) & "','" & TextoSQL(seriee) & "','" & bienserv & "','" & Int(Val(cmbplazo.Text)) & "','" & TextoSQL(cmbtipocompra.Text) & "'," & Val(baseimp2.Text) & ", " & Val(valoriva2.Text) & "," & Val(porcretrenta2.Text) & "," & Val(porcretiva2.Text) & "," & Val(valorretrta2.Text) & "," & Val(valorretiva2.Text) & ",'" & TextoSQL(Me.txtcodret2.Text) & "','" & bienserv2 & "','" & TextoSQL(txttipoflujo.Text) & "','" & TextoSQL(txttipopagosri.Text) & "','" & TextoSQL(seriecomr) & "','" & TextoSQL(Me.TXTNUMRECIBOTARJETA.Text) & "'," & Val(Me.txtanticipo.Text) & "," & Val(Me.TXTICE.Text) & ",'" & TextoSQL(Me.txtcodcompra.Text) & "'," & Val(TXTANTICIPONUMERO.Text) & ")")

            'AUMENTAR NUMERO
            If tipo = 0 Then
                ' For a new purchase, the NUMERACION counter of doccompra is set to this number,
                ' and the RET emission point counter is set to the retention number when a
                ' retention applies. A modification marks the header MODIFICADO instead.
                cn2.Execute("UPDATE NUMERACION SET NUMERO=" & Val(txtnumero.Text) & " WHERE DOCUMENTO='" & doccompra & "'")
                If (Me.cmbtipodoc.Text = "FACTURA" Or Me.cmbtipodoc.Text = "LCOMPRA" Or Me.cmbtipodoc.Text = "NVENTA") And (Val(Me.txtporcrenta.Text) + Val(Me.txtporciva.Text) + Val(porcretrenta2.Text) + Val(porcretiva2.Text)) <> 0 Then

                    cn2.Execute("UPDATE puntoemision SET numeracion=" & Val(Me.txtnumret.Text) & " WHERE TIPO='RET' AND punto_de_venta='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-") & "'")
                End If
            Else
                cn2.Execute("update " & tabla & " set estado='MODIFICADO' where refingreso=" & Val(Me.txtnumero.Text) & "")
            End If

            ''''ACTUALIZAR DESCUENTO y IVA EN CABEZARA
            cn2.Execute("UPDATE " & tabla & " SET DESCUENTO=" & Val(Me.txtdescuentoporc.Text) & " WHERE REFINGRESO=" & Val(Me.txtnumero.Text) & ";")
            ' DESCUENTO and IVA were already inserted with these same values. RETENCIONIVA and
            ' RETENCIONIMPUESTO, the first pair's percentages, are set only by these updates.
            cn2.Execute("UPDATE " & tabla & " SET IVA=" & Val(Me.txtivaporc.Text) & " WHERE REFINGRESO=" & Val(Me.txtnumero.Text) & ";")
            cn2.Execute("UPDATE " & tabla & " SET RETENCIONIVA=" & Val(Me.txtporciva.Text) & " WHERE REFINGRESO=" & Val(Me.txtnumero.Text))
            cn2.Execute("UPDATE " & tabla & " SET RETENCIONIMPUESTO=" & Val(Me.txtporcrenta.Text) & " WHERE REFINGRESO=" & Val(Me.txtnumero.Text))


            ''INSERCION EN DETALLE
            ''''VERIFICAR QUE GUARDE SI HAY ERROR
            For y = 1 To g.Rows - 1
                ' A row is saved only when it has both a warehouse and a code. CONOSINIVA keeps
                ' only the first character of column 7, a blank when column 7 is empty, and column
                ' 4 fills both COSTOMENOSDSCTO and COSTO.
                If Trim(g.TextMatrix(y, 0)) <> "" And Trim(g.TextMatrix(y, 1)) <> "" Then
                    cn2.Execute("insert into " & tabla2 & "(refingreso,codigo,cantidad,COSTOMENOSDSCTO,COSTO,bodegas,CONOSINIVA,eti,unid,descripcionp,CUENTACONTABLE) values (" & Val(Me.txtnumero.Text) & ",'" & TextoSQL(g.TextMatrix(y, 1)) & "'," & Val(g.TextMatrix(y, 3)) & "," & Val(g.TextMatrix(y, 4)) & "," & Val(g.TextMatrix(y, 4)) & ",'" & TextoSQL(g.TextMatrix(y, 0)) & "','" & TextoSQL(Mid(g.TextMatrix(y, 7) & " ", 1, 1)) & "','" & TextoSQL(g.TextMatrix(y, 8)) & "'," & Val(g.TextMatrix(y, 9)) & ",'" & TextoSQL(g.TextMatrix(y, 2)) & "','" & TextoSQL(g.TextMatrix(y, 10)) & "')")
                End If
            Next


            ccCEH = New ADODB.Recordset
            ' The journal is built only when the header just inserted can be read back joined to
            ' its supplier.
            ccCEH.Open("select * from " & tabla & " CAB,PROVEEDORES WHERE CAB.PROVEEDOR=PROVEEDORES.RUC AND REFINGRESO=" & Val(Me.txtnumero.Text), cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If ccCEH.EOF = False Then
                Dim valiva, baseiva, tot As Double
                valiva = ccCEH("tsubtotalsiniva").Value
                baseiva = ccCEH("tsubtotalconiva").Value
                tot = ccCEH("tvaloriva").Value
                ''''SI ES CHEQUE
                CEB = New ADODB.Recordset
                ' cuenta is the bank's account and is used below for the cheque line. An unknown
                ' bank leaves it empty, and then that line is not posted.
                CEB.Open("select * from bancos WHERE codigo='" & TextoSQL(txtbanco.Text) & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If CEB.EOF = False Then cuenta = CEB("cuenta").Value
                CEB.Close()
                cuentaprov = ""
                ccCEH = New ADODB.Recordset
                ccCEH.Open("select * from PROVEEDORES where ruc='" & TextoSQL(Trim(txtruc.Text)) & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                ' cuentaprov is the supplier's account and is used for the credit line.
                If ccCEH.EOF = False Then cuentaprov = ccCEH("proveedorcuenta").Value
                ccCEH.Close()

                ''APUNTES TRANSACCIONES
                Dim debe, debe4, debe3 As Double
                ccCEH = New ADODB.Recordset
                ' Each detail row's quantity × cost is rounded to two decimals and summed into
                ' debe for rows marked * and into debe3 for the rest; debe4 is their total. For
                ' example, rows of 2 × 10.50 and 1 × 5 give 26.
                ccCEH.Open("select CONOSINIVA,cantidad,costo from " & tabla2 & " where refingreso=" & Val(txtnumero.Text) & "", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Do Until ccCEH.EOF = True
                    If ccCEH("conosiniva").Value = "*" Then
                        debe += Math.Round(ccCEH("CANTIDAD").Value * ccCEH("costo").Value, 2)
                    Else
                        debe3 += Math.Round(ccCEH("CANTIDAD").Value * ccCEH("costo").Value, 2)
                    End If
                    ccCEH.MoveNext()
                Loop
                ccCEH.Close()


                debe4 = debe + debe3
                ccCEH = New ADODB.Recordset
                ' The journal number is the DIARIO counter plus one, or 1 when the counter is
                ' missing. The counter and every posting below are written only when
                ' TXTNUMRECIBOTARJETA is empty; otherwise the purchase is saved without journal
                ' lines.
                ccCEH.Open("select NUMERO from numeracion where documento='DIARIO'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If ccCEH.EOF = False Then
                    numdiario = ccCEH("NUMERO").Value + 1
                Else
                    numdiario = 1
                End If
                ccCEH.Close()
                If TXTNUMRECIBOTARJETA.Text = "" Then
                    cn2.Execute("UPDATE NUMERACION SET NUMERO=" & numdiario & " WHERE documento='DIARIO'")
                End If
                Dim valordescuento As Object
                valordescuento = Format(((debe4 / 100) * Val(Me.txtdescuentoporc.Text)), "0.00")

                Dim VALORCAJA As Object
                '''''''''CUENTA DE DESCUENTO
                bb3 = New ADODB.Recordset
                bb3.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CDSCTOCUENTA") & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If bb3.EOF = False Then
                    If TXTNUMRECIBOTARJETA.Text = "" Then
                        ' Postings use positive values for debits and negative values for credits.
                        ' The discount line is -(debe4 / 100 × discount %), rounded to two
                        ' decimals, so 200 at 5% gives -10.
                        cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(bb3("CUENTA").Value) & "','" & TextoSQL(bb3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & (CDbl(Format(((debe4 / 100) * Val(Me.txtdescuentoporc.Text)), "0.00")) * -1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                End If
                ''''''''''''CUENTA DE MERCADERIA
                For e = 1 To g.Rows - 1
                    ' One debit line is posted per grid row, on its column 10 account and valued
                    ' at column 5; rows whose account is not found post nothing.
                    CE3 = New ADODB.Recordset
                    CE3.Open("select * from CUENTAS where CUENTA='" & TextoSQL(g.TextMatrix(e, 10)) & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If CE3.EOF = False Then
                        If TXTNUMRECIBOTARJETA.Text = "" Then
                            cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(CE3("CUENTA").Value) & "','" & TextoSQL(CE3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(g.TextMatrix(e, 5)) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                        End If
                    End If
                    CE3.Close()
                Next
                '''cuentabiva
                bb3 = New ADODB.Recordset
                ' The IVA account from CIVACUENTA is debited with txtvaloriva. ICE (only when
                ' nonzero) and transport follow the same pattern, each with its own account
                ' setting.
                bb3.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIVACUENTA") & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If bb3.EOF = False Then
                    VALORCAJA = tot
                    If TXTNUMRECIBOTARJETA.Text = "" Then
                        cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(bb3("CUENTA").Value) & "','" & TextoSQL(bb3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(Me.txtvaloriva.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                End If
                '''''''CUENTAICE
                If Val(TXTICE.Text) <> 0 Then
                    bb3 = New ADODB.Recordset
                    bb3.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCUENTAICE") & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If bb3.EOF = False And TXTNUMRECIBOTARJETA.Text = "" Then
                        cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(bb3("CUENTA").Value) & "','" & TextoSQL(bb3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(Me.TXTICE.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                End If
                '''cuentteret
                bb3 = New ADODB.Recordset
                ' Credits the first renta retention to the account stored in CRETCUENTA during
                ' validation; the CCNECUENTA block below does the same for the first IVA
                ' retention.
                bb3.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CRETCUENTA") & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If bb3.EOF = False Then
                    If TXTNUMRECIBOTARJETA.Text = "" Then
                        cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(bb3("CUENTA").Value) & "','" & TextoSQL(bb3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & (Val(Me.txtvalorretrenta.Text) * -1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                End If
                ''''TRANSPORTE
                bb3 = New ADODB.Recordset
                bb3.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CTRANSCUENTA") & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If bb3.EOF = False Then
                    If TXTNUMRECIBOTARJETA.Text = "" Then
                        cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(bb3("CUENTA").Value) & "','" & TextoSQL(bb3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & Val(txttransporte.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                End If
                bb3 = New ADODB.Recordset
                bb3.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCNECUENTA") & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If bb3.EOF = False Then
                    If TXTNUMRECIBOTARJETA.Text = "" Then
                        cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(bb3("CUENTA").Value) & "','" & TextoSQL(bb3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & (Val(Me.txtvalorretiva.Text) * -1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                End If
                ccCEH = New ADODB.Recordset
                ' The registry keys are then overwritten with the accounts for the second pair's
                ' percentages when they are found, and reused for the second retention credits;
                ' when not found, the first pair's accounts stay. Lines whose value is zero, such
                ' as an absent second retention, are deleted from this journal at the end.
                ccCEH.Open("select * from compracuentaretrenta where porcentaje=" & Val(porcretrenta2.Text) & "", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If ccCEH.EOF = False Then
                    SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CRETCUENTA", ccCEH("cuenta").Value)
                End If
                ccCEH.Close()
                ccCEH = New ADODB.Recordset
                ccCEH.Open("select * from compracuentaretiva where porcentaje=" & Val(porcretiva2.Text) & "", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If ccCEH.EOF = False Then
                    SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CCNECUENTA", ccCEH("cuenta").Value)
                End If

                bb3 = New ADODB.Recordset
                bb3.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CRETCUENTA") & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If bb3.EOF = False Then
                    If TXTNUMRECIBOTARJETA.Text = "" Then
                        cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(bb3("CUENTA").Value) & "','" & TextoSQL(bb3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & (Val(Me.valorretrta2.Text) * -1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                End If
                bb3 = New ADODB.Recordset
                bb3.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCNECUENTA") & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If bb3.EOF = False Then
                    If TXTNUMRECIBOTARJETA.Text = "" Then
                        cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(bb3("CUENTA").Value) & "','" & TextoSQL(bb3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & (Val(Me.valorretiva2.Text) * -1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                End If

                ' Cash, credit and cheque are credited to the cash account setting, the supplier
                ' account and the bank account respectively, each only when its amount is nonzero.
                ' The cash and cheque lines also carry the flow account.
                If contado <> 0 Then
                    ''''''''CONTADO
                    bb3 = New ADODB.Recordset
                    bb3.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCAJACUENTA") & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If bb3.EOF = False Then
                        If TXTNUMRECIBOTARJETA.Text = "" Then
                            cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario,cuentaflujo) values('" & TextoSQL(bb3("CUENTA").Value) & "','" & TextoSQL(bb3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & (Val(Me.txtcontado.Text) * -1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "','" & TextoSQL(Me.txttipoflujo.Text) & "')")
                        End If
                    End If
                End If
                ''''CREDITO
                If credito <> 0 Then
                    bb3 = New ADODB.Recordset
                    bb3.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSQL(cuentaprov) & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If bb3.EOF = False Then
                        If TXTNUMRECIBOTARJETA.Text = "" Then
                            cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(bb3("CUENTA").Value) & "','" & TextoSQL(bb3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & (Val(Me.txtcredito.Text) * -1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                        End If

                    End If
                End If
                '''cheque
                If cheque <> 0 Then
                    bb3 = New ADODB.Recordset
                    bb3.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSQL(cuenta) & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If bb3.EOF = False Then
                        If TXTNUMRECIBOTARJETA.Text = "" Then
                            cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario,cuentaflujo) values('" & TextoSQL(bb3("CUENTA").Value) & "','" & TextoSQL(bb3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & Val(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & (Val(Me.txtcheque.Text) * -1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "','" & TextoSQL(Me.txttipoflujo.Text) & "')")
                        End If
                    End If
                End If
                bb3.Close()
                ' The advance is credited to the FANTICIPOPROVCUENTA account; this line builds its
                ' reference from the number text itself rather than its numeric value.
                If Val(txtanticipo.Text) <> 0 Then
                    bb3 = New ADODB.Recordset
                    bb3.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FANTICIPOPROVCUENTA") & "'", cn4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If bb3.EOF = False And TXTNUMRECIBOTARJETA.Text = "" Then
                        cn4.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(bb3("CUENTA").Value) & "','" & TextoSQL(bb3("NOMBRECUENTA").Value) & "'," & numdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & tz & TextoSQL(txtnumero.Text) & "','ING'," & Month(dtfecha.Value) & "," & (Val(txtanticipo.Text) * -1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')")
                    End If
                    bb3.Close()
                End If

                'AQUI SE ELIMINA REGISTRO=0
                cn4.Execute("delete from TRANSACCIONES WHERE VALOR=0 and diario=" & numdiario)
            End If
            'FACTURA ELECTRONICA LOCAL
            If FACELETRONICA = 1 Then
                Dim ambiente_facele As String
                ' Pruebas is used when tipodeambiente is 1, and Produccion otherwise.
                If tipodeambiente = "1" Then
                    ambiente_facele = "Pruebas"
                Else
                    ambiente_facele = "Produccion"
                End If
                If Me.cmbtipodoc.Text = "LCOMPRA" Then
                    ' The access key is generated for every LCOMPRA save, but the
                    ' Documentos_Electronicos row is inserted only while Button1 reads Guardar.
                    ' The key is also passed to the PDF generator after the commit.
                    clavecomo = GENERARCLAVEACCESOLC()
                    If Button1.Text = "Guardar" Then
                        cn2.Execute("INSERT INTO Documentos_Electronicos(Ambiente,Fecha_registro,Tipo_documento,Numero_documento,Clave_acceso,Pdf_generado,Xml_generado,Xml_firmado,Xml_autorizado,Documentos_enviados_email,Documentos_subidos_ftp,Ultima_accion,Respuesta_SRI) VALUES ('" & ambiente_facele & "',getdate(),'" & "LCOMPRA" & "','" & TextoSQL(txtnumero.Text) & "','" & clavecomo & "','NO','NO','NO','NO','NO','NO','','')")
                    End If

                End If

            End If
            If FACELETRONICA = 1 Then
                Dim ambiente_asiento As String
                If tipodeambiente = "1" Then
                    ambiente_asiento = "Pruebas"
                Else
                    ambiente_asiento = "Produccion"
                End If
                ' The retention's electronic row gets the type RETENCION plus tc, for example
                ' RETENCION-LC. It is inserted only when no row with this retention number existed
                ' before the save.
                claveaccreten = GENERARCLAVEACCESO()
                If aretener = "NO" Then
                    If Val(txtporciva.Text) + Val(txtporcrenta.Text) + Val(porcretrenta2.Text) + Val(porcretiva2.Text) <> 0 Then
                        cn2.Execute("INSERT INTO Documentos_Electronicos(Ambiente,Fecha_registro,Tipo_documento,Numero_documento,Clave_acceso,Pdf_generado,Xml_generado,Xml_firmado,Xml_autorizado,Documentos_enviados_email,Documentos_subidos_ftp,Ultima_accion,Respuesta_SRI) VALUES ('" & ambiente_asiento & "',getdate(),'" & "RETENCION" & tc & "','" & TextoSQL(txtnumret.Text) & "','" & claveaccreten & "','NO','NO','NO','NO','NO','NO','','')")
                    End If
                End If

            End If
            ' The commits run main, kardex and accounting in that order, and each flag is cleared
            ' right after its own commit.
            cn2.CommitTrans()
            entrans2 = False
            cn33.CommitTrans()
            entrans33 = False
            cn4.CommitTrans()
            entrans4 = False
            cn2.Close()
            cn33.Close()
            cn4.Close()
            ' VerAsientoCuadre runs after the commit, so a nonzero result only warns and the data
            ' stays saved. For example, debits of 100 + 12 against credits of -1 and -111 sum to 0
            ' and pass.
            If VerAsientoCuadre(numdiario) <> 0 Then
                MsgBox("Diario ->" & numdiario & " descuadrado revise las cuentas que esten bien configuradas en la Compra")
            End If
            Dim Estadousu As String
            If tipo = 0 Then
                Estadousu = "REGISTRO"
            Else
                Estadousu = "MODIFICADO"
            End If
            ' The cash register movement records cash + cheque as its total, with an estado that
            ' matches a new or modified save.
            Call RegistrarCaja(DIRECTORIOACTUAL, DateValue(dtfecha.Value), Str(Now.Hour), Val(txtnumero.Text), doccompra, 0, Val(Me.txtcontado.Text) + Val(Me.txtcheque.Text), Estadousu, Val(Me.txtcontado.Text), Val(Me.txtcheque.Text))
            Call RegistrarAuditoria(txtnumero.Text, "REGISTRO DE COMPRA: " & Me.cmbtipodoc.Text, "COMPRAS", usuario)
            If tipo = 1 Then
                MsgBox("Registro Actualizado", MsgBoxStyle.Information, "Ingreso")
            End If

            If Me.cmbtipodoc.Text = "FACTURA" Or Me.cmbtipodoc.Text = "LCOMPRA" Or Me.cmbtipodoc.Text = "NVENTA" Then

                If cmbtipodoc.Text = "LCOMPRA" And FACELETRONICA = 1 Then
                    ' Launches the external signing tool with PDF, the access key, the document
                    ' type, the number and the PDF variable joined to the directory; Shell returns
                    ' without waiting for it to finish.
                    Shell("C:\MMfirma-E\FE\Facturacion-E.exe PDF " & clavecomo & " " & "LCOMPRA" & " " & Trim(txtnumero.Text) & " " & VARIABLEPDFMMFIRMAE & DIRECTORIOACTUAL, AppWinStyle.MaximizedFocus)
                End If

                If Val(Me.txtporciva.Text) + Val(Me.txtporcrenta.Text) + Val(porcretrenta2.Text) + Val(porcretiva2.Text) <> 0 Then
                    ' Without electronic invoicing, the retention is printed by PrParametros.exe.
                    ' The RUC is padded with spaces to 30 characters so it forms a fixed-width
                    ' argument; a 13-character RUC gets 17 spaces.
                    SaveSetting(NOMBREINFACO, "EMPRESA", "TIPODEDOC", Me.cmbtipodoc.Text)
                    If FACELETRONICA = 0 Then
                        If MsgBox("Imprimir Retencion..", vbYesNo, "Ingreso") = vbYes Then
                            Dim faltantes As Long = 30 - Len(txtruc.Text)
                            Dim cadfaltantes As String
                            cadfaltantes = txtruc.Text & Space(faltantes)
                            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPRRET " & cadfaltantes & " " & numfac, AppWinStyle.NormalFocus)
                        End If
                    Else
                        ' With electronic invoicing, the retention PDF is produced by the signing
                        ' tool, using the retention's access key and number.
                        Shell("C:\MMfirma-E\FE\Facturacion-E.exe PDF " & claveaccreten & " " & "RETENCION" & tc & " " & Trim(txtnumret.Text) & " " & VARIABLEPDFMMFIRMAE & DIRECTORIOACTUAL, AppWinStyle.MaximizedFocus)
                    End If
                End If


            End If
            ' The print prompt appears only in Guardar mode. LCOMPRA prints through hoja_LC after
            ' its label receives the number, and other types go to ImpresionDeCompra.
            If Button1.Text = "Guardar" Then
                If MsgBox("Imprimir Compra..", vbYesNo + vbInformation, "Ingreso") = vbYes Then
                    If Trim(Me.cmbtipodoc.Text) = "LCOMPRA" Then
                        LBL_REIMPRIME_LC.Text = Val(Me.txtnumero.Text)
                        hoja_LC.Print()
                    Else
                        Call ImpresionDeCompra(Val(Me.txtnumero.Text), Me.cmbtipodoc.Text)
                    End If

                End If
            End If
            ' The accounting entry for tz plus the number is printed in both new and modified
            ' modes.
            Call ImprimirAsientoContableCompraVenta(tz, Me.txtnumero.Text, 0)
            If Button1.Text = "Guardar" Then
                ' In new mode, the grid is reduced to the header and one row and the form is reset
                ' for the next purchase.
                g.Rows = 2
                Call NuevaCompra()
            End If
        Catch ex As Exception
            ' Rolls back only the transactions still open, closes any open connections, and logs
            ' the first 60 characters of the error to the audit before showing it. An error raised
            ' after the commits, for example while printing, leaves the saved data in place.
            If entrans2 Then cn2.RollbackTrans()
            If entrans33 Then cn33.RollbackTrans()
            If entrans4 Then cn4.RollbackTrans()
            If cn2.State = ADODB.ObjectStateEnum.adStateOpen Then cn2.Close()
            If cn33.State = ADODB.ObjectStateEnum.adStateOpen Then cn33.Close()
            If cn4.State = ADODB.ObjectStateEnum.adStateOpen Then cn4.Close()
            Call RegistrarAuditoria(txtnumero.Text, "ERROR REGISTRA COMPRA: " & Me.cmbtipodoc.Text & " ERR:" & Mid(Err.Description, 1, 60), "COMPRAS", usuario)
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Converts any value to text and doubles each single quote so it can sit inside a quoted SQL
    ''' literal, so a'b becomes a''b. Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

End Class
