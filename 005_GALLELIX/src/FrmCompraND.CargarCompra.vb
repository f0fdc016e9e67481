' Builds debit notes against supplier purchases: it loads a chosen purchase into a working product
' table, fills the header fields, lists existing notes for a date range and proposes the next note
' number. Pressing F1 in the invoice box opens a picker; the chosen number goes to
' CargarProductosDeCompra, which calls BorrarTabla, rebuilds productosCompra from the purchase
' lines, checks and copies the purchase header, subtracts quantities already returned on other
' live notes and finally calls PresentarProv. The scratch tables productosCompra and
' OTRASNOTASDEBITO live in the database and are dropped and recreated on every load.
' Double-clicking a note grid row loads that note through PresentarND.
Imports System.Drawing.Printing
Imports crystaldecisions.windows.forms
Partial Public Class FrmCompraND
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 0 of the clicked row holds the note number, which is written to txtnumero before
    ''' PresentarND receives that same text.
    ''' </summary>
    Private Sub g2_DblClick(ByVal sender As Object, ByVal e As System.EventArgs)
        txtnumero.Text = g2.TextMatrix(g2.Row, 0)
        PresentarND(txtnumero.Text)
    End Sub

    Private Sub g3_DblClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub g3_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same as g2: column 0 of the selected row is the note number passed to PresentarND.
    ''' </summary>
    Private Sub g4_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles g4.DblClick
        txtnumero.Text = g4.TextMatrix(g4.Row, 0)
        PresentarND(txtnumero.Text)
    End Sub

    ''' <summary>
    ''' Any change of document type resets the form through NuevaND.
    ''' </summary>
    Private Sub cmbtipodoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbtipodoc.SelectedIndexChanged
        NuevaND()
    End Sub
    ''' <summary>
    ''' The proposed number is the highest numero stored in numeracion for the document type plus
    ''' one, e.g. a stored maximum of 41 gives 42. With no row or a NULL maximum it starts at 1. The
    ''' only mapped case, FACTURA, sets the same value as the default, so every type uses that key.
    ''' </summary>
    Sub NumeroND()
        Dim cn As ADODB.Connection
        Dim TIPODOCUMENTO As String = "NOTA DE DEBITO1"
        Dim rs As ADODB.Recordset
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                TIPODOCUMENTO = "NOTA DE DEBITO1"
        End Select
        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        rs = New ADODB.Recordset
        rs.Open("select max(numero) as maximo from numeracion where documento='" & TIPODOCUMENTO & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rs.EOF AndAlso Not IsDBNull(rs!maximo) Then
            txtnumero.Text = rs!maximo + 1
        Else
            txtnumero.Text = 1
        End If
        rs.Close()
        cn.Close()
    End Sub
    ''' <summary>
    ''' The four arguments are table names: purchase header, purchase detail, debit note header and
    ''' debit note detail. A blank invoice number exits after only the total and date labels are
    ''' cleared.
    ''' </summary>
    Sub CargarProductosDeCompra(ByVal TABLACOMPRA, ByVal TABLACOMPRADET, ByVal TABLANOTADEBITO, ByVal TABLANOTADEBITODET)
        lbltotal.Text = ""
        lblfechafactura.Text = ""
        Dim cn As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim VT As Double = 0
        If Trim(txtnumfactura.Text) = "" Then Exit Sub
        lblfechafactura.Text = ""
        txtruc.Text = ""
        txtnombre.Text = ""
        txtdir.Text = ""

        txtruc.Enabled = True

        txtivaporc.Text = ""
        lbltotal.Text = ""
        txtnum1.Text = ""
        txtnum2.Text = ""
        txtnum3.Text = ""
        ' Drops the scratch tables so the SELECT INTO statements below can create them again;
        ' SELECT INTO raises an error when the target table already exists.
        BorrarTabla()


        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' Copies the column layout of productos into a new table, and the following delete empties
        ' it, leaving an empty table with matching column types.
        cn.Execute("select codigo,descripcion,costo,stock,CBODEGA,eti1,unid1,CONOSINIVA into productosCompra from productos")
        cn.Execute("delete from productosCompra")
        ' Inserts one row per purchase detail line for the current bodega, provided the header is
        ' not ELIMINADO; the purchased quantity goes into stock. The blank descripcion and
        ' conosiniva values are placeholders overwritten by the update below. Val turns
        ' non-numeric text into 0.
        cn.Execute("insert into productosCompra select det.codigo,'                                                              ' as descripcion,det.COSTO,det.cantidad as stock,BODEGAS AS CBODEGA,eti as eti1,unid as unid1,' ' as conosiniva from " & TABLACOMPRA & " cab," & TABLACOMPRADET & " det where cab.refingreso=det.refingreso and cab.estado<>'ELIMINADO' and cab.refingreso=" & Val(txtnumfactura.Text) & " and det.bodegas='" & CODIGOBODEGA & "'")
        ' Access accepts a joined UPDATE of two tables, while the other engine needs UPDATE ...
        ' FROM; both copy description and tax flag from the product master of the same bodega.
        If TipoBase = "ACCESS" Then
            cn.Execute("update productos,productosCompra set productosCompra.descripcion=productos.descripcion,PRODUCTOScompra.CONOSINIVA=PRODUCTOS.CONOSINIVA where productos.codigo=productosCompra.codigo and productos.cbodega='" & CODIGOBODEGA & "'")

        Else
            cn.Execute("update productosCompra set productosCompra.descripcion=productos.descripcion,PRODUCTOScompra.CONOSINIVA=PRODUCTOS.CONOSINIVA from productos,productosCompra where productos.codigo=productosCompra.codigo and productos.cbodega='" & CODIGOBODEGA & "'")
        End If
        rs = New ADODB.Recordset
        rs.Open("select * from " & TABLACOMPRA & " where REFINGRESO=" & Val(txtnumfactura.Text), cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' A header in another bodega aborts the whole load. A deleted header, or an unprocessed
        ' one while check1 is unchecked, only clears txtnumfactura, so later queries run with Val
        ' of empty text, which is 0.
        If Not rs.EOF Then
            txtnumfactura.Enabled = False
            If rs!bodegac <> Trim(CODIGOBODEGA) Then MsgBox("Esta Factura esta en diferente bodega, cambie o establezca a la bodega " & rs!bodegac & " que registro esta venta", MsgBoxStyle.Critical, "Informacion") : txtnumfactura.Text = "" : rs.Close() : cn.Close() : Exit Sub
            If rs!estado = "ELIMINADO" Then
                MsgBox("Esta compra esta eliminada imposible hacer una nota de debito", MsgBoxStyle.Information, "Informacion")
                txtnumfactura.Text = ""
            End If
            If check1.Checked = False Then
                If rs!estado <> "PROCESADO" Then
                    MsgBox("Debe procesar esta compra antes de hacer una nota de debito", MsgBoxStyle.Information, "Informacion")
                    txtnumfactura.Text = ""
                End If
            End If
        End If
        rs.Close()

        rs = New ADODB.Recordset
        rs.Open("select * from " & TABLACOMPRA & " where REFINGRESO=" & Val(txtnumfactura.Text) & "", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then
            txttransporte.Text = rs!transporte
            txtruc.Text = rs!proveedor
            txtruc.Enabled = False
            txtivaporc.Text = rs!iva
            VT = rs!ttotal
            ' A zero header total falls back to the COMPRA debit in proveedorcuenta. That amount
            ' is then treated as credit, and the IVA percent comes from the FIVA setting, with 12
            ' when the setting is missing.
            If VT = 0 Then
                Dim r1 As New ADODB.Recordset
                r1.Open("select debe from proveedorcuenta where descripcion='COMPRA' and ingreSo=" & Val(txtnumfactura.Text) & "", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Dim T1 As Long = 0
                If Not r1.EOF Then
                    cmbtipopago.Text = "CREDITO"
                    VT = r1!debe
                    txtcredito.Text = r1!debe
                    txtivaporc.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVA", 12)
                    T1 = 1
                End If
                r1.Close()
            End If
            lblfechafactura.Text = rs.Fields!fecha.Value
            ' The supplier invoice is split at fixed positions 1-3, 5-7 and 9 onward, skipping the
            ' characters at 4 and 8; "001-002-000012345" gives 001, 002 and 000012345.
            txtnum1.Text = Mid(rs.Fields!facturaproveedor.Value, 1, 3)
            txtnum2.Text = Mid(rs.Fields!facturaproveedor.Value, 5, 3)
            txtnum3.Text = Mid(rs.Fields!facturaproveedor.Value, 9, 15)
            ' Credit is tested after cash, so a purchase with both amounts shows CREDITO.
            If rs!contado <> 0 Then cmbtipopago.Text = "CONTADO"
            If rs!credito <> 0 Then cmbtipopago.Text = "CREDITO"
            txtcontado.Text = rs!contado
            txtcredito.Text = rs!credito
            txtdescuentoporc.Text = rs!descuento

            If rs!descuento <> 0 Then
                ' Answering No keeps the note without discount by forcing the percentage to 0.
                If MsgBox("Esta documento tiene descuento, aplicar nota credito con descuento", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then txtdescuentoporc.Text = 0
            End If
            g.Enabled = True
        End If
        rs.Close()

        rs = New ADODB.Recordset
        ' Sums the totals of non-deleted notes already issued for this invoice; with none, SUM
        ' returns NULL, which becomes 0.
        rs.Open("select SUM(TTOTAL) AS TTOTAL1 from " & TABLANOTADEBITO & " where NFACTURA='" & Val(txtnumfactura.Text) & "' and estado<>'ELIMINADO'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Dim TTOTAL As Double = 0
        If Not rs.EOF Then
            TTOTAL = IIf(IsDBNull(rs.Fields!ttotal1.Value), 0, rs.Fields!ttotal1.Value)
        End If
        rs.Close()
        ' The label shows what can still be charged, e.g. a purchase of 112.00 with earlier notes
        ' for 30.50 shows 81.50.
        lbltotal.Text = Format(VT - TTOTAL, "0.00")

        ' Gathers the detail lines of earlier live notes for this invoice so their quantities can
        ' be subtracted from productosCompra.
        cn.Execute("SELECT cab.NFACTURA,det.* INTO OTRASNOTASDEBITO FROM " & TABLANOTADEBITO & " cab," & TABLANOTADEBITODET & " det WHERE cab.REFINGRESO=det.REFINGRESO AND NFACTURA='" & Replace(txtnumfactura.Text, "'", "''") & "' AND ESTADO<>'ELIMINADO'")

        ' Access subtracts through a join. The other engine subtracts a per-code SUM, and the IN
        ' filter keeps codes without earlier notes from receiving a NULL stock. Example: 10 bought
        ' with earlier notes of 3 and 2 leaves 5.
        If TipoBase = "ACCESS" Then
            cn.Execute("UPDATE productosCompra,OTRASNOTASDEBITO SET productosCompra.STOCK= productosCompra.STOCK-OTRASNOTASDEBITO.CANTIDAD WHERE productosCompra.CODIGO=OTRASNOTASDEBITO.CODIGO")
        Else
            cn.Execute("UPDATE productosCompra SET productosCompra.STOCK= productosCompra.STOCK-(SELECT SUM(OTRASNOTASDEBITO.CANTIDAD) FROM OTRASNOTASDEBITO WHERE OTRASNOTASDEBITO.CODIGO=productosCompra.CODIGO) WHERE productosCompra.CODIGO IN (SELECT OTRASNOTASDEBITO.CODIGO FROM OTRASNOTASDEBITO)")
        End If
        ' Lines with less than one unit left are removed, so fully returned items are not offered
        ' again.
        cn.Execute("delete from productosCompra WHERE STOCK<1")

        cn.Close()
        ' PresentarProv runs only after the connection is closed.
        PresentarProv()
    End Sub

    ''' <summary>
    ''' F1 lists non-deleted purchases, newest first, through PresentarLista, which hands back the
    ''' choice in CodigoSeleccionado. That value is cleared after use so a later cancelled pick
    ''' cannot reload the old one.
    ''' </summary>
    Private Sub txtnumfactura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumfactura.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim NOMBRETABLA1 As String = "ingresocab"
            Dim NOMBRETABLA2 As String = "ingresodet"
            Dim NOMBRETABLA As String = "notadebitoNDcab"
            Dim NOMBRETALBA2 As String = "notadebitoNDdet"
            Select Case cmbtipodoc.Text
                Case "FACTURA"
                    NOMBRETABLA1 = "ingresocab"
                    NOMBRETABLA2 = "ingresodet"
                    NOMBRETABLA = "notadebitoNDcab"
                    NOMBRETALBA2 = "notadebitoNDdet"
            End Select
            PresentarLista("select refingreso,facturaproveedor from " & NOMBRETABLA1 & " where (estado<>'ELIMINADO') order by REFINGRESO DESC", "NUMERO     |  FACTURA PROVEEDOR                     ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtnumfactura.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                CargarProductosDeCompra(NOMBRETABLA1, NOMBRETABLA2, NOMBRETABLA, NOMBRETALBA2)
            End If
        End If
    End Sub

    Private Sub txtnumfactura_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnumfactura.TextChanged

    End Sub
    ''' <summary>
    ''' On Error Resume Next lets the drops pass when a table does not exist yet; any other error in
    ''' this method is also ignored.
    ''' </summary>
    Sub BorrarTabla()
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)

        cn.Execute("drop table productosCompra")
        cn.Execute("drop table OTRASNOTASDEBITO")
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Fills g1 with notes whose date lies between dtdesde and dthasta inclusive, joined to their
    ''' supplier by RUC. sigfech and FORMATF supply the date delimiter and format the engine
    ''' expects.
    ''' </summary>
    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim TABLA As String = "notadebitoNDcab"
        Dim TABLADET As String = "notadebitoNDdet"
        Dim cn As ADODB.Connection
        Dim rs As ADODB.Recordset
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                TABLA = "notadebitoNDcab"
                TABLADET = "notadebitoNDdet"
        End Select
        With g1
            ' Rows = 1 keeps only the header row, so repeated searches do not add to old results.
            .Rows = 1

            cn = New ADODB.Connection
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.Open(NombreCONEXION & NombreBD & contraseñabd)

            rs = New ADODB.Recordset
            rs.Open("SELECT cab.NUMERORETENCION,cab.refingreso, DESCRIPCION, FECHA, cab.ESTADO, FACTURAPROVEEDOR, PROVEEDOR,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & TABLA & " cab,PROVEEDORES p Where FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & "  AND cab.PROVEEDOR=p.RUC ORDER BY cab.REFINGRESO DESC; ", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            .FormatString = "REF  |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC PROVEED.         |   RUC PROVEEDOR     |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  |NUM.RETENCION"

            ' The grid is hidden while rows are added and shown again once the recordset is
            ' exhausted.
            .Visible = False
            While Not rs.EOF
                .Rows = .Rows + 1

                .TextMatrix(.Rows - 1, 0) = rs!refingreso
                .TextMatrix(.Rows - 1, 1) = rs!descripcion
                .TextMatrix(.Rows - 1, 2) = Format(DateValue(rs.Fields!fecha.Value), "dd/MM/yyyy")
                .TextMatrix(.Rows - 1, 3) = rs!estado
                .TextMatrix(.Rows - 1, 4) = rs!facturaproveedor
                .TextMatrix(.Rows - 1, 5) = rs!proveedor
                .TextMatrix(.Rows - 1, 6) = rs!nombre
                .TextMatrix(.Rows - 1, 7) = Format(rs!tsubtotalsiniva, "0.00")
                .TextMatrix(.Rows - 1, 8) = Format(rs!tsubtotalconiva, "0.00")
                .TextMatrix(.Rows - 1, 9) = Format(rs!transporte, "0.00")
                .TextMatrix(.Rows - 1, 10) = Format(rs!iva, "0.00")
                .TextMatrix(.Rows - 1, 11) = Format(rs!tvaloriva, "0.00")
                .TextMatrix(.Rows - 1, 12) = Format(rs!ttotal, "0.00")
                .TextMatrix(.Rows - 1, 13) = rs!RETENCIONIMPUESTO
                .TextMatrix(.Rows - 1, 14) = rs!retencioniva
                .TextMatrix(.Rows - 1, 15) = rs!numeroretencion


                rs.MoveNext()
            End While
            .Visible = True
            rs.Close()
            cn.Close()

        End With

    End Sub
End Class
