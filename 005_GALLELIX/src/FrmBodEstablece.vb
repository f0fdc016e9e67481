''' <summary>
''' Establecer bodega: the chosen warehouse becomes the session's (CODIGOBODEGA, DESCRIPCIONBODEGA),
''' is saved as the company's for the next login (the setting CrearBodega loads) and shows in the
''' toolbar's BODEGA label.
''' </summary>
Public Class FrmBodEstablece

    Private Sub FrmBodEstablece_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrepararMantenimiento(Me, Nothing, AddressOf Establecer, Nothing)
        Listar(DataGridView1, BaseEmpresa, "select codigo as CODIGO,descripcion as DESCRIPCION from bodegas order by codigo")
    End Sub

    Private Sub Establecer()
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        CODIGOBODEGA = DataGridView1.CurrentRow.Cells(0).Value & ""
        DESCRIPCIONBODEGA = DataGridView1.CurrentRow.Cells(1).Value & ""
        SaveSetting(NOMBREINFACO, "BODEGA" & EMPRESAACTUAL, "CODIGO", CODIGOBODEGA)
        SaveSetting(NOMBREINFACO, "BODEGA" & EMPRESAACTUAL, "DESCRIPCION", DESCRIPCIONBODEGA)
        mdimenu.TLblBodega.Text = "BODEGA: " & DESCRIPCIONBODEGA
        MsgBox("Bodega establecida: " & DESCRIPCIONBODEGA, MsgBoxStyle.Information, "Bodegas")
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Establecer()
    End Sub
End Class
