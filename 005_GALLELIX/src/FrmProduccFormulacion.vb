''' <summary>
''' Formulacion: the raw materials of a finished product of the current warehouse, one
''' productosformula row each (warehouse, code and quantity per unit), every row carrying the
''' product's labour and indirect cost per unit. The production order reads them
''' (FrmProduccOrden.PresentarProdterm, listarmateriaprima, obtenertotalcostomp).
''' </summary>
Public Class FrmProduccFormulacion

    Private Sub FrmProduccFormulacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        Me.ActiveControl = txtcodigopt
    End Sub

    Private Function Descripcion(ByVal codigo As String, ByVal bodega As String) As String
        Dim dt As DataTable = TablaDe(BaseEmpresa, "select descripcion from productos where codigo=? and cbodega=?", Trim(codigo), Trim(bodega))
        Return If(dt.Rows.Count > 0, dt.Rows(0)("descripcion") & "", "")
    End Function

    ' La formula del producto terminado y sus costos por unidad.
    Private Sub PresentarFormula()
        lbldescripcionpt.Text = Descripcion(txtcodigopt.Text, CODIGOBODEGA)
        Listar(DataGridView1, BaseEmpresa, "select bodegamp as BODEGA,codigomp as CODIGO,cantidadmp as CANTIDAD from productosformula where codigopt=? and bodegapt=? order by codigomp", Trim(txtcodigopt.Text), CODIGOBODEGA)
        Dim dt As DataTable = TablaDe(BaseEmpresa, "select costoptmobra,costoptindirectos from productosformula where codigopt=? and bodegapt=?", Trim(txtcodigopt.Text), CODIGOBODEGA)
        If dt.Rows.Count > 0 Then
            txtmobra.Text = dt.Rows(0)("costoptmobra") & ""
            txtindirectos.Text = dt.Rows(0)("costoptindirectos") & ""
        End If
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
            CodigoSeleccionado = ""
            FrmListaGrillaProd.ShowDialog()
            If CodigoSeleccionado <> "" Then txtcodigopt.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.Enter Then PresentarFormula()
    End Sub

    Private Sub txtcodigomp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigomp.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,descripcion from productos order by descripcion", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then txtcodigomp.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
        End If
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.Enter Then lbldescripcionmp.Text = Descripcion(txtcodigomp.Text, txtbodegamp.Text)
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtbodegamp.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        txtcodigomp.Text = DataGridView1.CurrentRow.Cells(1).Value & ""
        txtcantidadmp.Text = DataGridView1.CurrentRow.Cells(2).Value & ""
        lbldescripcionmp.Text = Descripcion(txtcodigomp.Text, txtbodegamp.Text)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Descripcion(txtcodigopt.Text, CODIGOBODEGA) = "" Or Descripcion(txtcodigomp.Text, txtbodegamp.Text) = "" Or Val(txtcantidadmp.Text) <= 0 Then
            MsgBox("Ingrese un producto terminado de esta bodega, una materia prima existente en su bodega y su cantidad", MsgBoxStyle.Information, "Formulacion")
            Exit Sub
        End If
        EjecutarEn(BaseEmpresa, "delete from productosformula where codigopt=? and bodegapt=? and codigomp=? and bodegamp=?", Trim(txtcodigopt.Text), CODIGOBODEGA, Trim(txtcodigomp.Text), Trim(txtbodegamp.Text))
        EjecutarEn(BaseEmpresa, "insert into productosformula(codigopt,bodegapt,codigomp,bodegamp,cantidadmp) values(?,?,?,?,?)", Trim(txtcodigopt.Text), CODIGOBODEGA, Trim(txtcodigomp.Text), Trim(txtbodegamp.Text), Val(txtcantidadmp.Text))
        EjecutarEn(BaseEmpresa, "update productosformula set costoptmobra=?,costoptindirectos=? where codigopt=? and bodegapt=?", Val(txtmobra.Text), Val(txtindirectos.Text), Trim(txtcodigopt.Text), CODIGOBODEGA)
        MsgBox("Formula guardada", MsgBoxStyle.Information, "Formulacion")
        PresentarFormula()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not ConfirmaEliminar() Then Exit Sub
        EjecutarEn(BaseEmpresa, "delete from productosformula where codigopt=? and bodegapt=? and codigomp=? and bodegamp=?", Trim(txtcodigopt.Text), CODIGOBODEGA, Trim(txtcodigomp.Text), Trim(txtbodegamp.Text))
        PresentarFormula()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ActivarNuevo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
