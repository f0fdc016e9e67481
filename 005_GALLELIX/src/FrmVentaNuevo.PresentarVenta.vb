' Loads a saved sale document (invoice, sales note, delivery note or proforma) back into this form
' so it can be changed, after a password dialog and a yes/no confirmation. The document type picks
' the header, detail, client-account and credit-note table names, and one ADODB connection then
' serves a chain of read-only queries. These cover the electronic access key, the payment-method
' rows, the credit-note total, the header joined to its client, the checks that lock editing, the
' transport guide and the detail lines. Only the document-state check turns Button1 and Button3
' on, and every later check can only turn them off, so the order of the checks decides the final
' state. The connection is closed in a Finally block, and Totales runs last.
Imports System.Data.SqlClient
Imports ADODB
Imports System.Math
Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    Sub PresentarVenta(ByVal numeroventa As String)
        FrmUsuarioClave.ShowDialog()
        ' The dialog runs modally and sets the global CLAVECOMPROBACION; when it reads "NO"
        ' afterwards, nothing on the form is touched.
        If CLAVECOMPROBACION = "NO" Then Exit Sub

        If MsgBox("Va a modificar un documento Continuar S/N", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then Exit Sub

        ' The guide fields are reset first, so a guide loaded for an earlier document does not
        ' stay on screen when this one has none.
        gne.Rows = 1
        dtfechaemiteguia.Value = Now.Date
        dtfechainicio.Value = Now.Date
        dtfechafin.Value = Now.Date
        txtmotivo.Text = ""
        txtpuntopartida.Text = ""
        txtpuntollegada.Text = ""
        txttransnombre.Text = ""
        txttransruc.Text = ""
        txtplacas.Text = ""
        txtnumguia.Text = ""
        txtdocaduanero.Text = ""
        txtcodigoestablecimiento.Text = ""
        txtruta.Text = ""
        ' The initial names are what any document type outside the four cases below keeps.
        Dim egreso As String = "egresocab"
        Dim egresodet As String = "egresodet"
        Dim cuentacliente As String = "clientecuenta"
        Dim notacredito As String = "notadebitocab"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                egreso = "egresocab"
                egresodet = "egresodet"
                cuentacliente = "clientecuenta"
                notacredito = "notacreditocab"
            Case "NVENTA"
                egreso = "notaventacab"
                egresodet = "notaventadet"
                cuentacliente = "clientenotacuenta"
                notacredito = "notacreditonvcab"
            Case "NENTREGA"
                egreso = "notaentregacab"
                egresodet = "notaentregadet"
                cuentacliente = "clientecuentane"
                notacredito = "notacreditonecab"
            Case "PROFORMA"
                egreso = "proformacab"
                egresodet = "proformadet"
                cuentacliente = "clientecuentapr"
                ' A proforma has no credit-note table, so an empty name is what reaches
                ' VerificarNCDeVentas. That call is skipped only for NENTREGA.
                notacredito = ""

        End Select

        Dim CON As New ADODB.Connection
        CON.CursorLocation = CursorLocationEnum.adUseClient
        ' The connection string is the three globals joined in order. Client-side cursors are set
        ' before Open so every recordset below uses them.
        CON.Open(NombreCONEXION & NombreBD & contraseñabd)
        Try

        '*****************PRESENTAR EN LA FACTURA***************
        txtvendedor.Text = ""
        Dim rs1 As New ADODB.Recordset
        ' Single quotes are doubled so the number can sit inside a SQL string literal. The same
        ' escaping is used in every query below.
        ' The e-document row is looked for under the type shown, as the save stores it (only
        ' invoices get one): a nota de venta shares its number series with the invoices.
        rs1.Open("select * from Documentos_Electronicos where Tipo_documento='" & Replace(cmbtipodoc.Text, "'", "''") & "' and Numero_documento='" & Replace(numeroventa, "'", "''") & "'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        ' When an e-document row exists, its access key is shown and also placed on the clipboard.
        If Not rs1.EOF Then
            MsgBox("El Numero de autorizacion electronica " & rs1.Fields("Clave_acceso").Value & " se ha copiado al portapapeles")
            Clipboard.SetText(rs1.Fields("Clave_acceso").Value)
        End If

        ' Setting Rows to 1 keeps only the first row. Each payment row is then appended with type
        ' code, description and amount in columns 0 to 2.
        grillatipopagosri.Rows = 1
        rs1 = New ADODB.Recordset
        rs1.Open("select * from facturaformaspagomultiples where tipodoc='" & Replace(cmbtipodoc.Text, "'", "''") & "' and factura='" & Replace(numeroventa, "'", "''") & "'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Do While Not rs1.EOF
            grillatipopagosri.Rows = grillatipopagosri.Rows + 1
            grillatipopagosri.TextMatrix(grillatipopagosri.Rows - 1, 0) = rs1.Fields("tipopago").Value
            grillatipopagosri.TextMatrix(grillatipopagosri.Rows - 1, 1) = rs1.Fields("DESCRIPCION").Value
            grillatipopagosri.TextMatrix(grillatipopagosri.Rows - 1, 2) = rs1.Fields("valor").Value
            rs1.MoveNext()
        Loop
        rs1.Close()
        LBLTOTALNC.Text = ""
        rs1 = New ADODB.Recordset
        ' This credit-note total always reads NOTACREDITOCAB whatever the type, skipping rows
        ' marked ELIMINADO. An aggregate with no matching rows still returns one row whose TOTALNC
        ' is NULL.
        rs1.Open("select SUM(CONTADO+CREDITO+CHEQUE) AS TOTALNC from NOTACREDITOCAB WHERE ESTADO<>'ELIMINADO' AND NFACTURA='" & Replace(numeroventa, "'", "''") & "'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If Not rs1.EOF Then
            ' A NULL sum leaves 0 in the label. Otherwise the label reads "TOTAL NC." followed by
            ' the sum, for example "TOTAL NC.25.5".
            LBLTOTALNC.Text = IIf(IsDBNull(rs1.Fields("TOTALNC").Value), 0, "TOTAL NC." & rs1.Fields("TOTALNC").Value)
        End If
        rs1.Close()

        rs1 = New ADODB.Recordset
        ' This recordset stays open until the end of the Try block, because header fields are read
        ' from it all along. The inner join with CLIENTES on ruc means a header with no matching
        ' client returns no row.
        rs1.Open("select cab.*,cli.nombre,cli.telefono,cli.direccion from " & egreso & " CAB,CLIENTES cli where cab.CLIENTE=cli.ruc and cab.refEgreso='" & Replace(numeroventa, "'", "''") & "'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        ' With no header row, the fields, grids and buttons keep whatever they held before, apart
        ' from the guide fields already cleared.
        If Not rs1.EOF Then
            If Not IsDBNull(rs1.Fields("TARJETAPAGADA").Value) Then
                If rs1.Fields("TARJETAPAGADA").Value = "SI" Then
                    MsgBox("Esta factura es con tarjeta de credito y esta acreditada con fecha " & rs1.Fields("FECHACOBROTARJETA").Value & " con el asiento contable N." & rs1.Fields("NUMDIARIO").Value)
                End If
            End If

            ' The date, number and type controls are locked, and the main button is relabelled
            ' "Actualizar", so the loaded document's key cannot be changed while it is shown.
            dtfecha.Enabled = False
            txtusuarioanterior.Text = rs1.Fields("USUARIO").Value
            Button31.Visible = True
            chkconguia.Enabled = False

            Button1.Text = "Actualizar"
            txtnumero.Enabled = False
            cmbtipodoc.Enabled = False
            chkparafacturar.Checked = rs1.Fields("parafacturar").Value
            ' For invoices the flag read from the row is overridden to unchecked.
            If cmbtipodoc.Text = "FACTURA" Then chkparafacturar.Checked = False
            ' This is the only place that re-enables Button1 and Button3. Every check after it can
            ' only disable them, so it has to run first.
            If rs1.Fields("estado").Value = "ELIMINADO" Or rs1.Fields("estado").Value = "PROCESADO" Then
                Button30.Visible = True
                Button1.Enabled = False
                Button3.Enabled = False
                lbleliminado.Visible = True
                lbleliminado.Text = rs1.Fields("estado").Value
            Else
                Button1.Enabled = True
                Button3.Enabled = True
                lbleliminado.Visible = False
            End If

            ' A delivery note whose FACTURADO field equals 1 is locked and labelled FACTURADO.
            If cmbtipodoc.Text = "NENTREGA" And rs1.Fields("FACTURADO").Value = 1 Then
                Button1.Enabled = False
                Button3.Enabled = False
                lbleliminado.Visible = True
                lbleliminado.Text = "FACTURADO"
            End If
            ' A result of 1 from verbloqueoventa for the document date disables both buttons.
            If verbloqueoventa(rs1.Fields("fecha").Value) = 1 Then
                MsgBox("la Fecha de esta Factura esta bloqueada, no se puede modificar", MsgBoxStyle.Critical)
                Button1.Enabled = False
                Button3.Enabled = False
            End If
            ' A card payment already marked as credited locks the document and reports the journal
            ' number.
            If Not IsDBNull(rs1.Fields("TARJETAPAGADA").Value) Then
                If rs1.Fields("TARJETAPAGADA").Value = "SI" Then
                    Button1.Enabled = False
                    Button3.Enabled = False
                    MsgBox("Esta factura ya esta registrada la acreditacion de tarjeta credito con diario " & rs1.Fields("numdiario").Value)
                End If
            End If

            Dim rs2 As New ADODB.Recordset
            rs2.Open("select * from clienteanticipos where tipodoc='" & Replace(cmbtipodoc.Text, "'", "''") & "' and numfactura='" & Replace(numeroventa, "'", "''") & "'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' A warning is shown when any advance row matches this type and number.
            If Not rs2.EOF Then
                MsgBox("Se ha aplicado Anticipo a esta factura imposible", MsgBoxStyle.Critical, "Informacion")
            End If
            rs2.Close()

            ' These three checks run only for invoices: a retention registered after invoicing, an
            ' electronic document, and a delivery note that points at this invoice number.
            If cmbtipodoc.Text = "FACTURA" Then
                rs2 = New ADODB.Recordset
                rs2.Open("select * from RETIENEDESPUESFACT where NUMEROFACT='" & Replace(numeroventa, "'", "''") & "'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rs2.EOF Then
                    MsgBox("Se ha registrado una retencion aplicada a esta factura imposible continuar, elimine desde la opcion Ventas->Retencion a factura", MsgBoxStyle.Critical, "Informacion")
                    Button1.Enabled = False
                    Button3.Enabled = False
                End If
                rs2.Close()

                rs2 = New ADODB.Recordset
                rs2.Open("select * from Documentos_Electronicos where TIPO_DOCUMENTO='FACTURA' AND NUMERO_DOCUMENTO='" & Replace(numeroventa, "'", "''") & "'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rs2.EOF Then
                    MsgBox("PRECAUCION: Este documento es electronico, si modifica algun valor no se modificara en archivo SRI, " & vbCrLf & _
                           "si algo esta mal en este documento eliminelo y tambien en pagina SRI y luego vuelva a ingresar el documento", MsgBoxStyle.Critical)
                End If
                rs2.Close()

                rs2 = New ADODB.Recordset
                rs2.Open("select * from NOTAENTREGACAB CAB where NUMEROFACTURA='" & Replace(numeroventa, "'", "''") & "'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' A delivery note referencing the invoice disables Button1 and sets the FACTURADO
                ' label.
                If Not rs2.EOF Then
                    Button1.Enabled = False
                    lbleliminado.Visible = True
                    lbleliminado.Text = "FACTURADO"
                End If
                rs2.Close()
            End If
            Dim pcliente As New ADODB.Recordset
            ' ABONO rows in the type's client-account table mean payments were received against
            ' the document. Every receipt number is collected into one message, one per line, and
            ' both buttons are disabled.
            pcliente.Open("select * from " & cuentacliente & " pc where pc.factura='" & Replace(numeroventa, "'", "''") & "' and pc.descripcion='ABONO'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not pcliente.EOF Then
                Button1.Enabled = False
                Button3.Enabled = False
                lbleliminado.Visible = True
                lbleliminado.Text = "DOC ABONADO"
                Dim comprobantes As String = ""
                Do While Not pcliente.EOF
                    comprobantes = comprobantes & "N. " & pcliente.Fields("comprobante").Value & vbCrLf
                    pcliente.MoveNext()
                Loop
                MsgBox("ABONOS REGISTRADOS CON COMPROBANTES  " & comprobantes)

            End If
            pcliente.Close()

            If cmbtipodoc.Text <> "NENTREGA" Then
                ' A result of 1 means credit notes exist for this document, so it is locked with
                ' the "NC DOC." label.
                If VerificarNCDeVentas(notacredito, numeroventa) = 1 Then
                    Button1.Enabled = False
                    Button3.Enabled = False
                    lbleliminado.Visible = True
                    lbleliminado.Text = "NC DOC."
                End If
            End If

            ' The stored total is kept apart from the fields that get recalculated.
            txttotalanterior.Text = rs1.Fields("ttotal").Value

            TXTANTICIPONUMERO.Text = rs1.Fields("ANTICIPONUMERO").Value
            txtconcepto.Text = rs1.Fields("descripcion").Value
            txtruc.Text = rs1.Fields("cliente").Value
            txtnombre.Text = rs1.Fields("nombre").Value
            txtdir.Text = rs1.Fields("direccion").Value
            txttelf.Text = rs1.Fields("telefono").Value
            cmbtipopago.Text = rs1.Fields("pago").Value
            cmbplazo.Text = rs1.Fields("plazo").Value
            txtcontado.Text = rs1.Fields("contado").Value
            txtcredito.Text = rs1.Fields("credito").Value
            txtcheque.Text = rs1.Fields("cheque").Value
            txtnumcheque.Text = rs1.Fields("numcheque").Value
            txtbanco.Text = rs1.Fields("banco").Value
            txtdescuentoporc.Text = rs1.Fields("descuento").Value
            txttransporte.Text = rs1.Fields("TRANSPORTE").Value
            dtfecha.Value = rs1.Fields("fecha").Value
            txtporciva.Text = rs1.Fields("retencioniva").Value
            txtporcrenta.Text = rs1.Fields("retencionimpuesto").Value
            txtvalortarjeta.Text = rs1.Fields("valortarjeta").Value
            cmbtipopagotarjeta.Text = rs1.Fields("tipocredito").Value
            txtnombretarjeta.Text = rs1.Fields("tarjetacred").Value
            txtnlote.Text = rs1.Fields("numerotarjeta").Value
            txtmeses.Text = rs1.Fields("mesesplazo").Value
            txtvendedor.Text = rs1.Fields("VENDEDOR").Value
            ' The guide lookup below depends on this checkbox value taken from the header.
            chkconguia.Checked = rs1.Fields("conguia").Value
            txtanticipo.Text = rs1.Fields("valoranticipo").Value
            txttipoflujo.Text = rs1.Fields("CUENTAFLUJO").Value

            txtivaporc.Text = rs1.Fields("iva").Value
            txttipopagosri.Text = rs1.Fields("tipopagoSRI").Value
            txtpropina.Text = rs1.Fields("PROPINA_VALOR").Value
            txtpropinaporcentaje.Text = rs1.Fields("PROPINA_PORCENTAJE").Value

            ' When no guide row matches, txtnumguia stays empty from the reset above, so the key
            ' lookup then searches for an empty guide number.
            If chkconguia.Checked Then
                Dim rsguia As New ADODB.Recordset
                rsguia.Open("select * from  guiaderemision where factura='" & Replace(numeroventa, "'", "''") & "'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rsguia.EOF Then
                    txtnumguia.Text = rsguia.Fields("numguia").Value
                    dtfechaemiteguia.Value = rsguia.Fields("fechaemision").Value
                    dtfechainicio.Value = rsguia.Fields("fechainicio").Value
                    dtfechafin.Value = rsguia.Fields("fechafin").Value
                    txtmotivo.Text = rsguia.Fields("motivo").Value
                    txtpuntopartida.Text = rsguia.Fields("puntopartida").Value
                    txtpuntollegada.Text = rsguia.Fields("puntollegada").Value
                    txttransnombre.Text = rsguia.Fields("transnombre").Value
                    txttransruc.Text = rsguia.Fields("transruc").Value
                    txtplacas.Text = rsguia.Fields("placas").Value

                    txtdocaduanero.Text = rsguia.Fields("docaduanero").Value
                    txtcodigoestablecimiento.Text = rsguia.Fields("codigoestablecimiento").Value
                    txtruta.Text = rsguia.Fields("ruta").Value
                End If
                rsguia.Close()
                rsguia = New ADODB.Recordset
                rsguia.Open("select * from Documentos_Electronicos where Tipo_documento='GUIA' and Numero_documento='" & Replace(txtnumguia.Text, "'", "''") & "'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rsguia.EOF Then
                    MsgBox("El Numero de autorizacion electronica de la guia " & rsguia.Fields("Clave_acceso").Value & " se ha copiado al portapapeles")
                    Clipboard.SetText(rsguia.Fields("Clave_acceso").Value)
                End If
            End If
            '****************************************************
            g.Rows = 1
            Dim rs As New ADODB.Recordset
            ' The inner join on product code and warehouse drops any detail line without a
            ' matching product row. Ordering by ordenitem keeps the lines in their saved order.
            rs.Open("select det.*,p.stock from " & egresodet & " det,productos p where det.codigo=p.codigo and det.bodegas=p.cbodega and det.refEgreso='" & Replace(numeroventa, "'", "''") & "' order by ordenitem", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Do While Not rs.EOF
                g.Rows = g.Rows + 1
                g.TextMatrix(g.Rows - 1, 0) = rs.Fields("bodegas").Value
                g.TextMatrix(g.Rows - 1, 1) = rs.Fields("codigo").Value
                g.TextMatrix(g.Rows - 1, 2) = rs.Fields("descripcionp").Value
                g.TextMatrix(g.Rows - 1, 3) = rs.Fields("cantidad").Value
                g.TextMatrix(g.Rows - 1, 4) = rs.Fields("precio").Value
                ' The amount is rounded to three decimals, for example 2 × 1.23456 = 2.46912 shown
                ' as 2.469.
                g.TextMatrix(g.Rows - 1, 5) = Math.Round(rs.Fields("cantidad").Value * rs.Fields("precio").Value, 3)
                ' The quantity already on this document is added back to stock, so with stock 5
                ' and quantity 3 the column shows 8.
                g.TextMatrix(g.Rows - 1, 6) = rs.Fields("stock").Value + rs.Fields("cantidad").Value
                g.TextMatrix(g.Rows - 1, 7) = rs.Fields("conosiniva").Value
                g.TextMatrix(g.Rows - 1, 8) = rs.Fields("eti").Value
                g.TextMatrix(g.Rows - 1, 9) = rs.Fields("unid").Value
                g.TextMatrix(g.Rows - 1, 10) = rs.Fields("descitem").Value
                g.TextMatrix(g.Rows - 1, 11) = rs.Fields("valorantesdesc").Value
                g.TextMatrix(g.Rows - 1, 12) = rs.Fields("tipodeprecio").Value
                ' Setting Row and Col selects the cell that CellBackColor paints. Lines whose unid
                ' is not 1 get columns 1, 2, 8 and 9 in yellow.
                If rs.Fields("unid").Value <> 1 Then
                    g.Row = g.Rows - 1
                    g.Col = 1
                    g.CellBackColor = Color.Yellow
                    g.Col = 2
                    g.CellBackColor = Color.Yellow
                    g.Col = 8
                    g.CellBackColor = Color.Yellow
                    g.Col = 9
                    g.CellBackColor = Color.Yellow
                End If
                rs.MoveNext()
            Loop
            ' This check comes after all the others, so any user type other than ADMINISTRADOR
            ' ends with both buttons disabled whatever the earlier checks decided.
            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                Button3.Enabled = False
                Button1.Enabled = False
            End If
            rs.Close()
            TabControl.Visible = False
        End If
        ' The header recordset is closed here only after the detail lines have been read from it.
        rs1.Close()
        Finally
        ' The connection is closed even when a query or field read throws.
        CON.Close()
        End Try
        ' Totales sits after the Finally block, so it runs only when the Try block finishes
        ' without an exception, by which time the connection is already closed.
        Totales()

    End Sub

End Class
