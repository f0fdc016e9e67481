Partial Public Class mdimenu

    ''' <summary>
    ''' Enter in the toolbar's search box looks the text up (part of a code, number or name) in
    ''' customers, suppliers, products, sellers, accounts, sales and purchases of the company, and
    ''' lists the hits in FrmBusquedaGlobal: column 0 holds the category its DblClick opens, column 1
    ''' the code or document number, 2 the name, 3 the date, and 5 the purchase's own number.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Keys other than Enter, and text that is blank after trimming, leave the previous results
        ' untouched.
        If e.KeyCode <> Keys.Enter Or Trim(TextBox1.Text) = "" Then Exit Sub
        ' Each row pairs the category label with a query that returns exactly four columns, so
        ' Fields(0) to Fields(3) line up for every table. Both placeholders receive the same
        ' pattern, which matches on either the code or the name.
        Dim busquedas(,) As String = { _
            {"CLIENTES", "select ruc, nombre, null, null from clientes where ruc like ? or nombre like ?"}, _
            {"PROVEEDORES", "select ruc, nombre, null, null from proveedores where ruc like ? or nombre like ?"}, _
            {"PRODUCTOS", "select codigo, descripcion, null, null from productos where codigo like ? or descripcion like ?"}, _
            {"VENDEDORES", "select codigo, nombre, null, null from vendedores where codigo like ? or nombre like ?"}, _
            {"CUENTAS", "select cuenta, nombrecuenta, null, null from cuentas where cuenta like ? or nombrecuenta like ?"}, _
            {"VENTAS FAC", "select refegreso, cliente, fecha, null from egresocab where refegreso like ? or cliente like ?"}, _
            {"VENTAS NV", "select refegreso, cliente, fecha, null from notaventacab where refegreso like ? or cliente like ?"}, _
            {"VENTAS NE", "select refegreso, cliente, fecha, null from notaentregacab where refegreso like ? or cliente like ?"}, _
            {"PROFORMA", "select refegreso, cliente, fecha, null from proformacab where refegreso like ? or cliente like ?"}, _
            {"COMPRAS FAC", "select facturaproveedor, proveedor, fecha, refingreso from ingresocab where facturaproveedor like ? or proveedor like ?"}, _
            {"COMPRAS NV", "select facturaproveedor, proveedor, fecha, refingreso from ingresonvcab where facturaproveedor like ? or proveedor like ?"}, _
            {"COMPRAS NE", "select facturaproveedor, proveedor, fecha, refingreso from ingresonecab where facturaproveedor like ? or proveedor like ?"}, _
            {"LCOMPRA", "select facturaproveedor, proveedor, fecha, refingreso from lcompracab where facturaproveedor like ? or proveedor like ?"}}
        ' Wrapping in % lets LIKE match anywhere in the value. For example, "12" becomes "%12%",
        ' which matches both "0912" and "Juan 12".
        Dim texto As String = "%" & Trim(TextBox1.Text) & "%"
        Dim cn As New ADODB.Connection
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' Setting Rows to 1 keeps only the header row, so hits from an earlier search are dropped
        ' before the new ones are appended.
        FrmBusquedaGlobal.grilla.Rows = 1
        FrmBusquedaGlobal.grilla.Cols = 6
        ' One connection serves all the queries in table order, so hits are grouped by category.
        For i As Integer = 0 To busquedas.GetUpperBound(0)
            Dim rs As New ADODB.Recordset
            rs.Open(ComandoConParametros(cn, busquedas(i, 1), texto, texto), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            Do While Not rs.EOF
                ' The doubled vbTab leaves column 4 empty, so the fourth field lands in column 5.
                FrmBusquedaGlobal.grilla.AddItem(busquedas(i, 0) & vbTab & rs.Fields(0).Value & vbTab & rs.Fields(1).Value & vbTab & rs.Fields(2).Value & vbTab & vbTab & rs.Fields(3).Value)
                rs.MoveNext()
            Loop
            ' Each recordset is closed before the next query, and the connection is closed only
            ' after the last one.
            rs.Close()
        Next
        cn.Close()
        ' The grid is filled before Show, so a result window that is already open just shows the
        ' new hits.
        FrmBusquedaGlobal.MdiParent = Me
        FrmBusquedaGlobal.Show()
    End Sub
End Class
