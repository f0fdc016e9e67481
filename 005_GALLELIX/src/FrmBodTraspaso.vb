''' <summary>
''' Traspasos de bodega: products moved from the current warehouse to another warehouse of the
''' company, after the branch transfer (FrmProdTraspasoentrelocal). Registrar writes the header and
''' lines (traspasobodegacab/det) with the next number, and per line the kardex exit TRASPASOEG of
''' the origin and the entry TRASPASOIN of the destination (referencia the number) with both stocks,
''' as aaFrmAnalizarKardexVsArchivos reads them.
''' </summary>
Public Class FrmBodTraspaso

    Private Sub FrmBodTraspaso_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        dtfecha.Value = Now.Date
        ' Columns: 0 code, 1 description, 2 quantity to send, 3 origin stock, 4 destination stock.
        GRILLA.FormatString = "CODIGO    | DESCRIPCION                                                 |" & _
            "CANT. A ENVIAR | STOCK ORIGEN  | STOCK DESTINO "
        NumeroTraspaso()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Public Sub NumeroTraspaso()
        ' numerodoc*1 makes the maximum numeric, so "10" beats "9" and the next number is 11. With
        ' no transfers yet, Val gives 0 and the first number is 1.
        lblnumero.Text = Val(TextoDe(BaseEmpresa, "select max(numerodoc*1) from traspasobodegacab")) + 1
    End Sub

    Private Sub txtbodega_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbodega.KeyDown
        ' F1 lists the company's warehouses for the destination.
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtbodega, "select codigo,descripcion from bodegas order by codigo", "CODIGO          |  DESCRIPCION                                  ", NombreBD, contraseñabd)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A locked month blocks the transfer before any check or write.
        If verificarmesaniobloqueo(Month(dtfecha.Value), Year(dtfecha.Value)) = 1 Then
            MsgBox("Este mes esta bloqueado por seguridad, imposible continuar")
            Exit Sub
        End If
        ' The destination must be filled in, differ from the session's warehouse and exist in
        ' bodegas.
        If Trim(txtbodega.Text) = "" Or Trim(txtbodega.Text) = CODIGOBODEGA Or FilaDe(BaseEmpresa, "select codigo from bodegas where codigo=?", Trim(txtbodega.Text)) Is Nothing Then
            MsgBox("digite bodega destino, distinta de la bodega actual")
            txtbodega.Focus()
            Exit Sub
        End If
        Dim indice As Long
        ' Row 0 is the header. Any line whose quantity reads as 0, including a blank or
        ' non-numeric one, stops the whole transfer.
        For indice = 1 To GRILLA.Rows - 1
            If Val(GRILLA.TextMatrix(indice, 2)) = 0 Then
                MsgBox("No se permiten cantidades 0 en traspaso", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
        Next indice
        If GRILLA.Rows = 2 And Trim(GRILLA.TextMatrix(1, 0)) = "" Then
            GRILLA.Col = 0
            GRILLA.Focus()
            Exit Sub
        End If
        If MsgBox("Desea registrar este traspaso de bodega", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Información") = MsgBoxResult.No Then Exit Sub
        ' The number is computed again just before writing, so it also counts transfers saved
        ' since the form opened.
        NumeroTraspaso()
        Dim numero As String = lblnumero.Text
        Dim destino As String = Trim(txtbodega.Text)
        ' CODIGOBODEGA & "" turns an unset warehouse into an empty string rather than Nothing.
        EjecutarEn(BaseEmpresa, "insert into traspasobodegacab(numerodoc,fecha,bodega1,bodega2) values(?,?,?,?)", numero, dtfecha.Value.Date, CODIGOBODEGA & "", destino)
        For indice = 1 To GRILLA.Rows - 1
            Dim codigo As String = GRILLA.TextMatrix(indice, 0)
            Dim cantidad As Double = Val(GRILLA.TextMatrix(indice, 2))
            EjecutarEn(BaseEmpresa, "insert into traspasobodegadet(numerodoc,codigo,cantidad) values(?,?,?)", numero, codigo, cantidad)
            ' The destination's product row, when it has none, is the origin's with no stock.
            If FilaDe(BaseEmpresa, "select codigo from productos where codigo=? and cbodega=?", codigo, destino) Is Nothing Then
                ' The copied row also gets today's creation date and estado_desactivado 'NO'.
                EjecutarEn(BaseEmpresa, "insert into productos(codigo,cbodega,categoria,descripcion,costo,precio,preciom,stock,minimo,maximo,fechacreacion,stockinicial,conosiniva,eti1,eti2,unid1,unid2,precio3,porc3,FOTO,porcpvp,porcmay,etiqueta,codigocuenta,estado_desactivado) select codigo,?,categoria,descripcion,costo,precio,preciom,0,minimo,maximo,?,0,conosiniva,eti1,eti2,unid1,unid2,precio3,porc3,FOTO,porcpvp,porcmay,etiqueta,codigocuenta,'NO' from productos where codigo=? and cbodega=?", destino, Now.Date, codigo, CODIGOBODEGA & "")
            End If
            ' The origin's cost values both moves, so the exit and the entry carry the same cost.
            Dim costo As Double = Val(TextoDe(BaseEmpresa, "select costo from productos where codigo=? and cbodega=?", codigo, CODIGOBODEGA & ""))
            ' Exit of the quantity from the origin, then its entry into the destination, both
            ' referenced by the transfer number.
            MoverStock(dtfecha.Value.Date, numero, "Traspaso a bodega " & destino, codigo, CODIGOBODEGA & "", 0, cantidad, costo, "TRASPASOEG")
            MoverStock(dtfecha.Value.Date, numero, "Traspaso de bodega " & CODIGOBODEGA, codigo, destino, cantidad, 0, costo, "TRASPASOIN")
        Next
        MsgBox("Procesado traspaso " & numero, MsgBoxStyle.Information, "Información")
        ' Leaves one empty line, ready for the next transfer.
        GRILLA.Rows = 2
        For indice = 0 To 4
            GRILLA.TextMatrix(1, indice) = ""
        Next
        NumeroTraspaso()
    End Sub

    Private Sub GRILLA_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles GRILLA.KeyDownEvent
        ' Key code 112 is F1, and the product list opens only in the code column.
        If e.keyCode = 112 And GRILLA.Col = 0 Then
            ' Only products of the session's warehouse are listed.
            PresentarLista("select CODIGO,DESCRIPCION from PRODUCTOS where cbodega=? order by DESCRIPCION", "CODIGO                         |  DESCRIPCION                                                                           ", NombreBD, contraseñabd, CODIGOBODEGA & "")
            If CodigoSeleccionado <> "" Then
                GRILLA.TextMatrix(GRILLA.Row, 0) = CodigoSeleccionado
                ' The shared selection values are cleared so a later list starts without them.
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                PresentarProductoOrigen()
            End If
        End If
        ' Every key, F1 included, also goes to the handler shared with the branch transfer form.
        FrmProdTraspasoentrelocal.TeclaGrilla(GRILLA, e.keyCode)
    End Sub

    Private Sub GRILLA_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles GRILLA.KeyPressEvent
        FrmProdTraspasoentrelocal.TeclearCantidad(GRILLA, e.keyAscii)
    End Sub

    ''' <summary>
    ''' The line's product in the current warehouse: its description and stock there and in the
    ''' destination; a repeated code is cleared.
    ''' </summary>
    Public Sub PresentarProductoOrigen()
        ' The code is looked up in the session's warehouse; an unknown code leaves the line as
        ' typed.
        Dim fila As DataRow = FilaDe(BaseEmpresa, "select codigo,descripcion,stock,minimo,costo from productos where cbodega=? and codigo=?", CODIGOBODEGA & "", GRILLA.TextMatrix(GRILLA.Row, 0))
        If fila Is Nothing Then Exit Sub
        GRILLA.TextMatrix(GRILLA.Row, 1) = fila("descripcion") & ""
        GRILLA.TextMatrix(GRILLA.Row, 3) = fila("stock") & ""
        ' Uses the destination typed at this moment. A destination with no row for the product
        ' shows 0, and the column is not refreshed if the destination changes later.
        GRILLA.TextMatrix(GRILLA.Row, 4) = Val(TextoDe(BaseEmpresa, "select stock from productos where cbodega=? and codigo=?", Trim(txtbodega.Text), GRILLA.TextMatrix(GRILLA.Row, 0)))
        ' Both warnings only inform; the line is kept.
        If Val(fila("costo") & "") = 0 Then MsgBox("No esta registrado el costo para este producto", vbInformation)
        If Val(fila("stock") & "") < Val(fila("minimo") & "") Then MsgBox("Producto por debajo de lo minimo", vbInformation, "ADVERTENCIA")
        ' Moves to the quantity column and empties it, ready for typing.
        GRILLA.Col = 2
        GRILLA.Text = ""
        FrmProdTraspasoentrelocal.QuitarRepetido(GRILLA)
    End Sub
End Class
