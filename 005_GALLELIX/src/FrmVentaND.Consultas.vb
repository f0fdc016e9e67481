' Implements the search and helper handlers of the debit-note sale form, using ADODB with one
' client-side connection opened per call. Button12 and Button13 fill grids g3 and g4 with note
' headers, found either by a reference range or by a product code. A double-click on g2, g3 or g4
' hands column 0 of the clicked row to PresentarND. F1 lookups return their choice through the
' shared CodigoSeleccionado and DescripcionSeleccionado values. NumeroND sets the shared
' numeroegreso and proposes the next number, and VerificaStockDeProductos checks the quantities in
' grid g against stock.
Imports ADODB
Partial Public Class FrmVentaND
    Inherits System.Windows.Forms.Form

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' The header and detail table names are chosen by document type; any type other than
        ' "FACTURA" keeps these defaults.
        Dim cabecera As String = "notacreditondcab"
        Dim detalle As String = "notacreditonddet"
        Select Case cmbtipodoc.Text
            Case Is = "FACTURA"
                cabecera = "notacreditondcab"
                detalle = "notacreditonddet"
        End Select
        With g3
            ' Drops every row but the header, so each search replaces the previous results instead
            ' of adding to them.
            .Rows = 1
            Dim conn As New Connection
            conn.CursorLocation = CursorLocationEnum.adUseClient
            conn.Open(NombreCONEXION & NombreBD & contraseñabd)
            Dim r1 As New Recordset
            Dim cmd As New Command
            cmd.ActiveConnection = conn
            ' Lists headers joined to their client by RUC whose reference lies between the two
            ' bounds, both inclusive, newest reference first. The bounds are bound as parameters
            ' in the order of the two question marks.
            cmd.CommandText = "SELECT cab.refegreso, DESCRIPCION, FECHA, cab.ESTADO,  cliente,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & cabecera & " cab,clientes c Where cab.cliente=c.RUC and cab.refegreso>=? and cab.refegreso<=? ORDER BY cab.REFeGRESO DESC; "
            ' Math.Max keeps the declared parameter size at least 1, so an empty box still
            ' declares a positive size.
            cmd.Parameters.Append(cmd.CreateParameter("desde", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(Len(txtdesde.Text), 1), txtdesde.Text))
            cmd.Parameters.Append(cmd.CreateParameter("hasta", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(Len(txthasta.Text), 1), txthasta.Text))
            r1.Open(cmd, , CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' Setting FormatString defines the 15 columns. The TextMatrix indices below must
            ' follow this order, and column 4 is left empty by this search.
            .FormatString = "REF                      |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC       |   RUC CLIENTE        |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  "
            ' The grid is hidden while rows are appended and shown again after the loop.
            .Visible = False
            Do While Not r1.EOF
                .Rows += 1
                .TextMatrix(.Rows - 1, 0) = r1.Fields("refegreso").Value
                .TextMatrix(.Rows - 1, 1) = r1.Fields("descripcion").Value
                ' DateValue drops any time part, so a stored date and time is shown as a day only,
                ' in dd/MM/yyyy form.
                .TextMatrix(.Rows - 1, 2) = Format(DateValue(r1.Fields("fecha").Value), "dd/MM/yyyy")
                .TextMatrix(.Rows - 1, 3) = r1.Fields("estado").Value
                .TextMatrix(.Rows - 1, 5) = r1.Fields("cliente").Value
                .TextMatrix(.Rows - 1, 6) = r1.Fields("NOMBRE").Value
                ' Amount columns are shown with two decimals. The retention columns below are
                ' copied without formatting.
                .TextMatrix(.Rows - 1, 7) = Format(r1.Fields("TSUBTOTALSINIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 8) = Format(r1.Fields("TSUBTOTALCONIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 9) = Format(r1.Fields("TRANSPORTE").Value, "0.00")
                .TextMatrix(.Rows - 1, 10) = Format(r1.Fields("IVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 11) = Format(r1.Fields("TVALORIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 12) = Format(r1.Fields("TTOTAL").Value, "0.00")
                .TextMatrix(.Rows - 1, 13) = r1.Fields("RETENCIONIMPUESTO").Value
                .TextMatrix(.Rows - 1, 14) = r1.Fields("RETENCIONIVA").Value
                r1.MoveNext()
            Loop
            .Visible = True
            r1.Close()
            conn.Close()
        End With
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim cabecera As String = "notacreditondcab"
        Dim detalle As String = "notacreditonddet"
        Select Case cmbtipodoc.Text
            Case Is = "FACTURA"
                cabecera = "notacreditondcab"
                detalle = "notacreditonddet"
        End Select
        With g4
            ' Drops every row but the header, so each search replaces the previous results.
            .Rows = 1
            Dim conn As New Connection
            conn.CursorLocation = CursorLocationEnum.adUseClient
            conn.Open(NombreCONEXION & NombreBD & contraseñabd)
            Dim r1 As New Recordset
            Dim cmd As New Command
            cmd.ActiveConnection = conn
            ' Joins header, detail and client, and keeps the notes with a detail line for the
            ' given CODIGO. A note with two detail lines for that code therefore fills two
            ' identical rows.
            cmd.CommandText = "SELECT cab.refegreso, DESCRIPCION, fecha, cab.ESTADO, cliente,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & cabecera & " CAB," & detalle & " DET,clientes c Where cab.cliente=c.RUC AND CODIGO=? AND cab.refegreso = det.refegreso ORDER BY cab.REFeGRESO DESC; "
            ' The product code is the only parameter. An empty box still gets a declared size of
            ' 1.
            cmd.Parameters.Append(cmd.CreateParameter("codigo", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(Len(txtcodigo.Text), 1), txtcodigo.Text))
            r1.Open(cmd, , CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            .FormatString = "REF                      |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC       |   RUC CLIENTE        |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  "
            .Visible = False
            Do While Not r1.EOF
                .Rows += 1
                .TextMatrix(.Rows - 1, 0) = r1.Fields("refegreso").Value
                .TextMatrix(.Rows - 1, 1) = r1.Fields("descripcion").Value
                .TextMatrix(.Rows - 1, 2) = Format(DateValue(r1.Fields("fecha").Value), "dd/MM/yyyy")
                .TextMatrix(.Rows - 1, 3) = r1.Fields("estado").Value
                .TextMatrix(.Rows - 1, 5) = r1.Fields("cliente").Value
                .TextMatrix(.Rows - 1, 6) = r1.Fields("NOMBRE").Value
                .TextMatrix(.Rows - 1, 7) = Format(r1.Fields("TSUBTOTALSINIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 8) = Format(r1.Fields("TSUBTOTALCONIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 9) = Format(r1.Fields("TRANSPORTE").Value, "0.00")
                .TextMatrix(.Rows - 1, 10) = Format(r1.Fields("IVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 11) = Format(r1.Fields("TVALORIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 12) = Format(r1.Fields("TTOTAL").Value, "0.00")
                .TextMatrix(.Rows - 1, 13) = r1.Fields("RETENCIONIMPUESTO").Value
                .TextMatrix(.Rows - 1, 14) = r1.Fields("RETENCIONIVA").Value
                r1.MoveNext()
            Loop
            .Visible = True
            r1.Close()
            conn.Close()
        End With
    End Sub

    Private Sub txtproveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtproveedor.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Opens the client list as a modal dialog. The choice comes back through the shared
            ' CodigoSeleccionado and DescripcionSeleccionado values, and an empty code means
            ' nothing was picked.
            FrmListaGrillaCli.ShowDialog()
            If CodigoSeleccionado <> "" Then
                txtproveedor.Text = CodigoSeleccionado
                txtnombreproveedor.Text = DescripcionSeleccionado
                ' The shared values are cleared after use, so a later lookup that picks nothing
                ' does not reuse this choice.
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' CODIGOBODEGA is placed inside a quoted SQL literal, so each single quote is doubled
            ' first: O'B becomes O''B. The list shows only products of that warehouse, ordered by
            ' description.
            PresentarLista("select CODIGO,DESCRIPCION from PRODUCTOS WHERE CBODEGA='" & Replace(CODIGOBODEGA, "'", "''") & "' order by DESCRIPCION", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtcodigo.Text = CodigoSeleccionado
                txtdescripcionprod.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                ' Runs only after a product was chosen, once the code and description boxes are
                ' filled.
                PresentarProd()
            End If
        End If
    End Sub

    Private Sub txtcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged

    End Sub

    Private Sub g2_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles g2.DblClick
        ' Column 0 holds the note reference of the clicked row, which is copied to txtnumero and
        ' then loaded.
        txtnumero.Text = g2.TextMatrix(g2.Row, 0)
        PresentarND(txtnumero.Text)
    End Sub

    Private Sub g3_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles g3.DblClick
        txtnumero.Text = g3.TextMatrix(g3.Row, 0)
        PresentarND(txtnumero.Text)
    End Sub

    Private Sub g3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g3.Enter

    End Sub

    Private Sub g4_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles g4.DblClick
        txtnumero.Text = g4.TextMatrix(g4.Row, 0)
        PresentarND(txtnumero.Text)
    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipodoc.SelectedIndexChanged
        ' Any change of document type starts a new note.
        NuevaND()
    End Sub

    Sub NumeroND()
        Dim Conn As New Connection
        Conn.CursorLocation = CursorLocationEnum.adUseClient
        Conn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim r As New Recordset
        If cmbtipodoc.Text = "FACTURA" Then
            ' The point of sale is read from the stored settings and defaults to "001-001-" when
            ' none is saved.
            Dim puntoVenta As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTAND", "001-001-")
            Dim cmd As New Command
            cmd.ActiveConnection = Conn
            ' Takes the highest number already issued for type NDCLI at this point of sale.
            cmd.CommandText = "select max(NUMERACION) as maximo from PUNTOEMISION where TIPO='NDCLI' AND punto_de_venta=?"
            cmd.Parameters.Append(cmd.CreateParameter("puntoventa", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(Len(puntoVenta), 1), puntoVenta))
            r.Open(cmd, , CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        End If
        ' The state check covers the case where the type is not "FACTURA" and the recordset was
        ' never opened. An empty table gives a null maximum, and both cases fall back to 1.
        If r.State = ObjectStateEnum.adStateOpen AndAlso Not r.EOF AndAlso Not IsDBNull(r.Fields("maximo").Value) Then
            ' Example: a stored maximum of 41 gives numeroegreso = 42.
            numeroegreso = r.Fields("maximo").Value + 1
        Else
            numeroegreso = 1
        End If
        If r.State = ObjectStateEnum.adStateOpen Then r.Close()
        Conn.Close()
        ' The number shown is the point-of-sale prefix followed by
        ' EncerarPuntoemision(numeroegreso, 7). For other types only numeroegreso is updated.
        If cmbtipodoc.Text = "FACTURA" Then txtnumero.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTAND", "001-001-") & EncerarPuntoemision(numeroegreso, 7)
    End Sub

    Private Sub g4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g4.Enter

    End Sub

    ''' <summary>
    ''' Checks each detail row of grid g, from row 1 on, against the stock of its warehouse (column
    ''' 0) and code (column 1). Returns 1 if any row asks for more than its stock, else 0.
    ''' </summary>
    Function VerificaStockDeProductos() As Long
        Dim resultado As Long = 0
        Dim conn As New Connection
        conn.CursorLocation = CursorLocationEnum.adUseClient
        conn.Open(NombreCONEXION & NombreBD & contraseñabd)
        For i As Long = 1 To g.Rows - 1
            Dim r1 As New Recordset
            Dim bodega As String = Trim(g.TextMatrix(i, 0))
            Dim codigo As String = Trim(g.TextMatrix(i, 1))
            ' A new command is built for each row, because parameters appended to a command stay
            ' on it.
            Dim cmd As New Command
            cmd.ActiveConnection = conn
            cmd.CommandText = "SELECT stock From productos where cbodega=? and codigo=?"
            cmd.Parameters.Append(cmd.CreateParameter("bodega", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(Len(bodega), 1), bodega))
            cmd.Parameters.Append(cmd.CreateParameter("codigo", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(Len(codigo), 1), codigo))
            r1.Open(cmd, , CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' A row whose warehouse and code match no product returns no record and is not
            ' flagged.
            If Not r1.EOF Then
                ' Column 3 is the quantity, read with Val, so non-numeric text counts as 0.
                ' Example: 12 units against a stock of 10 shows the message and sets the result to
                ' 1.
                If Val(g.TextMatrix(i, 3)) > r1.Fields("stock").Value Then
                    MsgBox("La cantidad digitada del codigo " & g.TextMatrix(i, 1) & " no esta disponible en stock, maximo: " & r1.Fields("stock").Value, MsgBoxStyle.Information, "Información")
                    ' The loop keeps going, so every row over its stock gets its own message
                    ' before the result is returned.
                    resultado = 1
                End If
            End If
            r1.Close()
        Next
        conn.Close()
        Return resultado
    End Function
End Class
