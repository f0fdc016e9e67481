''' <summary>
''' Formulacion: the raw materials of a finished product of the current warehouse, one
''' productosformula row each (warehouse, code and quantity per unit), every row carrying the
''' product's labour and indirect cost per unit. The production order reads them
''' (FrmProduccOrden.PresentarProdterm, listarmateriaprima, obtenertotalcostomp).
''' </summary>
Public Class FrmProduccFormulacion

    ''' <summary>
    ''' Key columns of a formula row. Reemplazar and Borrar receive the key values in this same
    ''' order: finished code, its warehouse, raw code, its warehouse.
    ''' </summary>
    Private Const ClavesFormula As String = "codigopt,bodegapt,codigomp,bodegamp"

    Private Sub FrmProduccFormulacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hands the new, save and delete actions to PrepararMantenimiento.
        PrepararMantenimiento(Me, AddressOf ActivarNuevo, AddressOf Guardar, AddressOf Eliminar)
        Me.ActiveControl = txtcodigopt
    End Sub

    ''' <summary>
    ''' Guardar reads an empty result as a product that does not exist in that warehouse.
    ''' </summary>
    Private Function Descripcion(ByVal codigo As String, ByVal bodega As String) As String
        Return TextoDe(BaseEmpresa, "select descripcion from productos where codigo=? and cbodega=?", Trim(codigo), Trim(bodega))
    End Function

    ' La formula del producto terminado y sus costos por unidad.
    Private Sub PresentarFormula()
        ' The finished product is always looked up in the current warehouse.
        lbldescripcionpt.Text = Descripcion(txtcodigopt.Text, CODIGOBODEGA)
        Listar(DataGridView1, BaseEmpresa, "select bodegamp as BODEGA,codigomp as CODIGO,cantidadmp as CANTIDAD from productosformula where codigopt=? and bodegapt=? order by codigomp", Trim(txtcodigopt.Text), CODIGOBODEGA)
        ' Any row serves, because Guardar writes the same two costs to every row of the product.
        ' With no rows, both boxes keep what they showed before.
        Dim fila As DataRow = FilaDe(BaseEmpresa, "select costoptmobra,costoptindirectos from productosformula where codigopt=? and bodegapt=?", Trim(txtcodigopt.Text), CODIGOBODEGA)
        If fila IsNot Nothing Then
            txtmobra.Text = fila("costoptmobra") & ""
            txtindirectos.Text = fila("costoptindirectos") & ""
        End If
        ' Clears the raw material fields so the next entry starts empty.
        ActivarNuevo()
    End Sub

    ' Limpia la materia prima para ingresar otra.
    Public Sub ActivarNuevo()
        txtbodegamp.Text = ""
        txtcodigomp.Text = ""
        lbldescripcionmp.Text = ""
        txtcantidadmp.Text = ""
    End Sub

    Private Sub txtcodigopt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigopt.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Cleared before and after so a code left by an earlier list is never taken. The
            ' product list sets it when a product is picked.
            CodigoSeleccionado = ""
            FrmListaGrillaProd.ShowDialog()
            If CodigoSeleccionado <> "" Then txtcodigopt.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
        ' F1 reloads the formula even when the list was closed without a choice.
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.Enter Then PresentarFormula()
    End Sub

    Private Sub txtcodigomp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigomp.KeyDown
        ' The F1 list shows products of every warehouse. The description is looked up in
        ' txtbodegamp's warehouse, so the label stays empty until that warehouse is filled.
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtcodigomp, "select codigo,descripcion from productos order by descripcion", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.Enter Then lbldescripcionmp.Text = Descripcion(txtcodigomp.Text, txtbodegamp.Text)
    End Sub

    ''' <summary>
    ''' Loads the row into the edit fields, taking columns in the order Listar shows them:
    ''' warehouse, code, quantity.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtbodegamp.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        txtcodigomp.Text = DataGridView1.CurrentRow.Cells(1).Value & ""
        txtcantidadmp.Text = DataGridView1.CurrentRow.Cells(2).Value & ""
        lbldescripcionmp.Text = Descripcion(txtcodigomp.Text, txtbodegamp.Text)
    End Sub

    Private Sub Guardar()
        ' Saving needs three things: the finished product in the current warehouse, the raw
        ' material in its own warehouse, and a quantity above zero.
        If Descripcion(txtcodigopt.Text, CODIGOBODEGA) = "" Or Descripcion(txtcodigomp.Text, txtbodegamp.Text) = "" Or Val(txtcantidadmp.Text) <= 0 Then
            MsgBox("Ingrese un producto terminado de esta bodega, una materia prima existente en su bodega y su cantidad", MsgBoxStyle.Information, "Formulacion")
            Exit Sub
        End If
        ' The four key values follow the ClavesFormula order, then the quantity to store for them.
        Reemplazar(BaseEmpresa, "productosformula", ClavesFormula, "cantidadmp", Trim(txtcodigopt.Text), CODIGOBODEGA, Trim(txtcodigomp.Text), Trim(txtbodegamp.Text), Val(txtcantidadmp.Text))
        ' Spreads the labour and indirect costs over every row of the product. With labour 2.5,
        ' each of its raw material rows then holds 2.5.
        EjecutarEn(BaseEmpresa, "update productosformula set costoptmobra=?,costoptindirectos=? where codigopt=? and bodegapt=?", Val(txtmobra.Text), Val(txtindirectos.Text), Trim(txtcodigopt.Text), CODIGOBODEGA)
        MsgBox("Formula guardada", MsgBoxStyle.Information, "Formulacion")
        PresentarFormula()
    End Sub

    Private Sub Eliminar()
        ' Removes the raw material row whose four keys match the current fields.
        Borrar(BaseEmpresa, "productosformula", ClavesFormula, Trim(txtcodigopt.Text), CODIGOBODEGA, Trim(txtcodigomp.Text), Trim(txtbodegamp.Text))
        PresentarFormula()
    End Sub
End Class
