''' <summary>
''' Transportistas: the waybill's carrier (F1 on its RUC in FrmVentaNuevo) reads ruc and nombre.
''' </summary>
Public Class FrmTransportistas

    Private Sub FrmTransportistas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        ActivarNuevo()
    End Sub

    Public Sub ActivarNuevo()
        Listar(DataGridView1, BaseEmpresa, "select ruc as RUC,nombre as NOMBRE from transportistas order by nombre")
        txtruc.Text = ""
        txtnombre.Text = ""
        Me.ActiveControl = txtruc
    End Sub

    Private Sub PresentarTransportista()
        Dim dt As DataTable = TablaDe(BaseEmpresa, "select nombre from transportistas where ruc=?", Trim(txtruc.Text))
        If dt.Rows.Count > 0 Then txtnombre.Text = dt.Rows(0)("nombre") & ""
    End Sub

    Private Sub txtruc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtruc.KeyDown
        If e.KeyCode = Keys.Enter Then PresentarTransportista()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtruc.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        PresentarTransportista()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(txtruc.Text) = "" Or Trim(txtnombre.Text) = "" Then
            MsgBox("Ingrese el RUC y el nombre", MsgBoxStyle.Information, "Transportistas")
            Exit Sub
        End If
        EjecutarEn(BaseEmpresa, "delete from transportistas where ruc=?", Trim(txtruc.Text))
        EjecutarEn(BaseEmpresa, "insert into transportistas(ruc,nombre) values(?,?)", Trim(txtruc.Text), Trim(txtnombre.Text))
        MsgBox("Transportista guardado", MsgBoxStyle.Information, "Transportistas")
        ActivarNuevo()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not ConfirmaEliminar() Then Exit Sub
        EjecutarEn(BaseEmpresa, "delete from transportistas where ruc=?", Trim(txtruc.Text))
        ActivarNuevo()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ActivarNuevo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
