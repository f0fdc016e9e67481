''' <summary>
''' What the table maintenance screens (vendedores, transportistas, anticipos de clientes,
''' retenciones a factura, bodegas, formulas, ordenes, categorias, marcaciones y rol; cuentas,
''' codigos SRI, bancos, tarjetas, cheques y saldos bancarios) share: their buttons, statements
''' with the values as parameters on the company database or the payroll one (the same DSN on the
''' SQL branch), their lists, grids and pickers.
''' </summary>
Module MdlMantenimiento
    Public Const ListaCuentasMovimiento As String = "select cuenta,nombrecuenta from cuentas where tipo='M' order by cuenta"
    Public Const ListaCuentasBancarias As String = "select banco,numerocuenta from bancos1 order by banco"

    Public Function BaseEmpresa() As String
        Return NombreCONEXION & NombreBD & contraseñabd
    End Function

    Public Function BaseContable() As String
        Return NombreCONEXION & NombreBDCON & CONTRASEÑABDCON
    End Function

    Public Function BaseRol() As String
        Return NombreCONEXION & NombreBDROL & CONTRASEÑABDROL
    End Function

    ' La base de empresas y usuarios, como la abre el ingreso.
    Public Function BaseEmpresas() As String
        Return "Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE
    End Function

    ''' <summary>
    ''' The buttons by name, as in the other maintenance forms: Button1 Guardar, Button4 Nuevo,
    ''' Button3 Eliminar (after a confirmation, then Nuevo), Button2 Cerrar; a screen without Nuevo
    ''' or Eliminar passes Nothing. The screen opens at the top left with Nuevo done.
    ''' </summary>
    Public Sub PrepararMantenimiento(ByVal f As Form, ByVal nuevo As Action, ByVal guardar As Action, ByVal eliminar As Action)
        f.Top = 1
        f.Left = 1
        AddHandler f.Controls("Button1").Click, Sub() guardar()
        AddHandler f.Controls("Button2").Click, Sub() f.Close()
        If eliminar IsNot Nothing Then
            AddHandler f.Controls("Button3").Click, Sub()
                                                        If MsgBox("Desea eliminar Registro", MsgBoxStyle.YesNo, "Informacion") <> MsgBoxResult.Yes Then Exit Sub
                                                        eliminar()
                                                        If nuevo IsNot Nothing Then nuevo()
                                                    End Sub
        End If
        If nuevo IsNot Nothing Then
            AddHandler f.Controls("Button4").Click, Sub() nuevo()
            nuevo()
        End If
    End Sub

    Public Sub EjecutarEn(ByVal base As String, ByVal sql As String, ByVal ParamArray valores() As Object)
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(base)
        ComandoConParametros(cn, sql, valores).Execute()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Saves the row of a key: updates its other columns when it exists (the columns the screen does
    ''' not show stay as they are), else inserts it. claves and otras are the column lists ("codigo",
    ''' "descripcion,ctacontable"); valores are the keys' values, then the others'.
    ''' </summary>
    Public Sub Reemplazar(ByVal base As String, ByVal tabla As String, ByVal claves As String, ByVal otras As String, ByVal ParamArray valores() As Object)
        Dim llaves() As Object = valores.Take(claves.Split(","c).Length).ToArray()
        Dim donde As String = " where " & String.Join(" and ", claves.Split(","c).Select(Function(c) c & "=?"))
        If FilaDe(base, "select * from " & tabla & donde, llaves) IsNot Nothing Then
            EjecutarEn(base, "update " & tabla & " set " & String.Join(",", otras.Split(","c).Select(Function(c) c & "=?")) & donde, valores.Skip(llaves.Length).Concat(llaves).ToArray())
            Exit Sub
        End If
        EjecutarEn(base, "insert into " & tabla & "(" & claves & "," & otras & ") values(" & String.Join(",", Enumerable.Repeat("?", valores.Length)) & ")", valores)
    End Sub

    Public Sub Borrar(ByVal base As String, ByVal tabla As String, ByVal claves As String, ByVal ParamArray valores() As Object)
        EjecutarEn(base, "delete from " & tabla & " where " & String.Join(" and ", claves.Split(","c).Select(Function(c) c & "=?")), valores)
    End Sub

    ''' <summary>
    ''' A document of that date moves a product's stock in a warehouse: its kardex row of the kind tipo
    ''' (balance before and after, referencia the document's number) and the product's new stock.
    ''' </summary>
    Public Sub MoverStock(ByVal fecha As Date, ByVal referencia As String, ByVal concepto As String, ByVal codigo As String, ByVal bodega As String, ByVal ingreso As Double, ByVal egreso As Double, ByVal costo As Double, ByVal tipo As String)
        Dim producto As DataRow = FilaDe(BaseEmpresa, "select stock,precio from productos where codigo=? and cbodega=?", codigo, bodega)
        Dim stock As Double = If(producto Is Nothing, 0, Val(producto("stock") & ""))
        Dim kardex As String = NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR
        EjecutarEn(kardex, "insert into kardex(numero,fecha,referencia,concepto,codigo,descripcion,bodega,hora,minuto,fechacreacion,saldoanterior,ingreso,egreso,saldo,costo,precio,compraoventa) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                   Val(TextoDe(kardex, "select max(numero) from kardex")) + 1, fecha, referencia, concepto, codigo, " ", bodega, Now.Hour, Now.Minute, Now.Date, stock, ingreso, egreso, stock + ingreso - egreso, costo, If(producto Is Nothing, 0, Val(producto("precio") & "")), tipo)
        EjecutarEn(BaseEmpresa, "update productos set stock=stock+? where codigo=? and cbodega=?", ingreso - egreso, codigo, bodega)
    End Sub

    ' Las filas de la consulta: para las listas y para leer un registro.
    Public Function TablaDe(ByVal base As String, ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        Dim da As New OleDb.OleDbDataAdapter(sql, base)
        For Each valor As Object In valores
            da.SelectCommand.Parameters.AddWithValue("?", valor)
        Next
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

    ' La primera fila de la consulta, Nothing si no hay.
    Public Function FilaDe(ByVal base As String, ByVal sql As String, ByVal ParamArray valores() As Object) As DataRow
        Dim dt As DataTable = TablaDe(base, sql, valores)
        Return If(dt.Rows.Count > 0, dt.Rows(0), Nothing)
    End Function

    ' El primer campo de la primera fila como texto, "" si no hay.
    Public Function TextoDe(ByVal base As String, ByVal sql As String, ByVal ParamArray valores() As Object) As String
        Dim fila As DataRow = FilaDe(base, sql, valores)
        Return If(fila Is Nothing, "", fila(0) & "")
    End Function

    ' La lista toma los nombres de columna de la consulta como titulos.
    Public Sub Listar(ByVal lista As DataGridView, ByVal base As String, ByVal sql As String, ByVal ParamArray valores() As Object)
        lista.DataSource = TablaDe(base, sql, valores)
    End Sub

    ' El codigo elegido con F1 en la lista (PresentarLista) queda en la caja, y su descripcion en
    ' detalle si se da; sin eleccion no cambian.
    Public Sub ElegirEnLista(ByVal caja As TextBox, ByVal sql As String, ByVal encabezado As String, ByVal basedatos As String, ByVal clave As String, Optional ByVal detalle As Control = Nothing)
        PresentarLista(sql, encabezado, basedatos, clave)
        If CodigoSeleccionado <> "" Then caja.Text = CodigoSeleccionado
        If CodigoSeleccionado <> "" And detalle IsNot Nothing Then detalle.Text = DescripcionSeleccionado
        CodigoSeleccionado = ""
        DescripcionSeleccionado = ""
    End Sub

    ''' <summary>
    ''' The grid stand-in: one row a record, one column a field (dates as yyyy/MM/dd); the header
    ''' row stays. The ? of sql take valores.
    ''' </summary>
    Public Sub LlenarGrilla(ByVal grilla As AxMSFlexGridLib.AxMSFlexGrid, ByVal base As String, ByVal sql As String, ByVal encabezado As String, ByVal ParamArray valores() As Object)
        Dim cn As ADODB.Connection = ConectarMdl(base)
        Dim rs As ADODB.Recordset = AbrirMdl(cn, sql, valores)
        grilla.FormatString = encabezado
        grilla.Rows = 1
        While Not rs.EOF
            grilla.Rows = grilla.Rows + 1
            For c As Integer = 0 To rs.Fields.Count - 1
                Dim valor As Object = rs.Fields(c).Value
                grilla.TextMatrix(grilla.Rows - 1, c) = If(TypeOf valor Is Date, Format(valor, "yyyy/MM/dd"), valor & "")
            Next
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
    End Sub
End Module
