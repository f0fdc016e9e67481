' Compares, for one product in the current warehouse (CODIGOBODEGA), the stock movements recorded
' in the document tables against the matching entries in the KARDEX ledger, and shows them side by
' side in a flex grid. The user types a code or picks one with F1, then Button1 runs one query per
' document type and appends one row per document line. For each line it looks up a ledger entry
' with the same type label, reference, quantity, code and warehouse. Outflows are written as
' negative quantities and inflows as positive ones, so summing each column gives one net stock
' from the documents and one from the ledger, and rows whose two quantity cells differ are marked
' DESCUADRE.
Imports ADODB.CursorTypeEnum
Imports ADODB.LockTypeEnum
''' <summary>
''' Relies on module-level values defined outside the class: the connection prefix, database names
''' and passwords, CODIGOBODEGA for the warehouse, and the
''' CodigoSeleccionado/DescripcionSeleccionado pair read after the product list dialog closes.
''' </summary>
Public Class aaFrmAnalizarKardexVsArchivos

    ''' <summary>
    ''' F1 opens the product list modally and then reads the shared selection pair. An empty code
    ''' means nothing was chosen, and the text boxes are left as they were. Both shared values are
    ''' cleared after they are copied, so a later dialog that is closed without a choice cannot
    ''' reuse this selection.
    ''' </summary>
    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.F1 Then
            FrmListaGrillaProd.ShowDialog()
            If CodigoSeleccionado <> "" Then
                txtcodigo.Text = CodigoSeleccionado
                txtdescripcion.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub txtcodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the whole comparison for the code in txtcodigo. Column 0 holds the movement label,
    ''' 1 the document number, 2 the document date, 3 the document quantity with its sign, 4 the
    ''' ledger date, 5 the ledger quantity with its sign, and 6 the status. Sections run in a fixed
    ''' order: initial stock, sales, delivery notes, sale notes, four purchase kinds, credit and
    ''' debit notes, transfers out and in, adjustments, then local transfers. Each section is sorted
    ''' by date and reference, but the grid as a whole is not sorted.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty code returns before the grid is touched, so the previous results stay on
        ' screen.
        If txtcodigo.Text = "" Then Exit Sub
        ' Doubling single quotes keeps the code valid inside the SQL string literals. For example,
        ' a code O'X becomes O''X. The warehouse code and the values read from recordsets are
        ' concatenated exactly as read.
        Dim codigoSql As String = txtcodigo.Text.Replace("'", "''")
        ' The grid stays hidden while rows are appended and is shown only at the end. If an
        ' exception occurs in between, the grid is shown again and open connections are closed.
        grilla.Visible = False
        ' Setting Rows to 1 keeps only the fixed header row 0. Every section adds a row by
        ' incrementing Rows and writing to index Rows - 1.
        grilla.Rows = 1
        ' The product and document tables are read through CONECCION. KARDEX and NOTAENTREGACAB
        ' are read through CONECCIONKAR, which is a separate database.
        Dim CONECCION As New ADODB.Connection
        Dim CONECCIONKAR As New ADODB.Connection
        Dim CONECCIONCON As New ADODB.Connection
        Try
        ' Each connection uses a client-side cursor location, and it is set before Open so that it
        ' takes effect. Each connection string is the shared prefix followed by the database name
        ' and its password.
        CONECCION.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        CONECCION.Open(NombreCONEXION + NombreBD + contraseñabd)
        CONECCIONKAR.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        CONECCIONKAR.Open(NombreCONEXION + NombreBDKAR + CONTRASEÑABDKAR)
        CONECCIONCON.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        CONECCIONCON.Open(NombreCONEXION + NombreBDCON + CONTRASEÑABDCON)
        ' The FormatString pipes define seven columns, indexed 0 to 6, and the header text. Every
        ' TextMatrix column index used below refers to this layout.
        grilla.FormatString = "TIPO DOC         | NUMDOC                 |FECHA        | CANT  |KARDEX FECHA   |  KARDEX  CANTIDAD |ESTADO CUADRE  "
        Dim RECPRODUCTOS As New ADODB.Recordset
        ' Only the first product row for this code and warehouse is read.
        Call RECPRODUCTOS.Open("select * FROM PRODUCTOS WHERE CODIGO='" + codigoSql + "' AND CBODEGA='" + CODIGOBODEGA + "'", CONECCION, adOpenForwardOnly, adLockReadOnly)
        ' If the product does not exist in this warehouse, there is no INICIAL row and the
        ' description and stock boxes keep their old text. All the document sections still run.
        If RECPRODUCTOS.EOF = False Then
            txtdescripcion.Text = RECPRODUCTOS("DESCRIPCION").Value
            TXTSTOCK.Text = RECPRODUCTOS("STOCK").Value
            Dim recKARDEX As New ADODB.Recordset
            ' The initial ledger entry must have INGRESO equal to the product's STOCKINICIAL. If
            ' the ledger's initial amount differs, no INICIAL row is added at all, instead of a
            ' row marked DESCUADRE.
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='INICIAL' AND INGRESO='" & RECPRODUCTOS("STOCKINICIAL").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            If recKARDEX.EOF = False Then
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = "INICIAL"
                ' The initial stock has no document, so its number is shown as 0.
                grilla.TextMatrix(grilla.Rows - 1, 1) = "0"
                grilla.TextMatrix(grilla.Rows - 1, 2) = recKARDEX("FECHA").Value
                ' Both initial quantities are inflows and stay positive. Column 3 comes from the
                ' product table and column 5 from the ledger.
                grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("STOCKINICIAL").Value
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("INGRESO").Value
            End If
        End If
        ' The same variable is reused for every section's document lines. Each section opens a new
        ' recordset and closes it after its loop.
        RECPRODUCTOS = New ADODB.Recordset
        ' These are sales lines from egresocab/egresodet. Any header state other than ELIMINADO
        ' counts. Only the header date and the detail columns are needed.
        Call RECPRODUCTOS.Open("select CAB.FECHA,det.* from egresocab cab,egresodet det where cab.estado<>'ELIMINADO' AND CAB.REFEGRESO=DET.REFEGRESO AND DET.CODIGO='" + codigoSql + "' AND DET.BODEGAS='" + CODIGOBODEGA + "' ORDER BY CAB.FECHA,DET.REFEGRESO", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            ' Every ledger lookup matches type, reference, quantity, code and warehouse. A
            ' document line whose ledger entry is missing or has another quantity is listed with
            ' empty ledger columns, so it shows as DESCUADRE. Only the first matching entry is read,
            ' so two identical lines of one document both match the same ledger row.
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='VENTA' AND REFERENCIA='" & RECPRODUCTOS("REFEGRESO").Value & "' AND EGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            Dim recNOTAENTREGACAB As New ADODB.Recordset
            ' This lookup runs on the ledger connection. If a delivery-note header has this
            ' invoice number in NUMEROFACTURA, the invoice line is left out entirely and adds to
            ' neither total.
            Call recNOTAENTREGACAB.Open("select * from NOTAENTREGACAB where NUMEROFACTURA='" & RECPRODUCTOS("REFEGRESO").Value & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            If recNOTAENTREGACAB.EOF = True Then
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = "FACTURA"
                grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("REFEGRESO").Value
                grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
                ' Outflows are negated so that the column sums give net stock. Example: an invoice
                ' line of 5 gives -5 here, and a ledger EGRESO of 5 gives -5 in column 5, so the
                ' row matches.
                grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value * -1
                If recKARDEX.EOF = False Then
                    grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                    grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("EGRESO").Value * -1
                End If
            End If
            ' Both per-line recordsets are closed on every pass, including when the invoice line
            ' was skipped.
            recNOTAENTREGACAB.Close()
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' These are delivery-note lines, matched against ledger type N.ENTREGA. Unlike invoices,
        ' every line is listed, whether or not a ledger entry is found.
        Call RECPRODUCTOS.Open("select CAB.FECHA,det.* from NOTAENTREGAcab cab,NOTAENTREGAdet det where cab.estado<>'ELIMINADO' AND CAB.REFEGRESO=DET.REFEGRESO AND DET.CODIGO='" + codigoSql + "' AND DET.BODEGAS='" + CODIGOBODEGA + "' ORDER BY CAB.FECHA,DET.REFEGRESO", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='N.ENTREGA' AND REFERENCIA='" & RECPRODUCTOS("REFEGRESO").Value & "' AND EGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "NENTREGA"
            grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("REFEGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value * -1
            If recKARDEX.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("EGRESO").Value * -1
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' These are sale-note lines, matched against ledger type N.VENTA. They are outflows with
        ' the same signs as invoices.
        Call RECPRODUCTOS.Open("select CAB.FECHA,det.* from NOTAVENTAcab cab,NOTAVENTAdet det where cab.estado<>'ELIMINADO' AND CAB.REFEGRESO=DET.REFEGRESO AND DET.CODIGO='" + codigoSql + "' AND DET.BODEGAS='" + CODIGOBODEGA + "' ORDER BY CAB.FECHA,DET.REFEGRESO", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='N.VENTA' AND REFERENCIA='" & RECPRODUCTOS("REFEGRESO").Value & "' AND EGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "NOTAVENTA"
            grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("REFEGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value * -1
            If recKARDEX.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("EGRESO").Value * -1
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' Purchase sections only take headers in state PROCESADO, while sales sections exclude
        ' ELIMINADO. Here lines are keyed by REFINGRESO and matched on the ledger's INGRESO
        ' column.
        Call RECPRODUCTOS.Open("select CAB.FECHA,det.* from INGRESOcab cab,INGRESOdet det where cab.estado='PROCESADO' AND CAB.REFINGRESO=DET.REFINGRESO AND DET.CODIGO='" + codigoSql + "' AND DET.BODEGAS='" + CODIGOBODEGA + "' ORDER BY CAB.FECHA,DET.REFINGRESO", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='COMPRA' AND REFERENCIA='" & RECPRODUCTOS("REFINGRESO").Value & "' AND INGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "COMPRAFAC"
            grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("REFINGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
            ' Inflows keep their positive sign in both quantity columns.
            grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value
            If recKARDEX.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("INGRESO").Value
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' These are purchase lines from INGRESONVcab/INGRESONVdet, matched against ledger type
        ' COMPRANV. They follow the same inflow rules as COMPRAFAC.
        Call RECPRODUCTOS.Open("select CAB.FECHA,det.* from INGRESONVcab cab,INGRESONVdet det where cab.estado='PROCESADO' AND CAB.REFINGRESO=DET.REFINGRESO AND DET.CODIGO='" + codigoSql + "' AND DET.BODEGAS='" + CODIGOBODEGA + "' ORDER BY CAB.FECHA,DET.REFINGRESO", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='COMPRANV' AND REFERENCIA='" & RECPRODUCTOS("REFINGRESO").Value & "' AND INGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "COMPRANV"
            grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("REFINGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value
            If recKARDEX.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("INGRESO").Value
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' These are purchase lines from INGRESONEcab/INGRESONEdet, matched against ledger type
        ' COMPRANE. They follow the same inflow rules.
        Call RECPRODUCTOS.Open("select CAB.FECHA,det.* from INGRESONEcab cab,INGRESONEdet det where cab.estado='PROCESADO' AND CAB.REFINGRESO=DET.REFINGRESO AND DET.CODIGO='" + codigoSql + "' AND DET.BODEGAS='" + CODIGOBODEGA + "' ORDER BY CAB.FECHA,DET.REFINGRESO", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='COMPRANE' AND REFERENCIA='" & RECPRODUCTOS("REFINGRESO").Value & "' AND INGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "COMPRANE"
            grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("REFINGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value
            If recKARDEX.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("INGRESO").Value
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' These are purchase lines from LCOMPRAcab/LCOMPRAdet, matched against ledger type
        ' COMPRALC. They follow the same inflow rules.
        Call RECPRODUCTOS.Open("select CAB.FECHA,det.* from LCOMPRAcab cab,LCOMPRAdet det where cab.estado='PROCESADO' AND CAB.REFINGRESO=DET.REFINGRESO AND DET.CODIGO='" + codigoSql + "' AND DET.BODEGAS='" + CODIGOBODEGA + "' ORDER BY CAB.FECHA,DET.REFINGRESO", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='COMPRALC' AND REFERENCIA='" & RECPRODUCTOS("REFINGRESO").Value & "' AND INGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "COMPRALC"
            grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("REFINGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value
            If recKARDEX.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("INGRESO").Value
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' Credit-note tables are keyed by REFEGRESO like sales, but they are treated as inflows.
        ' The quantity stays positive and is matched on the ledger's INGRESO column. The state
        ' filter only excludes ELIMINADO.
        Call RECPRODUCTOS.Open("select CAB.FECHA,det.* from notacreditocab cab,notacreditodet det where cab.estado<>'ELIMINADO' AND CAB.REFEGRESO=DET.REFEGRESO AND DET.CODIGO='" + codigoSql + "' AND DET.BODEGAS='" + CODIGOBODEGA + "' ORDER BY CAB.FECHA,DET.REFEGRESO", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='NCREDITO' AND REFERENCIA='" & RECPRODUCTOS("REFEGRESO").Value & "' AND INGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "NCREDITO"
            grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("REFEGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value
            If recKARDEX.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("INGRESO").Value
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' Debit-note lines are keyed by REFINGRESO and matched against ledger type N.DEBITO on
        ' INGRESO. They are listed under the label NOTACREDITOCOMPRA with positive quantities.
        Call RECPRODUCTOS.Open("select CAB.FECHA,det.* from NOTADEBITOcab cab,NOTADEBITOdet det where cab.estado='PROCESADO' AND CAB.REFINGRESO=DET.REFINGRESO AND DET.CODIGO='" + codigoSql + "' AND DET.BODEGAS='" + CODIGOBODEGA + "' ORDER BY CAB.FECHA,DET.REFINGRESO", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='N.DEBITO' AND REFERENCIA='" & RECPRODUCTOS("REFINGRESO").Value & "' AND INGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "NOTACREDITOCOMPRA"
            grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("REFINGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value
            If recKARDEX.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("INGRESO").Value
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' Transfers with no state filter where this warehouse is BODEGA1 are listed as outgoing
        ' TRASPASOEG rows with negative quantities. If a transfer has the current warehouse as
        ' both BODEGA1 and BODEGA2, it appears here and again in the incoming section.
        Call RECPRODUCTOS.Open("select CAB.numerodoc,cab.fecha,det.cantidad from traspasobodegacab cab,traspasobodegadet det where CAB.numerodoc=DET.numerodoc AND DET.CODIGO='" + codigoSql + "' AND cab.BODEGA1='" + CODIGOBODEGA + "' ORDER BY CAB.FECHA,cab.numerodoc", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='TRASPASOEG' AND REFERENCIA='" & RECPRODUCTOS("NUMERODOC").Value & "' AND EGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "TRASPASOEG"
            grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("NUMERODOC").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value * -1
            If recKARDEX.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("EGRESO").Value * -1
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' Transfers where this warehouse is BODEGA2 are incoming. They are matched on INGRESO
        ' against ledger type TRASPASOIN and keep positive quantities.
        Call RECPRODUCTOS.Open("select CAB.numerodoc,cab.fecha,det.cantidad from traspasobodegacab cab,traspasobodegadet det where CAB.numerodoc=DET.numerodoc AND DET.CODIGO='" + codigoSql + "' AND cab.BODEGA2='" + CODIGOBODEGA + "' ORDER BY CAB.FECHA,cab.numerodoc", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='TRASPASOIN' AND REFERENCIA='" & RECPRODUCTOS("NUMERODOC").Value & "' AND INGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "TRASPASOIN"
            grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("NUMERODOC").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value
            If recKARDEX.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("INGRESO").Value
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' Adjustments with ACCION 'Eliminar' remove stock and are matched on EGRESO against
        ' AJUSTEEGRESO. Adjustment rows with any other ACCION value besides the two handled here
        ' never reach the grid.
        Call RECPRODUCTOS.Open("select * from AJUSTEINVENTARIO where ACCION='Eliminar' AND CODIGO='" + codigoSql + "' AND CODIGOBODEGA='" + CODIGOBODEGA + "' ORDER BY FECHA,REFERENCIA", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='AJUSTEEGRESO' AND REFERENCIA='" & RECPRODUCTOS("REFERENCIA").Value & "' AND EGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "AJUSTEEGRESO"
            grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("REFERENCIA").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value * -1
            If recKARDEX.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("EGRESO").Value * -1
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' Adjustments with ACCION 'Añadir' add stock. They are matched on INGRESO against
        ' AJUSTEINGRESO and keep positive quantities.
        Call RECPRODUCTOS.Open("select * from AJUSTEINVENTARIO where ACCION='Añadir' AND CODIGO='" + codigoSql + "' AND CODIGOBODEGA='" + CODIGOBODEGA + "' ORDER BY FECHA,REFERENCIA", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='AJUSTEINGRESO' AND REFERENCIA='" & RECPRODUCTOS("REFERENCIA").Value & "' AND INGRESO='" & RECPRODUCTOS("CANTIDAD").Value & "' AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "AJUSTEINGRESO"
            grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("REFERENCIA").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value
            If recKARDEX.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("INGRESO").Value
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        RECPRODUCTOS = New ADODB.Recordset
        ' Selected by code only, with no warehouse filter; the ledger lookup then keeps only
        ' entries for the current warehouse, so here a line is listed only when its entry is found.
        ' The quantity is compared unquoted here, unlike in the other sections.
        Call RECPRODUCTOS.Open("select * from transferencialocal where CODIGO='" + codigoSql + "' ORDER BY FECHA,NUMERO", CONECCION, adOpenForwardOnly, adLockReadOnly)
        Do While RECPRODUCTOS.EOF = False
            Dim recKARDEX As New ADODB.Recordset
            ' The ledger's EGRESO must equal this line's quantity, so every row added in this
            ' section has the same numeric amount in columns 3 and 5. These rows therefore add the
            ' same amount to both totals.
            Call recKARDEX.Open("select * from KARDEX where COMPRAOVENTA='TRANSFERENCIA' AND REFERENCIA='" & RECPRODUCTOS("NUMERO").Value & "' AND EGRESO=" & RECPRODUCTOS("CANTIDAD").Value & " AND CODIGO='" & codigoSql & "' AND BODEGA='" & CODIGOBODEGA & "'", CONECCIONKAR, adOpenForwardOnly, adLockReadOnly)
            If recKARDEX.EOF = False Then
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = "TRANSFERENCIA"
                grilla.TextMatrix(grilla.Rows - 1, 1) = RECPRODUCTOS("NUMERO").Value
                grilla.TextMatrix(grilla.Rows - 1, 2) = RECPRODUCTOS("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 3) = RECPRODUCTOS("CANTIDAD").Value * -1
                grilla.TextMatrix(grilla.Rows - 1, 4) = recKARDEX("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 5) = recKARDEX("EGRESO").Value * -1
            End If
            recKARDEX.Close()
            RECPRODUCTOS.MoveNext()
        Loop
        RECPRODUCTOS.Close()
        ' The connections are closed here on the normal path. The Finally block checks each one's
        ' State, because calling Close on an ADO connection that is already closed raises an
        ' error.
        CONECCION.Close()
        CONECCIONKAR.Close()
        CONECCIONCON.Close()
        ' SUM1 totals the document quantities and SUM2 totals the ledger quantities over every
        ' data row. Val reads the leading number of each cell, and an empty cell counts as 0.
        Dim SUM1 As Double = 0
        Dim SUM2 As Double = 0
        Dim fila As Long
        ' Counting starts at 1 to skip the header. With no data rows, Rows - 1 is 0, the loop does
        ' not run, and both totals stay 0.
        For fila = 1 To grilla.Rows - 1
            SUM1 = SUM1 + Val(grilla.TextMatrix(fila, 3))
            SUM2 = SUM2 + Val(grilla.TextMatrix(fila, 5))
            ' The comparison is made on the cell text, not on numbers, so values written in
            ' different forms count as different. Example: an invoice line of 3 with no ledger
            ' entry has "-3" against an empty cell. The row is marked DESCUADRE, SUM1 gets -3
            ' while SUM2 gets 0, and the totals end up 3 apart.
            If grilla.TextMatrix(fila, 3) <> grilla.TextMatrix(fila, 5) Then
                grilla.TextMatrix(fila, 6) = "DESCUADRE"
            End If
        Next
        ' The two totals are shown next to TXTSTOCK, which holds the stock read from the product
        ' table. This lets the user compare all three figures.
        TXTSTOCKARCHIVO.Text = SUM1
        TXTSTOCKKARDEX.Text = SUM2
        Finally
        ' This runs on both success and failure. After an error, the connections opened so far are
        ' closed, the grid becomes visible again with whatever rows were written, and the
        ' exception still propagates because there is no Catch.
        If CONECCION.State <> ADODB.ObjectStateEnum.adStateClosed Then CONECCION.Close()
        If CONECCIONKAR.State <> ADODB.ObjectStateEnum.adStateClosed Then CONECCIONKAR.Close()
        If CONECCIONCON.State <> ADODB.ObjectStateEnum.adStateClosed Then CONECCIONCON.Close()
        grilla.Visible = True
        End Try
    End Sub
End Class
