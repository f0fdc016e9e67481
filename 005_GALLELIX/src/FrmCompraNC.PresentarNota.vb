' Loads a stored debit note for a purchase into this form and lets the user find one by number.
' The document-type combo picks which set of header, detail and payment tables is read. In the
' number box, F1 opens a picker over the header table and Enter loads the typed number through
' PresentarND. PresentarND fills the header fields, rebuilds the grid from the detail rows,
' disables buttons for deleted, paid or non-administrator cases, closes its connection and then
' recomputes totals through Totales.
Imports ADODB
Partial Public Class FrmCompraNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' numerocompra is matched to refingreso in the header and detail tables and to INGRESO in the
    ''' payment table. If no header row matches, the form's fields keep their previous values, but
    ''' Totales still runs.
    ''' </summary>
    Public Sub PresentarND(ByVal numerocompra As Long)
        Dim cn As ADODB.Connection
        Dim cab As Recordset
        Dim det As Recordset
        Dim abonos As Recordset
        Dim tabla1 As String = "notadebitocab"
        Dim tabla2 As String = "notadebitodet"
        Dim tabla3 As String = "notadebitocab"
        Dim tablanc As String = "proveedorcuentand"
        ' Any combo text other than the four listed keeps the FACTURA tables set in the
        ' declarations above.
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                tabla1 = "notadebitocab"
                tabla2 = "notadebitodet"
                tablanc = "proveedorcuentand"
                tabla3 = "notadebitocab"
            Case "NVENTA"
                tabla1 = "notadebitonvcab"
                tabla2 = "notadebitonvdet"
                tablanc = "proveedorcuentandnv"
                tabla3 = "NOTADEBITONVCAB"
            Case "NENTREGA"
                tabla1 = "notadebitonecab"
                tabla2 = "notadebitonedet"
                tablanc = "proveedorcuentandne"
                tabla3 = "NOTADEBITONECAB"
            Case "LCOMPRA"
                tabla1 = "notadebitolccab"
                tabla2 = "notadebitolcdet"
                tablanc = "proveedorcuentandlc"
                tabla3 = ""
        End Select
        cn = New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        ' The connection is opened before the Try, so if Open throws, the Finally block is not
        ' entered and Totales is not reached.
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Try
        cab = New Recordset

        ' The inner join on proveedor = ruc means a note whose supplier has no row in proveedores
        ' returns no rows and is treated as not found.
        cab.Open("select cab.*,prov.nombre,prov.telefono,prov.direccion from " & tabla1 & " CAB,proveedores prov where cab.proveedor=prov.ruc and cab.refingreso=" & numerocompra & "", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If cab.EOF = False Then
                TXTICE.Text = cab.Fields("ICE").Value
                ' Button1 is disabled whenever a note loads, whatever its state; only Button3
                ' depends on the estado check.
                Button1.Enabled = False
                cmbtipodoc.Enabled = False
                If cab.Fields("estado").Value = "ELIMINADO" Then
                    Button1.Enabled = False
                    Button3.Enabled = False
                    lbleliminado.Visible = True
                    lbleliminado.Text = cab.Fields("estado").Value
                Else
                    Button3.Enabled = True
                    lbleliminado.Visible = False
                End If
                'verificamos si esta abonado para bloquear
                abonos = New Recordset
                ' Any row described as ABONO for this number locks the note. Because this runs
                ' after the estado check, "DOC ABONADO" replaces the ELIMINADO label text when
                ' both apply.
                abonos.Open("select * from " & tablanc & " pc where pc.INGRESO=" & numerocompra & " and pc.descripcion='ABONO'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If abonos.EOF = False Then
                    Button1.Enabled = False
                    Button3.Enabled = False
                    lbleliminado.Visible = True
                    lbleliminado.Text = "DOC ABONADO"
                End If
                abonos.Close()
                txtnumfactura.Text = cab.Fields("nfactura").Value
                txtconcepto.Text = cab.Fields("descripcion").Value
                txtruc.Text = cab.Fields("PROVEEDOR").Value
                txtnombre.Text = cab.Fields("nombre").Value
                txtdir.Text = cab.Fields("direccion").Value
                txttelf.Text = cab.Fields("telefono").Value
                ' The supplier invoice number is cut at fixed positions: characters 1-3, 5-7, and
                ' up to 15 characters from position 9, so characters 4 and 8 are dropped as
                ' separators. For example, "001-002-000000123" gives "001", "002" and "000000123".
                txtnum1.Text = Mid(CStr(cab.Fields("facturaproveedor").Value), 1, 3)
                txtnum2.Text = Mid(CStr(cab.Fields("facturaproveedor").Value), 5, 3)
                txtnum3.Text = Mid(CStr(cab.Fields("facturaproveedor").Value), 9, 15)
                cmbtipopago.Text = cab.Fields("pago").Value
                cmbplazo.Text = cab.Fields("plazo").Value
                txtcodret.Text = cab.Fields("codigoretencion").Value
                txtcodsust.Text = cab.Fields("codigosustento").Value
                txtcontado.Text = cab.Fields("contado").Value
                txtcredito.Text = cab.Fields("credito").Value
                txtcheque.Text = cab.Fields("cheque").Value
                txtnumcheque.Text = cab.Fields("numcheque").Value
                txtbanco.Text = cab.Fields("banco").Value
                txtautoriza.Text = cab.Fields("numeroautorizacion").Value
                txtnumret.Text = cab.Fields("numeroretencion").Value
                ' Any value other than "B", including a different letter case, selects the service
                ' option.
                If cab.Fields("bienoservicio").Value = "B" Then
                    optionbien.Checked = True
                Else
                    optionservicio.Checked = True
                End If
                txtdescuentoporc.Text = cab.Fields("descuento").Value
                txtporcrenta.Text = cab.Fields("retencionimpuesto").Value
                txtporciva.Text = cab.Fields("retencioniva").Value
                'presentamos los detalles de la factura o nota de entrega o nota de venta
                g.Rows = 1
                det = New Recordset
                det.Open("select det.* from " & tabla2 & " det where det.refingreso=" & numerocompra & "", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Do Until det.EOF
                    g.Rows = g.Rows + 1
                    g.TextMatrix(g.Rows - 1, 0) = det.Fields("bodegas").Value
                    g.TextMatrix(g.Rows - 1, 1) = det.Fields("codigo").Value
                    g.TextMatrix(g.Rows - 1, 2) = det.Fields("descripcionp").Value
                    g.TextMatrix(g.Rows - 1, 3) = det.Fields("cantidad").Value
                    g.TextMatrix(g.Rows - 1, 4) = det.Fields("costo").Value
                    ' Column 5 is quantity times cost, rounded to three decimals. For example, 3 ×
                    ' 0.3337 = 1.0011 shows as 1.001.
                    g.TextMatrix(g.Rows - 1, 5) = Math.Round(det.Fields("cantidad").Value * det.Fields("costo").Value, 3)
                    ' Column 6 holds the quantity again, next to the one in column 3.
                    g.TextMatrix(g.Rows - 1, 6) = det.Fields("cantidad").Value
                    g.TextMatrix(g.Rows - 1, 7) = det.Fields("conosiniva").Value
                    g.TextMatrix(g.Rows - 1, 8) = det.Fields("eti").Value
                    g.TextMatrix(g.Rows - 1, 9) = det.Fields("unid").Value
                    det.MoveNext()
                Loop
                det.Close()
                ''quitamos opciones de guardar y de actualizar
                If TIPOUSUARIO <> "ADMINISTRADOR" Then
                    Button3.Enabled = False
                    Button1.Enabled = False
                End If
                TabControl.Visible = False
            End If
            cab.Close()
        Finally
            ' The connection is closed here even when reading a field throws; that exception then
            ' propagates and skips Totales.
            If cn.State = ObjectStateEnum.adStateOpen Then cn.Close()
        End Try
        ' Totales runs after the connection is closed, using the grid and fields as they now
        ' stand, including when no note was found.
        Totales()
    End Sub
    Private Sub txtnumero_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumero.KeyDown
        ' F1 lists notes from the header table that matches the current document type.
        If e.KeyCode = Keys.F1 Then
            Dim sql, tabla, seleccion As String
            tabla = "notadebitocab"
            seleccion = cmbtipodoc.Text
            Select Case seleccion
                Case "FACTURA"
                    tabla = "notadebitocab"
                Case "NVENTA"
                    tabla = "notadebitonvcab"
                Case "NENTREGA"
                    tabla = "notadebitonecab"
                Case "LCOMPRA"
                    tabla = "notadebitolccab"
            End Select
            ' Lists every note of the selected type.
            sql = "select refingreso,facturaproveedor from " & tabla & " cab order by refingreso"
            ' PresentarLista shows the query's rows. The chosen refingreso comes back in
            ' CodigoSeleccionado, and an empty value means nothing was picked. Picking only fills
            ' the box; the note loads when Enter is pressed.
            PresentarLista(sql, "NUMERO  |FACTURA PROVEEDOR   ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtnumero.Text = CodigoSeleccionado
            End If

        End If
        If e.KeyCode = Keys.Enter Then
            ' Text that is empty or not a whole number is ignored.
            Dim numero As Long
            If Long.TryParse(txtnumero.Text, numero) Then PresentarND(numero)
        End If
    End Sub

    Private Sub txtnumero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnumero.TextChanged

    End Sub


End Class
