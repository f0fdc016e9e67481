' Loads a stored purchase document into the form for review or update, and lets the number field
' start that load. PresentarCompra first requires the password dialog and a Yes answer, then maps
' cmbtipodoc to a set of header, detail, payable-account and note tables, so every later query
' targets the same document type. Over one ADODB connection it sums the document's notes, reads
' the header joined to its supplier, and raises warnings for advances, payments, notes and
' electronic records. Any of those conditions, or a non-administrator user, disables Button1 and
' Button3. It then fills the fields and grid g from the header and detail rows and ends with
' Totales, while txtnumero_KeyDown feeds it a number via F1 or Enter.
Imports System.Math

Partial Public Class FrmCompraNuevo1
    Inherits System.Windows.Forms.Form

    Sub PresentarCompra(ByVal numerocompra As Long)
        ' The dialog runs modally, so CLAVECOMPROBACION is read only after it closes; "NO" returns
        ' before any connection is opened or any field is changed.
        FrmUsuarioClave.ShowDialog()
        If CLAVECOMPROBACION = "NO" Then
            Exit Sub
        End If
        If MsgBox("Va a modificar un documento Continuar S/N", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The defaults equal the FACTURA tables, so a cmbtipodoc text not matched below falls back
        ' to the invoice tables.
        Dim nombrecabecera As String = "ingresocab"
        Dim nombredetalle As String = "ingresodet"
        Dim nombrectasxpagar As String = "proveedorcuenta"
        Dim nombretablanc As String = "notadebitocab"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                nombrecabecera = "ingresocab"
                nombredetalle = "ingresodet"
                nombrectasxpagar = "proveedorcuenta"
                nombretablanc = "notadebitocab"
            Case "NVENTA"
                nombrecabecera = "ingresonvcab"
                nombredetalle = "ingresonvdet"
                nombrectasxpagar = "proveedorcuentanv"
                nombretablanc = "NOTADEBITONVCAB"
            Case "NENTREGA"
                nombrecabecera = "ingresonecab"
                nombredetalle = "ingresonedet"
                nombrectasxpagar = "proveedorcuentane"
                nombretablanc = "NOTADEBITONECAB"
            Case "LCOMPRA"
                nombrecabecera = "lcompracab"
                nombredetalle = "lcompradet"
                nombrectasxpagar = "proveedorcuentalc"
                nombretablanc = "NOTADEBITOLCCAB"
        End Select
        ' All queries below share this connection. Its string is built from the global name,
        ' database and password values, and it is closed only at the end of the method.
        Dim Cn As New ADODB.Connection
        ' In VB.NET all four names get the Recordset type, not just rs4.
        Dim rs, rs2, rs3, rs4 As ADODB.Recordset
        Cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        If cmbtipocompra.Text = "LCOMPRA" Then
            rs = New ADODB.Recordset
            ' Only reached when cmbtipocompra says LCOMPRA. A match puts the document's access key
            ' on the clipboard and tells the user.
            rs.Open("select * from Documentos_Electronicos where Tipo_documento='LCOMPRA' and Numero_documento='" & numerocompra & "'", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If (rs.EOF = False) Then
                MsgBox("El Numero de autorizacion electronica " & rs.Fields("Clave_acceso").Value() & " se ha copiado al portapapeles")
                Clipboard.SetText(rs.Fields("Clave_acceso").Value())
            End If
        End If
        LBLTOTALNC.Text = ""
        rs = New ADODB.Recordset
        ' Reads the notes of the document type's own table. Deleted notes are excluded. When
        ' no note exists, SUM is NULL and the label shows 0.
        rs.Open("select SUM(CONTADO+CREDITO+CHEQUE) AS TOTALNC from " & nombretablanc & " WHERE ESTADO<>'ELIMINADO' AND NFACTURA=" & numerocompra & "", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            ' The label shows 0 when the sum is null, otherwise a prefixed text; for example, a
            ' sum of 12.5 shows "TOTAL NC.12.5".
            LBLTOTALNC.Text = IIf(IsDBNull(rs.Fields("TOTALNC").Value), 0, "TOTAL NC." & rs.Fields("TOTALNC").Value)
        End If
        rs.Close()
        rs = New ADODB.Recordset
        ' The inner join on proveedores.ruc means a header whose supplier row is missing is
        ' treated as not found. In that case, only the notes label and Totales change the form.
        rs.Open("select cab.*,prov.nombre,prov.telefono,prov.direccion from " & nombrecabecera & " CAB,proveedores prov where cab.proveedor=prov.ruc and cab.refingreso=" & numerocompra & "", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If (rs.EOF = False) Then
            txtnumret.Enabled = False
            lblpuntoemisionretencion.Text = rs.Fields("serieret").Value()
            Button1.Text = "Actualizar"
            cmbtipodoc.Enabled = False
            ' Deleted or processed documents are read-only: the save and delete buttons are
            ' disabled and the state is shown in lbleliminado.
            If rs.Fields("estado").Value() = "ELIMINADO" Or rs.Fields("estado").Value() = "PROCESADO" Then
                Button1.Enabled = False
                Button3.Enabled = False
                lbleliminado.Visible = True
                lbleliminado.Text = rs.Fields("estado").Value()
            Else
                Button1.Enabled = True
                Button3.Enabled = True
                lbleliminado.Visible = False
            End If
            rs3 = New ADODB.Recordset
            ' This check is informational only. Unlike the checks that follow, it does not lock
            ' the buttons.
            rs3.Open("select * from proveedoranticipos where tipodoc='" & Replace(cmbtipodoc.Text, "'", "''") & "' and numfactura='" & numerocompra & "'", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If (rs3.EOF = False) Then
                MsgBox("Se ha aplicado Anticipo a esta factura", MsgBoxStyle.Critical, "Informacion")
            End If
            rs3.Close()
            rs2 = New ADODB.Recordset
            ' Any ABONO row against this document locks it. The loop collects each voucher number
            ' on its own line, for example "N. 15" then "N. 22".
            rs2.Open("select * from " & nombrectasxpagar & " pc where pc.INGRESO=" & numerocompra & " and pc.descripcion='ABONO'", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If (rs2.EOF = False) Then
                Button1.Enabled = False
                Button3.Enabled = False
                lbleliminado.Visible = True
                lbleliminado.Text = "DOC ABONADO"
                Dim nrosabonos As String = ""
                While rs2.EOF = False
                    nrosabonos = nrosabonos & "N. " & rs2.Fields("comprobante").Value & vbCrLf
                    rs2.MoveNext()
                End While
                MsgBox("ABONOS REGISTRADOS CON COMPROBANTES  " & nrosabonos)
            End If
            rs2.Close()

            If cmbtipodoc.Text <> "NENTREGA" Then
                ' A result of 1 locks the document as having a note. Delivery notes skip this
                ' check entirely.
                If VerificarNCDeCompras(nombretablanc, numerocompra) = 1 Then
                    Button1.Enabled = False
                    Button3.Enabled = False
                    lbleliminado.Visible = True
                    lbleliminado.Text = "NC DOC."
                End If
            End If

            TXTNUMRECIBOTARJETA.Text = rs.Fields("NUMRECIBOTARJETA").Value()
            ' The stored expiry value gets "01/" prefixed so DateValue can parse it as the first
            ' day. The same assignment is repeated further down.
            dtfechacaduca.Value = DateValue("01/" & rs.Fields("fechacaduca").Value())
            txtcodcompra.Text = rs.Fields("CODIGOCOMPRA").Value()
            TXTANTICIPONUMERO.Text = rs.Fields("ANTICIPONUMERO").Value()
            txtconcepto.Text = rs.Fields("descripcion").Value()
            txtruc.Text = rs.Fields("PROVEEDOR").Value()
            txtnombre.Text = rs.Fields("nombre").Value()
            txtdir.Text = rs.Fields("direccion").Value()
            txttelf.Text = rs.Fields("telefono").Value()
            ' The supplier's number is split by fixed positions, skipping characters 4 and 8. For
            ' example, "001-002-000123456" gives "001", "002" and "000123456".
            txtnum1.Text = Mid(rs.Fields("facturaproveedor").Value(), 1, 3)
            txtnum2.Text = Mid(rs.Fields("facturaproveedor").Value(), 5, 3)
            txtnum3.Text = Mid(rs.Fields("facturaproveedor").Value(), 9, 15)
            ' The term first: picking it sets CONTADO or CREDITO (cmbplazo_SelectedIndexChanged),
            ' so the stored payment form, COMBINADO too, has to come after it.
            cmbplazo.Text = rs.Fields("plazo").Value()
            cmbtipopago.Text = rs.Fields("pago").Value()
            txtcodret.Text = rs.Fields("codigoretencion").Value()
            txtcodsust.Text = rs.Fields("codigosustento").Value()
            txtcontado.Text = rs.Fields("contado").Value()
            txtcredito.Text = rs.Fields("credito").Value()
            txtcheque.Text = rs.Fields("cheque").Value()
            txtnumcheque.Text = rs.Fields("numcheque").Value()
            txtbanco.Text = rs.Fields("banco").Value()
            txtautoriza.Text = rs.Fields("numeroautorizacion").Value()
            txtnumret.Text = rs.Fields("numeroretencion").Value()
            ' These lookups read cmbtipocompra before it is reloaded from the header further down.
            If cmbtipocompra.Text = "FACTURA" Then
                rs3 = New ADODB.Recordset
                rs3.Open("select * from Documentos_Electronicos where Tipo_documento='RETENCION' and Numero_documento='" & Replace(txtnumret.Text, "'", "''") & "'", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If (rs3.EOF = False) Then
                    MsgBox("El Numero de autorizacion electronica de retencion " & rs3.Fields("Clave_acceso").Value() & " se ha copiado al portapapeles")
                    Clipboard.SetText(rs3.Fields("Clave_acceso").Value())
                End If
            End If
            If cmbtipocompra.Text = "LCOMPRA" Then
                rs3 = New ADODB.Recordset
                rs3.Open("select * from Documentos_Electronicos where Tipo_documento='RETENCION-LC' and Numero_documento='" & Replace(txtnumret.Text, "'", "''") & "'", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If (rs3.EOF = False) Then
                    MsgBox("El Numero de autorizacion electronica de retencion LC " & rs3.Fields("Clave_acceso").Value() & " se ha copiado al portapapeles")
                    Clipboard.SetText(rs3.Fields("Clave_acceso").Value())
                End If
            End If
            TXTICE.Text = rs.Fields("ICE").Value()
            rs3 = New ADODB.Recordset
            ' Two separate sources can flag the withholding as electronic, so the same warning may
            ' appear twice.
            rs3.Open("select * from GENERADOS where TIPODOC='RET' AND FACTURA='" & Replace(txtnumret.Text, "'", "''") & "'", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs3.EOF = False Then
                MsgBox("PRECAUCION: Este documento es electronico, si modifica algun valor no se modificara en archivo SRI, " & vbCrLf & "si algo esta mal en este documento eliminelo y tambien en pagina SRI y luego vuelva a ingresar el documento", MsgBoxStyle.Critical)
            End If
            rs3.Close()
            rs3 = New ADODB.Recordset
            rs3.Open("select * from Documentos_Electronicos where TIPO_DOCUMENTO='RETENCION' AND NUMERO_DOCUMENTO='" & Replace(txtnumret.Text, "'", "''") & "'", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If (rs3.EOF = False) Then
                MsgBox("PRECAUCION: Este documento es electronico, si modifica algun valor no se modificara en archivo SRI, " & vbCrLf & "si algo esta mal en este documento eliminelo y tambien en pagina SRI y luego vuelva a ingresar el documento", MsgBoxStyle.Critical)
            End If
            rs3.Close()
            ' Any value other than "B" selects the service option. The same rule applies to the
            ' second pair of options.
            If rs.Fields("bienoservicio").Value() = "B" Then
                optionbien.Checked = True
            Else
                optionservicio.Checked = True
            End If
            If rs.Fields("bienoservicio2").Value() = "B" Then
                optionbien2.Checked = True
            Else
                optionservicio2.Checked = True
            End If
            txtdescuentoporc.Text = rs.Fields("descuento").Value()
            txtporcrenta.Text = rs.Fields("retencionimpuesto").Value()
            txtporciva.Text = rs.Fields("retencioniva").Value()
            txttransporte.Text = rs.Fields("transporte").Value()
            dtfecha.Value = rs.Fields("fecha").Value()
            ' The purchase type from the header replaces whatever the combo held before. The
            ' earlier LCOMPRA and FACTURA checks ran on the previous value.
            cmbtipocompra.Text = rs.Fields("tipodecompra").Value()
            dtfechacaduca.Value = DateValue("01/" & rs.Fields("fechacaduca").Value())
            baseimp2.Text = rs.Fields("baseimp2").Value()
            valoriva2.Text = rs.Fields("valoriva2").Value()
            porcretrenta2.Text = rs.Fields("porcretrenta2").Value()
            porcretiva2.Text = rs.Fields("porcretiva2").Value()
            valorretrta2.Text = rs.Fields("valorretrta2").Value()
            valorretiva2.Text = rs.Fields("valorretiva2").Value()
            txtcodret2.Text = rs.Fields("codret2").Value()
            txtanticipo.Text = rs.Fields("valoranticipo").Value()
            txttipoflujo.Text = rs.Fields("CUENTAFLUJO").Value()
            txttipopagosri.Text = rs.Fields("tipopagoSRI").Value()
            txtivaporc.Text = rs.Fields("iva").Value()
            ' Keeps only row 0, assumed to be the header, and drops the rows of any previously
            ' loaded document before the detail rows are appended.
            g.Rows = 1
            rs2 = New ADODB.Recordset
            rs2.Open("select det.* from " & nombredetalle & " det where det.refingreso=" & numerocompra & "", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Do While (rs2.EOF = False)
                g.Rows = g.Rows + 1
                g.set_TextMatrix(g.Rows - 1, 0, rs2.Fields("bodegas").Value())
                g.set_TextMatrix(g.Rows - 1, 1, rs2.Fields("codigo").Value())
                g.set_TextMatrix(g.Rows - 1, 2, rs2.Fields("descripcionp").Value())
                g.set_TextMatrix(g.Rows - 1, 3, rs2.Fields("cantidad").Value())
                g.set_TextMatrix(g.Rows - 1, 4, rs2.Fields("costo").Value())
                ' Column 5 is the line total rounded to 3 decimals; for example, 3 × 1.23456 =
                ' 3.70368 becomes 3.704.
                g.set_TextMatrix(g.Rows - 1, 5, Math.Round(rs2.Fields("cantidad").Value() * rs2.Fields("costo").Value(), 3))
                rs4 = New ADODB.Recordset
                ' Appending "" turns a null code or warehouse into an empty string before the
                ' quotes are doubled. Stock is looked up per product and warehouse pair.
                rs4.Open("select stock from productos where codigo='" & Replace(rs2.Fields("codigo").Value() & "", "'", "''") & "' and cbodega='" & Replace(rs2.Fields("bodegas").Value() & "", "'", "''") & "'", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                ' If no product row matches, column 6 is left empty for this line.
                If (rs4.EOF = False) Then
                    g.set_TextMatrix(g.Rows - 1, 6, rs4.Fields("stock").Value())
                End If
                rs4.Close()
                g.set_TextMatrix(g.Rows - 1, 7, rs2.Fields("conosiniva").Value())
                g.set_TextMatrix(g.Rows - 1, 8, rs2.Fields("eti").Value())
                g.set_TextMatrix(g.Rows - 1, 9, rs2.Fields("unid").Value())
                g.set_TextMatrix(g.Rows - 1, 10, rs2.Fields("CUENTACONTABLE").Value())
                rs2.MoveNext()
            Loop
            rs2.Close()
            ' Applied last, so a non-administrator can never update or delete, even when no lock
            ' condition was found above.
            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                Button3.Enabled = False
                Button1.Enabled = False
            End If
            tabcontrol.Visible = False
        End If
        rs.Close()
        Cn.Close()
        ' Totales runs even when no header was found, recomputing from whatever the form currently
        ' holds.
        Totales()
    End Sub

    Private Sub txtnumero_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumero.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim nombrecabecera As String = "ingresocab"
            Select Case cmbtipodoc.Text
                Case "FACTURA"
                    nombrecabecera = "ingresocab"
                Case "NVENTA"
                    nombrecabecera = "ingresonvcab"
                Case "NENTREGA"
                    nombrecabecera = "ingresonecab"
                Case "LCOMPRA"
                    nombrecabecera = "lcompracab"
            End Select
            ' F1 lists every header number with its supplier number for the current document type.
            ' A non-empty selection replaces the typed number but does not load it; Enter still
            ' has to be pressed.
            PresentarLista("select refingreso,facturaproveedor from " & nombrecabecera & " cab order by refingreso", "NUMERO  |FACTURA PROVEEDOR   ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then txtnumero.Text = CodigoSeleccionado
        End If
        If e.KeyCode = Keys.Enter Then
            ' Text that is empty or not a whole number is ignored.
            Dim numero As Long
            ' Enter is the only path that loads a document from this field.
            If Long.TryParse(txtnumero.Text, numero) Then PresentarCompra(numero)
        End If
    End Sub

    ''' <summary>
    ''' The handler is empty, so typing alone triggers nothing.
    ''' </summary>
    Private Sub txtnumero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnumero.TextChanged

    End Sub
End Class
