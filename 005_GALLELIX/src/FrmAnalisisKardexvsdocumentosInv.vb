' Compares inventory document quantities with the quantities recorded in the KARDEX table, for one
' product code and the CODIGOBODEGA value, and lists each comparison as a row of the grilla grid.
' Pressing F1 in txtcodigo opens a product list filtered by CODIGOBODEGA and copies the chosen
' code and description into the form. Button1 reads document tables through one ADO connection and
' KARDEX through a second one. It works through four purchase sources limited to PROCESADO
' headers, then three sales sources that skip ELIMINADO headers. Each row holds a label, the
' document reference, the document quantity, the KARDEX quantity or "NE", and their difference.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class FrmAnalisisKardexvsdocumentosInv

    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The SQL text, a column header layout and the database name and password go to
            ' PresentarLista. The code then reads the result back from the shared
            ' CodigoSeleccionado and DescripcionSeleccionado values, and an empty code means
            ' nothing was chosen.
            PresentarLista("select CODIGO,DESCRIPCION from PRODUCTOS WHERE CBODEGA='" & CODIGOBODEGA & "' order by DESCRIPCION", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtcodigo.Text = CodigoSeleccionado
                txtdescripcion.Text = DescripcionSeleccionado
                ' Both shared values are cleared after use, so a later lookup that is cancelled
                ' does not put this selection back into the form.
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub txtcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        grilla.Visible = True
        ' Rows is cut back to 1, which keeps only row 0, so each click rebuilds the list. Every
        ' loop below adds a row first and then writes to Rows - 1, so data starts at row 1.
        grilla.Rows = 1
        Dim cn As New ADODB.Connection
        ' Client-side cursors are set on both connections before they are opened.
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim cn2 As New ADODB.Connection
        cn2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' KARDEX is read through cn2, which is opened from NombreBDKAR and CONTRASEÑABDKAR, while
        ' every document table is read through cn.
        cn2.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)

        ' Single quotes are doubled so the typed code can sit inside the quoted SQL literals
        ' below. CODIGOBODEGA is concatenated as it stands.
        Dim codigoProducto As String = Replace(txtcodigo.Text, "'", "''")

        Dim rs As New ADODB.Recordset
        ' Joins header and detail on REFINGRESO and keeps only PROCESADO headers and detail lines
        ' for this product and bodega. Each matching detail line becomes its own grid row, so a
        ' document that lists the product twice gives two rows.
        rs.Open("SELECT det.refingreso,DET.CANTIDAD FROM INGRESOCAB CAB,INGRESODET DET WHERE cab.estado='PROCESADO' AND CAB.REFINGRESO=DET.REFINGRESO AND DET.CODIGO='" & codigoProducto & "' AND DET.BODEGAS='" & CODIGOBODEGA & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While rs.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "COMPRAS FAC"
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs.Fields("REFINGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = rs.Fields("CANTIDAD").Value

            Dim rs1 As New ADODB.Recordset
            ' A new recordset is opened for every document row. It takes INGRESO from the first
            ' KARDEX row returned for compraoventa 'COMPRA' with this code and bodega.
            rs1.Open("SELECT INGRESO FROM KARDEX WHERE compraoventa='COMPRA' AND CODIGO='" & codigoProducto & "' AND BODEGA='" & CODIGOBODEGA & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs1.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 3) = rs1.Fields("INGRESO").Value
            Else
                ' "NE" marks a document with no matching KARDEX row. Column 4 still gets a number
                ' for it because of how Val treats that text.
                grilla.TextMatrix(grilla.Rows - 1, 3) = "NE"
            End If
            ' rs1 is closed on each pass because the next row opens a fresh recordset on cn2.
            rs1.Close()

            ' The difference is taken by re-reading the grid text with Val. For example, CANTIDAD
            ' 10 and INGRESO 7 give 3. With "NE", Val returns 0, so the same row shows 10.
            grilla.TextMatrix(grilla.Rows - 1, 4) = Val(grilla.TextMatrix(grilla.Rows - 1, 2)) - Val(grilla.TextMatrix(grilla.Rows - 1, 3))
            rs.MoveNext()
        End While
        rs.Close()

        rs = New ADODB.Recordset
        ' The block is repeated with the INGRESONV tables, the "COMPRAS NV" label and KARDEX type
        ' 'COMPRANV'. Only the table names, label and type string change.
        rs.Open("SELECT det.refingreso,DET.CANTIDAD FROM INGRESONVCAB CAB,INGRESONVDET DET WHERE cab.estado='PROCESADO' AND CAB.REFINGRESO=DET.REFINGRESO AND DET.CODIGO='" & codigoProducto & "' AND DET.BODEGAS='" & CODIGOBODEGA & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While rs.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "COMPRAS NV"
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs.Fields("REFINGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = rs.Fields("CANTIDAD").Value

            Dim rs1 As New ADODB.Recordset
            rs1.Open("SELECT INGRESO FROM KARDEX WHERE compraoventa='COMPRANV' AND CODIGO='" & codigoProducto & "' AND BODEGA='" & CODIGOBODEGA & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs1.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 3) = rs1.Fields("INGRESO").Value
            Else
                grilla.TextMatrix(grilla.Rows - 1, 3) = "NE"
            End If
            rs1.Close()
            grilla.TextMatrix(grilla.Rows - 1, 4) = Val(grilla.TextMatrix(grilla.Rows - 1, 2)) - Val(grilla.TextMatrix(grilla.Rows - 1, 3))
            rs.MoveNext()
        End While
        rs.Close()

        rs = New ADODB.Recordset
        ' Same pattern for the INGRESONE tables, paired with KARDEX type 'COMPRANE'.
        rs.Open("SELECT det.refingreso,DET.CANTIDAD FROM INGRESONECAB CAB,INGRESONEDET DET WHERE cab.estado='PROCESADO' AND CAB.REFINGRESO=DET.REFINGRESO AND DET.CODIGO='" & codigoProducto & "' AND DET.BODEGAS='" & CODIGOBODEGA & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While rs.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "COMPRAS NE"
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs.Fields("REFINGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = rs.Fields("CANTIDAD").Value

            Dim rs1 As New ADODB.Recordset
            rs1.Open("SELECT INGRESO FROM KARDEX WHERE compraoventa='COMPRANE' AND CODIGO='" & codigoProducto & "' AND BODEGA='" & CODIGOBODEGA & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs1.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 3) = rs1.Fields("INGRESO").Value
            Else
                grilla.TextMatrix(grilla.Rows - 1, 3) = "NE"
            End If
            rs1.Close()
            grilla.TextMatrix(grilla.Rows - 1, 4) = Val(grilla.TextMatrix(grilla.Rows - 1, 2)) - Val(grilla.TextMatrix(grilla.Rows - 1, 3))
            rs.MoveNext()
        End While
        rs.Close()

        rs = New ADODB.Recordset
        ' Same pattern for the LCOMPRA tables, which are still joined on REFINGRESO and paired
        ' with KARDEX type 'COMPRALC'.
        rs.Open("SELECT det.refingreso,DET.CANTIDAD FROM LCOMPRACAB CAB,LCOMPRADET DET WHERE cab.estado='PROCESADO' AND CAB.REFINGRESO=DET.REFINGRESO AND DET.CODIGO='" & codigoProducto & "' AND DET.BODEGAS='" & CODIGOBODEGA & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While rs.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "COMPRAS LC"
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs.Fields("REFINGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = rs.Fields("CANTIDAD").Value

            Dim rs1 As New ADODB.Recordset
            rs1.Open("SELECT INGRESO FROM KARDEX WHERE compraoventa='COMPRALC' AND CODIGO='" & codigoProducto & "' AND BODEGA='" & CODIGOBODEGA & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs1.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 3) = rs1.Fields("INGRESO").Value
            Else
                grilla.TextMatrix(grilla.Rows - 1, 3) = "NE"
            End If
            rs1.Close()

            grilla.TextMatrix(grilla.Rows - 1, 4) = Val(grilla.TextMatrix(grilla.Rows - 1, 2)) - Val(grilla.TextMatrix(grilla.Rows - 1, 3))
            rs.MoveNext()
        End While
        rs.Close()


        ''''''''''''''''''''''VENTAS'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        rs = New ADODB.Recordset
        ' Sales rows join on REFEGRESO and keep every header whose estado is anything other than
        ' ELIMINADO. Purchases instead required PROCESADO.
        rs.Open("SELECT det.refegreso,DET.CANTIDAD FROM egresoCAB CAB,egresoDET DET WHERE cab.estado<>'ELIMINADO' AND CAB.REFEGRESO=DET.REFEGRESO AND DET.CODIGO='" & codigoProducto & "' AND DET.BODEGAS='" & CODIGOBODEGA & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While rs.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "VENTAS FAC"
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs.Fields("REFEGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = rs.Fields("CANTIDAD").Value

            Dim rs1 As New ADODB.Recordset
            ' Unlike the other lookups, this one also matches KARDEX referencia to the document's
            ' refegreso. Sales read EGRESO instead of INGRESO.
            rs1.Open("SELECT EGRESO FROM KARDEX WHERE referencia='" & rs.Fields("refegreso").Value & "' and compraoventa='VENTA' AND CODIGO='" & codigoProducto & "' AND BODEGA='" & CODIGOBODEGA & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs1.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 3) = rs1.Fields("EGRESO").Value
            Else
                grilla.TextMatrix(grilla.Rows - 1, 3) = "NE"
            End If
            rs1.Close()

            ' Same subtraction as for purchases: document quantity minus the KARDEX EGRESO, or
            ' minus 0 when column 3 holds "NE".
            grilla.TextMatrix(grilla.Rows - 1, 4) = Val(grilla.TextMatrix(grilla.Rows - 1, 2)) - Val(grilla.TextMatrix(grilla.Rows - 1, 3))

            rs.MoveNext()
        End While
        rs.Close()

        rs = New ADODB.Recordset
        rs.Open("SELECT det.refegreso,DET.CANTIDAD FROM notaventaCAB CAB,notaventaDET DET WHERE cab.estado<>'ELIMINADO' AND CAB.REFEGRESO=DET.REFEGRESO AND DET.CODIGO='" & codigoProducto & "' AND DET.BODEGAS='" & CODIGOBODEGA & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While rs.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "VENTAS NV"
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs.Fields("REFEGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = rs.Fields("CANTIDAD").Value

            Dim rs1 As New ADODB.Recordset
            ' Sales notes are paired with KARDEX type 'N.VENTA' by code and bodega only, and the
            ' first returned EGRESO is used.
            rs1.Open("SELECT EGRESO FROM KARDEX WHERE compraoventa='N.VENTA' AND CODIGO='" & codigoProducto & "' AND BODEGA='" & CODIGOBODEGA & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs1.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 3) = rs1.Fields("EGRESO").Value
            Else
                grilla.TextMatrix(grilla.Rows - 1, 3) = "NE"
            End If
            rs1.Close()

            grilla.TextMatrix(grilla.Rows - 1, 4) = Val(grilla.TextMatrix(grilla.Rows - 1, 2)) - Val(grilla.TextMatrix(grilla.Rows - 1, 3))

            rs.MoveNext()
        End While
        rs.Close()

        rs = New ADODB.Recordset
        rs.Open("SELECT det.refegreso,DET.CANTIDAD FROM notaentregaCAB CAB,notaentregaDET DET WHERE cab.estado<>'ELIMINADO' AND CAB.REFEGRESO=DET.REFEGRESO AND DET.CODIGO='" & codigoProducto & "' AND DET.BODEGAS='" & CODIGOBODEGA & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While rs.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = "VENTAS NE"
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs.Fields("REFEGRESO").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = rs.Fields("CANTIDAD").Value

            Dim rs1 As New ADODB.Recordset
            ' Delivery notes are paired with KARDEX type 'N.ENTREGA' in the same way.
            rs1.Open("SELECT EGRESO FROM KARDEX WHERE compraoventa='N.ENTREGA' AND CODIGO='" & codigoProducto & "' AND BODEGA='" & CODIGOBODEGA & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs1.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 3) = rs1.Fields("EGRESO").Value
            Else
                grilla.TextMatrix(grilla.Rows - 1, 3) = "NE"
            End If
            rs1.Close()

            grilla.TextMatrix(grilla.Rows - 1, 4) = Val(grilla.TextMatrix(grilla.Rows - 1, 2)) - Val(grilla.TextMatrix(grilla.Rows - 1, 3))

            rs.MoveNext()
        End While
        rs.Close()

        ' Both connections are closed only after every recordset opened on them has been closed
        ' inside and after the loops.
        cn.Close()
        cn2.Close()
        grilla.Visible = True
    End Sub

    Private Sub FrmAnalisisKardexvsdocumentosInv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
