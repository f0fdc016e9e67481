''' <summary>
''' Vendedores: the sale's seller (F1, FrmVentaNuevo) and the reports' seller names read codigo and
''' nombre. The global search opens it on a seller hit, with the code on the clipboard: pasted in
''' Código, Enter shows that seller.
''' </summary>
Public Class FrmVendNuevo

    Private Sub FrmVendNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        ActivarNuevo()
    End Sub

    ' Un vendedor nuevo toma el siguiente codigo.
    Public Sub ActivarNuevo()
        Listar(DataGridView1, BaseEmpresa, "select codigo as CODIGO,nombre as NOMBRE from vendedores order by nombre")
        txtcodigo.Text = CStr(Val(TablaDe(BaseEmpresa, "select max(codigo) from vendedores").Rows(0)(0) & "") + 1)
        txtnombre.Text = ""
        Me.ActiveControl = txtnombre
    End Sub

    Private Sub PresentarVendedor()
        Dim dt As DataTable = TablaDe(BaseEmpresa, "select nombre from vendedores where codigo=?", Val(txtcodigo.Text))
        If dt.Rows.Count > 0 Then txtnombre.Text = dt.Rows(0)("nombre") & ""
    End Sub

    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.Enter Then PresentarVendedor()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtcodigo.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        PresentarVendedor()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Val(txtcodigo.Text) = 0 Or Trim(txtnombre.Text) = "" Then
            MsgBox("Ingrese el codigo y el nombre", MsgBoxStyle.Information, "Vendedores")
            Exit Sub
        End If
        EjecutarEn(BaseEmpresa, "delete from vendedores where codigo=?", Val(txtcodigo.Text))
        EjecutarEn(BaseEmpresa, "insert into vendedores(codigo,nombre) values(?,?)", Val(txtcodigo.Text), Trim(txtnombre.Text))
        MsgBox("Vendedor guardado", MsgBoxStyle.Information, "Vendedores")
        ActivarNuevo()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not ConfirmaEliminar() Then Exit Sub
        EjecutarEn(BaseEmpresa, "delete from vendedores where codigo=?", Val(txtcodigo.Text))
        ActivarNuevo()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ActivarNuevo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
