''' <summary>
''' Shows the products of the current warehouse (CBODEGA equal to CODIGOBODEGA) with their initial
''' stock in grilla, lets the user type new initial stock in column 3, and saves it. Load fills the
''' category list and the grid, and Button1 reloads the grid with the chosen filters and order.
''' Button2 writes column 3 back to PRODUCTOS, sets the KARDEX 'Inventario Inicial' rows to those
''' values, rebuilds STOCK from KARDEX totals, then copies STOCK through the productos1 table. Every
''' grid routine and key handler relies on the same column layout: 0 warehouse, 1 code, 2
''' description, 3 initial stock.
''' </summary>
Public Class FrmProdInvInicial
    ''' <summary>
    ''' Reopened by Load and Button1 on each query, so no recordset stays open between events.
    ''' </summary>
    Dim adoPrimaryRS As ADODB.Recordset

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' order, y, y1 and y2 build the ORDER BY clause; w holds extra WHERE conditions. With
        ' category and description checked but not code, the pieces join as " order by categoria
        ' ,descripcion"; with none checked they are only spaces and no ORDER BY is sent.
        Dim order, y, y1, y2, w As Object
        y = " "
        y1 = " "
        y2 = " "
        order = " "
        If chkcateg.Checked = True Then
            order = " order by "
        End If
        If chkcodigo.Checked = True Then
            order = " order by "
        End If
        If chkdescrip.Checked = True Then
            order = " order by "
        End If
        ' w begins with " and" because it is appended after the CBODEGA condition. With no
        ' category and "con stock" checked, it becomes "  and stock>0 ".
        If Trim(cmbcategorias.Text) = "" Then
            w = " "
        Else
            w = " and categoria='" & Replace(cmbcategorias.Text, "'", "''") & "'"
        End If
        If chkconstock.Checked = True Then
            w = w & " and stock>0 "
        End If


        If chkcateg.Checked = True Then
            y = "categoria"
        End If
        If chkcodigo.Checked = True Then
            ' A comma is added only when an earlier sort column was already chosen, so the list
            ' never starts with a comma.
            If chkcateg.Checked = True Then
                y1 = ",codigo"
            Else
                y1 = "codigo"
            End If
        End If
        If chkdescrip.Checked = True Then
            If chkcodigo.Checked = True Then
                y2 = ",descripcion"
            Else
                If chkcateg.Checked = True Then
                    y2 = ",descripcion"
                Else
                    y2 = "descripcion"
                End If
            End If
        End If
        Dim adoConnS1 As New ADODB.Connection
        adoConnS1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        adoConnS1.Open(NombreCONEXION & NombreBD & contraseñabd)
        adoPrimaryRS = New ADODB.Recordset
        Try
        adoPrimaryRS.Open("select CBODEGA ,CODIGO,DESCRIPCION,STOCKINICIAL" & _
                           " from PRODUCTOS where CBODEGA='" & CODIGOBODEGA & "' " & w & " " & order & y & y1 & y2, adoConnS1, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' Keeping one row keeps the header row and drops old data; each record then adds a row and
        ' fills index Rows - 1.
        grilla.Rows = 1
        Do While adoPrimaryRS.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = adoPrimaryRS.Fields("cbodega").Value
            grilla.TextMatrix(grilla.Rows - 1, 1) = adoPrimaryRS.Fields("codigo").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = adoPrimaryRS.Fields("descripcion").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = adoPrimaryRS.Fields("stockinicial").Value
            adoPrimaryRS.MoveNext()
        Loop
        Finally
            ' Finally closes even when the query throws. The State check covers a recordset whose
            ' Open failed and never opened.
            If adoPrimaryRS.State = ADODB.ObjectStateEnum.adStateOpen Then adoPrimaryRS.Close()
            adoConnS1.Close()
        End Try
    End Sub

    Private Sub FrmProdInvInicial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        CargarCategorias()
        Dim adoConnS1 As New ADODB.Connection
        adoConnS1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        adoConnS1.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' FormatString sets the header titles, split by "|"; the padding in each title sets its
        ' column width.
        grilla.FormatString = "BODEGA |CODIGO                             |DESCRIPCION                                                               |STOCK INICIAL "
        adoPrimaryRS = New ADODB.Recordset
        adoPrimaryRS.Open("select CBODEGA,CODIGO,DESCRIPCION,STOCKINICIAL" & _
                       " from PRODUCTOS where CBODEGA='" & Trim(CODIGOBODEGA) & "' order by descripcion", adoConnS1, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        grilla.Rows = 1
        Do While adoPrimaryRS.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = adoPrimaryRS.Fields("cbodega").Value
            grilla.TextMatrix(grilla.Rows - 1, 1) = adoPrimaryRS.Fields("codigo").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = adoPrimaryRS.Fields("descripcion").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = adoPrimaryRS.Fields("stockinicial").Value
            adoPrimaryRS.MoveNext()
        Loop
        adoPrimaryRS.Close()
        adoConnS1.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Long
        MsgBox("Se actualizara el stock del Inventario", MsgBoxStyle.Information, "Informacion")
        ' From here on a failing statement stops the save and is reported. Only the DROP TABLE
        ' steps may fail and be skipped, when the table does not exist yet.
        On Error GoTo ErrGuardar

        Dim adoConnS11 As New ADODB.Connection
        adoConnS11.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        adoConnS11.Open(NombreCONEXION & NombreBD & contraseñabd)

        ' Starts at 1 to skip the header row. Val turns the cell text into a number, so an empty
        ' cell (after Delete) saves 0, "12.5" saves 12.5 and "3x" saves 3.
        For i = 1 To grilla.Rows - 1
            adoConnS11.Execute("update productos set stockinicial=" & Val(grilla.TextMatrix(i, 3)) & " where cbodega='" & Replace(grilla.TextMatrix(i, 0), "'", "''") & "' and codigo='" & Replace(grilla.TextMatrix(i, 1), "'", "''") & "'")
        Next

        adoConnS11.Close()
        PasarKardexDeB1aB2()
        adoConnS11 = New ADODB.Connection
        adoConnS11.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        adoConnS11.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
        ' Same update in two dialects: Access joins the tables in the UPDATE clause, other engines
        ' use UPDATE ... FROM. For this warehouse, each 'Inventario Inicial' KARDEX row gets the
        ' product's initial stock as previous balance, receipt and balance.
        If TipoBase = "ACCESS" Then
            adoConnS11.Execute("UPDATE KARDEX,PRODUCTOS SET KARDEX.SALDOANTERIOR=PRODUCTOS.STOCKINICIAL,KARDEX.INGRESO=PRODUCTOS.STOCKINICIAL,KARDEX.SALDO=PRODUCTOS.STOCKINICIAL WHERE KARDEX.CODIGO=PRODUCTOS.CODIGO AND KARDEX.BODEGA=PRODUCTOS.CBODEGA AND KARDEX.CONCEPTO='Inventario Inicial' AND KARDEX.BODEGA='" & CODIGOBODEGA & "'")
        Else
            adoConnS11.Execute("UPDATE KARDEX SET KARDEX.SALDOANTERIOR=PRODUCTOS.STOCKINICIAL,KARDEX.INGRESO=PRODUCTOS.STOCKINICIAL,KARDEX.SALDO=PRODUCTOS.STOCKINICIAL FROM KARDEX,PRODUCTOS WHERE KARDEX.CODIGO=PRODUCTOS.CODIGO AND KARDEX.BODEGA=PRODUCTOS.CBODEGA AND KARDEX.CONCEPTO='Inventario Inicial' AND KARDEX.BODEGA='" & CODIGOBODEGA & "'")
        End If
        adoConnS11.Close()
        adoConnS11 = New ADODB.Connection
        adoConnS11.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        adoConnS11.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
        On Error Resume Next
        ' SELECT INTO below creates ACTUALIZAINVENTARIO, so any earlier copy must go first; the
        ' error is ignored when the table does not exist.
        adoConnS11.Execute("DROP TABLE ACTUALIZAINVENTARIO")
        On Error GoTo ErrGuardar
        ' Totals receipts minus issues per product for this warehouse. For example, an initial 10,
        ' a receipt of 5 and an issue of 3 give TOTAL 12.
        adoConnS11.Execute("SELECT BODEGA,CODIGO,SUM(INGRESO-EGRESO) AS TOTAL INTO ACTUALIZAINVENTARIO FROM KARDEX WHERE KARDEX.BODEGA='" & CODIGOBODEGA & "' GROUP BY BODEGA,CODIGO")
        If TipoBase = "ACCESS" Then
            ' The update has no warehouse filter, but the work table only holds this warehouse's
            ' rows, so only those products get a new STOCK.
            adoConnS11.Execute("UPDATE PRODUCTOS,ACTUALIZAINVENTARIO SET PRODUCTOS.STOCK=ACTUALIZAINVENTARIO.TOTAL WHERE ACTUALIZAINVENTARIO.CODIGO=PRODUCTOS.CODIGO AND ACTUALIZAINVENTARIO.BODEGA=PRODUCTOS.CBODEGA")
        Else
            adoConnS11.Execute("UPDATE PRODUCTOS SET PRODUCTOS.STOCK=ACTUALIZAINVENTARIO.TOTAL FROM PRODUCTOS,ACTUALIZAINVENTARIO WHERE ACTUALIZAINVENTARIO.CODIGO=PRODUCTOS.CODIGO AND ACTUALIZAINVENTARIO.BODEGA=PRODUCTOS.CBODEGA")
        End If
        adoConnS11.Close()
        adoConnS11 = New ADODB.Connection
        adoConnS11.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        adoConnS11.Open(NombreCONEXION & NombreBD & contraseñabd)
        On Error Resume Next
        ' Dropped on the main database connection so the SELECT INTO below can recreate
        ' productos1.
        adoConnS11.Execute("drop table productos1")
        On Error GoTo ErrGuardar
        adoConnS11.Close()
        adoConnS11 = New ADODB.Connection
        adoConnS11.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        adoConnS11.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
        If TipoBase = "ACCESS" Then
            ' On Access, the INTO [;DATABASE=...] form writes productos1 into the database file
            ' named by NombreBD & clavebd while reading productos through the KARDEX connection.
            adoConnS11.Execute("select * INTO [;DATABASE=" & NombreBD & clavebd & "].productos1 FROM productos")
        Else
            adoConnS11.Execute("select * INTO productos1 FROM productos")
        End If
        adoConnS11.Close()
        adoConnS11 = New ADODB.Connection
        adoConnS11.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        adoConnS11.Open(NombreCONEXION & NombreBD & contraseñabd)
        If TipoBase = "ACCESS" Then
            ' Copies STOCK from productos1 back into productos, matching rows on both code and
            ' warehouse.
            adoConnS11.Execute("update productos,productos1 set productos.stock=productos1.stock where productos.codigo=productos1.codigo and productos.cbodega=productos1.cbodega")
        Else
            adoConnS11.Execute("update productos set productos.stock=productos1.stock FROM productos,productos1 where productos.codigo=productos1.codigo and productos.cbodega=productos1.cbodega")
        End If
        adoConnS11.Close()
        MsgBox("Inventario actualizado con los nuevos datos", MsgBoxStyle.Information, "Actualiza")
        RegistrarAuditoria("", "REGISTRO DE INVENTARIO INICIAL", "INVENTARIOS", usuario)
        Me.Close()
        ' Stops the success path before it reaches the error handler below.
        Exit Sub
ErrGuardar:
        MsgBox("No se pudo actualizar el inventario: " & Err.Description, MsgBoxStyle.Critical, "Error")
        ' The failure may come while no connection is open, so it is closed only when its state is
        ' open.
        If adoConnS11.State = ADODB.ObjectStateEnum.adStateOpen Then adoConnS11.Close()
    End Sub

    ''' <summary>
    ''' Called once from Load, so the list is filled once. A forward-only, read-only recordset is
    ''' enough because the rows are read in one pass.
    ''' </summary>
    Sub CargarCategorias()
        Dim adoprimaryrs As ADODB.Recordset
        Dim adoconns2 As New ADODB.Connection
        adoconns2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        adoconns2.Open(NombreCONEXION & NombreBD & contraseñabd)
        adoprimaryrs = New ADODB.Recordset
        adoprimaryrs.Open("select * from categorias order by categoria", adoconns2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While adoprimaryrs.EOF = False
            cmbcategorias.Items.Add(adoprimaryrs.Fields("categoria").Value)
            adoprimaryrs.MoveNext()
        Loop
        adoprimaryrs.Close()
        adoconns2.Close()
    End Sub

    Private Sub grilla_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.Enter

    End Sub

    ''' <summary>
    ''' Key code 46 is Delete. It clears only the initial-stock column and turns the cell yellow,
    ''' which Val later saves as 0.
    ''' </summary>
    Private Sub grilla_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles grilla.KeyDownEvent
        If e.keyCode = 46 Then
            If grilla.Col = 3 Then
                grilla.Text = ""
                grilla.Col = 3
                grilla.CellBackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub grilla_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grilla.KeyPressEvent
        ' Typed characters are appended to the cell only in column 3, marked yellow. Backspace,
        ' Enter, Esc, the pipe and the apostrophe are not added; any other character is, and Val
        ' reads only the leading number on save.
        If e.keyAscii <> 8 And e.keyAscii <> 13 And e.keyAscii <> 27 And e.keyAscii <> 124 And e.keyAscii <> 39 Then
            If grilla.Col = 3 Then
                grilla.Col = 3
                grilla.CellBackColor = Color.Yellow
                grilla.Text = grilla.Text & Chr(e.keyAscii)
            End If
        End If
    End Sub
End Class
