''' <summary>
''' Vendedores: the sale's seller (F1, FrmVentaNuevo) and the reports' seller names read codigo and
''' nombre. The global search opens it on a seller hit, with the code on the clipboard: pasted in
''' Código, Enter shows that seller.
''' </summary>
Public Class FrmVendNuevo

    Private Sub FrmVendNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrepararMantenimiento(Me, AddressOf ActivarNuevo, AddressOf Guardar,
                              Sub() Borrar(BaseEmpresa, "vendedores", "codigo", Val(txtcodigo.Text)))
    End Sub

    ' Un vendedor nuevo toma el siguiente codigo.
    Public Sub ActivarNuevo()
        Listar(DataGridView1, BaseEmpresa, "select codigo as CODIGO,nombre as NOMBRE from vendedores order by nombre")
        txtcodigo.Text = CStr(Val(TextoDe(BaseEmpresa, "select max(codigo) from vendedores")) + 1)
        txtnombre.Text = ""
        Me.ActiveControl = txtnombre
    End Sub

    Private Sub PresentarVendedor()
        txtnombre.Text = TextoDe(BaseEmpresa, "select nombre from vendedores where codigo=?", Val(txtcodigo.Text))
    End Sub

    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.Enter Then PresentarVendedor()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtcodigo.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        PresentarVendedor()
    End Sub

    Private Sub Guardar()
        If Val(txtcodigo.Text) = 0 Or Trim(txtnombre.Text) = "" Then
            MsgBox("Ingrese el codigo y el nombre", MsgBoxStyle.Information, "Vendedores")
            Exit Sub
        End If
        Reemplazar(BaseEmpresa, "vendedores", "codigo", "nombre", Val(txtcodigo.Text), Trim(txtnombre.Text))
        MsgBox("Vendedor guardado", MsgBoxStyle.Information, "Vendedores")
        ActivarNuevo()
    End Sub
End Class
