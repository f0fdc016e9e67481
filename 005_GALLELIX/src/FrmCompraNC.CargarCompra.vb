' Loads a supplier purchase into the debit-note form and works out which of its products can still
' be returned. Pressing F1 in the purchase-number box picks a set of header and detail tables from
' the document-type combo and shows a selection list. It then calls CargarProductosDeCompra, which
' has BorrarTabla drop the scratch tables productosCompra and OTRASNOTASDEBITO and then rebuilds
' them. The purchase's lines are copied into productosCompra, quantities already covered by
' non-deleted debit notes for that purchase are subtracted, and rows left under one unit are
' removed. NumeroND proposes the next note number, and a double-click on a grid loads an existing
' note through PresentarND.
Imports ADODB
Partial Public Class FrmCompraNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F1 opens a product picker limited to the current warehouse (CODIGOBODEGA). The picker
    ''' reports its choice through the shared CodigoSeleccionado and DescripcionSeleccionado values.
    ''' They are cleared right after being copied, so a later list closed without a choice still
    ''' fails the non-empty check.
    ''' </summary>
    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select CODIGO,DESCRIPCION from PRODUCTOS WHERE CBODEGA='" & CODIGOBODEGA & "' order by DESCRIPCION", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtcodigo.Text = CodigoSeleccionado
                txtdescripcionprod.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                PresentarProd()
            End If
        End If
    End Sub
    Private Sub txtcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged

    End Sub
    ''' <summary>
    ''' The g2, g3 and g4 grids behave the same way: column 0 of the clicked row is taken as the
    ''' note number, put in txtnumero and loaded.
    ''' </summary>
    Private Sub g2_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g2.DblClick
        txtnumero.Text = g2.TextMatrix(g2.Row, 0)
        PresentarND(txtnumero.Text)
    End Sub
    Private Sub g3_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g3.DblClick
        txtnumero.Text = g3.TextMatrix(g3.Row, 0)
        PresentarND(txtnumero.Text)
    End Sub

    Private Sub g3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g3.Enter

    End Sub

    Private Sub g4_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g4.DblClick
        txtnumero.Text = g4.TextMatrix(g4.Row, 0)
        PresentarND(txtnumero.Text)
    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipodoc.SelectedIndexChanged
        NuevaND()
    End Sub

    ''' <summary>
    ''' Maps the document type to its key in the numeracion table and proposes the highest stored
    ''' number plus one. Any type text not listed keeps the "NOTA DE DEBITO" default. Example:
    ''' "NVENTA" with a stored maximum of 41 gives 42.
    ''' </summary>
    Sub NumeroND()
        Dim RegAuxNumeros As New ADODB.Recordset
        Dim CONEXAUXILIAR As New ADODB.Connection
        Dim TABLASALIDA As String = "NOTA DE DEBITO"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                TABLASALIDA = "NOTA DE DEBITO"
            Case "NVENTA"
                TABLASALIDA = "NOTA DE DEBITO NV"
            Case "NENTREGA"
                TABLASALIDA = "NOTA DE DEBITO NE"
            Case "LCOMPRA"
                TABLASALIDA = "NOTA DE DEBITO LC"
        End Select
        CONEXAUXILIAR.CursorLocation = ADODB.CursorLocationEnum.adUseServer
        CONEXAUXILIAR.Open(NombreCONEXION & NombreBD & contraseñabd)
        Try
            RegAuxNumeros.Open("select max(numero) as maximo from numeracion where documento='" & TABLASALIDA & "'", CONEXAUXILIAR, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' MAX over no matching rows returns a single row holding NULL, so the IsDBNull test is
            ' what makes the first note of a type get number 1.
            If Not RegAuxNumeros.EOF AndAlso Not IsDBNull(RegAuxNumeros.Fields("maximo").Value) Then
                txtnumero.Text = (RegAuxNumeros.Fields("maximo").Value + 1)
            Else
                txtnumero.Text = 1
            End If
        Finally
            ' The recordset is closed only when it is open, because Open may have thrown before
            ' the recordset reached that state.
            If RegAuxNumeros.State <> ADODB.ObjectStateEnum.adStateClosed Then RegAuxNumeros.Close()
            CONEXAUXILIAR.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The parameters are untyped table names chosen by the caller and joined directly into the
    ''' SQL. The order matters: validate the header, load its fields, total the earlier notes, then
    ''' trim productosCompra down to the quantities still returnable.
    ''' </summary>
    Sub CargarProductosDeCompra(ByVal TABLACOMPRA, ByVal TABLACOMPRADET, ByVal TABLANOTADEBITO, ByVal TABLANOTADEBITODET)
        lbltotal.Text = ""
        lblfechafactura.Text = ""
        Dim CONEXAUXILIAR As Connection
        Dim REGAUXILIAR, auxrs As Recordset
        Dim SALDO As Long
        Dim TOTALTTOTAL, TOTALNC As Double
        ' A blank number leaves the method after only the total and date labels have been cleared,
        ' so the other fields keep their values.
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

        ' Both scratch tables are dropped first because SELECT INTO below cannot create a table
        ' that already exists.
        BorrarTabla()

        CONEXAUXILIAR = New ADODB.Connection
        CONEXAUXILIAR.CursorLocation = CursorLocationEnum.adUseServer
        CONEXAUXILIAR.Open(NombreCONEXION & NombreBD & contraseñabd)

        'TABLA SIN COSTO(SOLO LECTURA)
        CONEXAUXILIAR.Execute("select codigo,descripcion,costo,stock,CBODEGA,eti1,unid1,CONOSINIVA into productosCompra from productos")
        ' SELECT INTO only borrows the structure of productos; emptying it right away leaves an
        ' empty table with matching columns for the purchase lines.
        CONEXAUXILIAR.Execute("delete from productosCompra")
        ' One row is added per line of the chosen purchase in the current warehouse. The bought
        ' quantity goes into the stock column and the description is a blank placeholder, filled
        ' by the join update that follows.
        CONEXAUXILIAR.Execute("insert into productosCompra select det.codigo,'                                                              ' as descripcion,det.COSTO,det.cantidad as stock,BODEGAS AS CBODEGA,eti as eti1,unid as unid1,' ' as conosiniva from " & TABLACOMPRA & " cab," & TABLACOMPRADET & " det where cab.refingreso=det.refingreso and cab.estado<>'ELIMINADO' and cab.refingreso=" & Val(txtnumfactura.Text) & " and det.bodegas='" & CODIGOBODEGA & "'")
        ' Access takes the multi-table UPDATE form, while the other branch uses UPDATE ... FROM;
        ' both copy the description and CONOSINIVA from productos for the same warehouse.
        If TipoBase = "ACCESS" Then
            CONEXAUXILIAR.Execute("update productos,productosCompra set productosCompra.descripcion=productos.descripcion,PRODUCTOScompra.CONOSINIVA=PRODUCTOS.CONOSINIVA where productos.codigo=productosCompra.codigo and productos.cbodega='" & CODIGOBODEGA & "'")
        Else
            CONEXAUXILIAR.Execute("update productosCompra set productosCompra.descripcion=productos.descripcion,PRODUCTOScompra.CONOSINIVA=PRODUCTOS.CONOSINIVA from productos,productosCompra where productos.codigo=productosCompra.codigo and productos.cbodega='" & CODIGOBODEGA & "'")
        End If

        REGAUXILIAR = New ADODB.Recordset
        REGAUXILIAR.Open("select * from " & TABLACOMPRA & " where REFINGRESO=" & Val(txtnumfactura.Text), CONEXAUXILIAR, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not REGAUXILIAR.EOF Then
            txtnumfactura.Enabled = False

            ' A purchase from another warehouse stops the load: the number is cleared, both
            ' objects are closed, and productosCompra keeps the lines just inserted.
            If REGAUXILIAR.Fields("bodegac").Value <> Trim(CODIGOBODEGA) Then
                MsgBox("Esta Factura esta en diferente bodega, cambie o establezca a la bodega " & REGAUXILIAR.Fields("bodegac").Value & " que registro esta venta", MsgBoxStyle.Critical, "Informacion")
                txtnumfactura.Text = ""
                REGAUXILIAR.Close()
                CONEXAUXILIAR.Close()
                Exit Sub
            End If

            ' This rejection and the one below only clear the number box and show a message. The
            ' method continues, and the second query below then runs against the cleared box.
            If REGAUXILIAR.Fields("estado").Value = "ELIMINADO" Then
                MsgBox("Esta compra esta eliminada imposible hacer una nota de debito", MsgBoxStyle.Information, "Informacion")
                txtnumfactura.Text = ""
            End If

            If check1.Checked = False Then
                If REGAUXILIAR.Fields("estado").Value <> "PROCESADO" Then
                    MsgBox("Debe procesar esta compra antes de hacer una nota de debito", MsgBoxStyle.Information, "Informacion")
                    txtnumfactura.Text = ""
                End If
            End If
        End If

        REGAUXILIAR.Close()
        REGAUXILIAR = New ADODB.Recordset
        REGAUXILIAR.Open("select * from " & TABLACOMPRA & " where REFINGRESO=" & Val(txtnumfactura.Text) & "", CONEXAUXILIAR, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not REGAUXILIAR.EOF Then


            If REGAUXILIAR.Fields("RETENCIONIMPUESTO").Value + REGAUXILIAR.Fields("RETENCIONIVA").Value <> 0 Then MsgBox("PRECAUCION: Esta Factura tiene una retencion aplicada, si hace nota credito por el valor total sin restar la retencion, va generar un saldo negativo del proveedor", MsgBoxStyle.Information)
            TXTICE.Text = REGAUXILIAR.Fields("ICE").Value
            txttransporte.Text = REGAUXILIAR.Fields("transporte").Value
            txtruc.Text = REGAUXILIAR.Fields("proveedor").Value
            txtruc.Enabled = False
            txtivaporc.Text = REGAUXILIAR.Fields("iva").Value
            TOTALTTOTAL = REGAUXILIAR.Fields("ttotal").Value
            ' When both contado and credito are non-zero, CREDITO wins because it is assigned
            ' last.
            If REGAUXILIAR.Fields("contado").Value <> 0 Then cmbtipopago.Text = "CONTADO"
            If REGAUXILIAR.Fields("credito").Value <> 0 Then cmbtipopago.Text = "CREDITO"
            If TOTALTTOTAL = 0 Then
                auxrs = New ADODB.Recordset
                auxrs.Open("select debe from proveedorcuenta where descripcion='COMPRA' and ingreSo=" & Val(txtnumfactura.Text) & "", CONEXAUXILIAR, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                SALDO = 0
                If Not auxrs.EOF Then
                    cmbtipopago.Text = "CREDITO"
                    TOTALTTOTAL = auxrs.Fields("debe").Value
                    txtcredito.Text = auxrs.Fields("debe").Value
                    txtivaporc.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVA", 12)
                    SALDO = 1
                End If
                auxrs.Close()
            End If
            lblfechafactura.Text = REGAUXILIAR.Fields("fecha").Value
            ' The supplier invoice text is split by position: characters 1–3, 5–7 and 9 onward (up
            ' to 15). For example, "001-002-000123" gives "001", "002" and "000123".
            txtnum1.Text = Mid(REGAUXILIAR.Fields("facturaproveedor").Value, 1, 3)
            txtnum2.Text = Mid(REGAUXILIAR.Fields("facturaproveedor").Value, 5, 3)
            txtnum3.Text = Mid(REGAUXILIAR.Fields("facturaproveedor").Value, 9, 15)

            txtcontado.Text = REGAUXILIAR.Fields("contado").Value
            If SALDO = 0 Then txtcredito.Text = REGAUXILIAR.Fields("credito").Value
            txtdescuentoporc.Text = REGAUXILIAR.Fields("descuento").Value
            If REGAUXILIAR.Fields("descuento").Value <> 0 Then
                ' Answering No zeroes the discount, so the note is worked without it.
                If MsgBox("Esta documento tiene descuento, aplicar nota credito con descuento", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then
                    txtdescuentoporc.Text = 0
                End If
            End If
            g.Enabled = True
        End If
        REGAUXILIAR.Close()
        REGAUXILIAR = New ADODB.Recordset
        REGAUXILIAR.Open("select SUM(TTOTAL) AS TTOTAL1 from " & TABLANOTADEBITO & " where NFACTURA='" & Val(txtnumfactura.Text) & "' and estado<>'ELIMINADO'", CONEXAUXILIAR, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not REGAUXILIAR.EOF Then
            ' The SUM is NULL when no earlier notes exist, giving TOTALNC = 0. The label then
            ' shows what remains, e.g. a ttotal of 150 with 40 already noted gives "110.00".
            TOTALNC = IIf(IsDBNull(REGAUXILIAR.Fields("ttotal1").Value), 0, REGAUXILIAR.Fields("ttotal1").Value)
        End If
        REGAUXILIAR.Close()

        'CALCULOS DATOS

        lbltotal.Text = Format(TOTALTTOTAL - TOTALNC, "0.00")

        'RESTAR LAS OTRAS NOTAS DE DEBITO

        CONEXAUXILIAR.Execute("SELECT cab.NFACTURA,det.* INTO OTRASNOTASDEBITO FROM " & TABLANOTADEBITO & " cab," & TABLANOTADEBITODET & " det WHERE cab.REFINGRESO=det.REFINGRESO AND NFACTURA='" & Replace(txtnumfactura.Text, "'", "''") & "' AND ESTADO<>'ELIMINADO'")

        ' Access subtracts each product's noted quantity row by row with a parameterized command.
        ' The other branch does it in a single correlated UPDATE, where the IN filter keeps
        ' products with no notes from having stock minus NULL turn into NULL.
        If TipoBase = "ACCESS" Then
            auxrs = New ADODB.Recordset
            auxrs.Open("select CODIGO,SUM(CANTIDAD) AS TOTALDEV from OTRASNOTASDEBITO group by CODIGO", CONEXAUXILIAR, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Do While Not auxrs.EOF
                Dim cmdDevuelto As New ADODB.Command
                cmdDevuelto.ActiveConnection = CONEXAUXILIAR
                cmdDevuelto.CommandText = "UPDATE productosCompra SET productosCompra.STOCK= productosCompra.STOCK-? WHERE productosCompra.CODIGO=?"
                ' The parameters are appended in placeholder order: the quantity first, then the
                ' product code.
                cmdDevuelto.Parameters.Append(cmdDevuelto.CreateParameter("", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , auxrs.Fields("TOTALDEV").Value))
                cmdDevuelto.Parameters.Append(cmdDevuelto.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, auxrs.Fields("CODIGO").Value))
                cmdDevuelto.Execute()
                auxrs.MoveNext()
            Loop
            auxrs.Close()
        Else
            CONEXAUXILIAR.Execute("UPDATE productosCompra SET productosCompra.STOCK= productosCompra.STOCK-(SELECT SUM(OTRASNOTASDEBITO.CANTIDAD) FROM OTRASNOTASDEBITO WHERE productosCompra.CODIGO=OTRASNOTASDEBITO.CODIGO) WHERE productosCompra.CODIGO IN (SELECT CODIGO FROM OTRASNOTASDEBITO)")
        End If
        ' Fully returned lines drop out. For example, 5 bought with 5 already noted leaves 0 and
        ' the row is deleted; a fractional remainder below 1 is deleted too.
        CONEXAUXILIAR.Execute("delete from productosCompra WHERE STOCK<1")
        CONEXAUXILIAR.Close()

        PresentarProv()

    End Sub

    ''' <summary>
    ''' Every branch sets all four table names. Type text outside the four cases keeps the FACTURA
    ''' tables assigned just before the Select.
    ''' </summary>
    Private Sub txtnumfactura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumfactura.KeyDown
        Dim TABLACOMPRA As String = ""
        Dim TABLACOMPRADET As String = ""
        Dim TABLANOTADEBITO As String = ""
        Dim TABLANOTADEBITODET As String = ""
        If e.KeyCode = Keys.F1 Then

            TABLACOMPRA = "ingresocab"
            TABLACOMPRADET = "ingresodet"
            TABLANOTADEBITO = "notadebitocab"
            TABLANOTADEBITODET = "notadebitodet"

            Select Case cmbtipodoc.Text
                Case "FACTURA"
                    TABLACOMPRA = "ingresocab"
                    TABLACOMPRADET = "ingresodet"
                    TABLANOTADEBITO = "notadebitocab"
                    TABLANOTADEBITODET = "notadebitodet"
                Case "NVENTA"
                    TABLACOMPRA = "ingresonvcab"
                    TABLACOMPRADET = "ingresonvdet"
                    TABLANOTADEBITO = "notadebitonvcab"
                    TABLANOTADEBITODET = "notadebitonvdet"
                Case "NENTREGA"
                    TABLACOMPRA = "ingresonecab"
                    TABLACOMPRADET = "ingresonedet"
                    TABLANOTADEBITO = "notadebitonecab"
                    TABLANOTADEBITODET = "notadebitonedet"
                Case "LCOMPRA"
                    TABLACOMPRA = "lcompracab"
                    TABLACOMPRADET = "lcompradet"
                    TABLANOTADEBITO = "notadebitolccab"
                    TABLANOTADEBITODET = "notadebitolcdet"

            End Select

            ' The list shows the newest purchases first, with the states matching the check1 rule
            ' that CargarProductosDeCompra enforces.
            If check1.Checked = False Then
                PresentarLista("select refingreso,facturaproveedor from " & TABLACOMPRA & " where estado='PROCESADO' order by REFINGRESO DESC", "NUMERO     |  FACTURA PROVEEDOR                     ", NombreBD, contraseñabd)
            Else
                PresentarLista("select refingreso,facturaproveedor from " & TABLACOMPRA & " where (estado='REGISTRO' OR ESTADO='MODIFICADO') order by REFINGRESO DESC", "NUMERO     |  FACTURA PROVEEDOR                     ", NombreBD, contraseñabd)
            End If
            If CodigoSeleccionado <> "" Then
                txtnumfactura.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                CargarProductosDeCompra(TABLACOMPRA, TABLACOMPRADET, TABLANOTADEBITO, TABLANOTADEBITODET)
                ' btn_xml is enabled only once a purchase has actually been chosen and loaded.
                btn_xml.Enabled = True
            End If


        End If
    End Sub

    Private Sub txtnumfactura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnumfactura.TextChanged

    End Sub

    ''' <summary>
    ''' On Error Resume Next lets a drop fail when the table does not exist, so the second drop
    ''' still runs and callers never see the error.
    ''' </summary>
    Sub BorrarTabla()
        On Error Resume Next
        Dim CONEXAUXILIAR As ADODB.Connection
        CONEXAUXILIAR = New ADODB.Connection
        CONEXAUXILIAR.CursorLocation = ADODB.CursorLocationEnum.adUseServer
        CONEXAUXILIAR.Open(NombreCONEXION & NombreBD & contraseñabd)
        CONEXAUXILIAR.Execute("drop table productosCompra")
        CONEXAUXILIAR.Execute("drop table OTRASNOTASDEBITO")
        CONEXAUXILIAR.Close()

    End Sub

End Class
