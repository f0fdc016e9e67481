''' <summary>
''' Transportistas: the waybill's carrier (F1 on its RUC in FrmVentaNuevo) reads ruc and nombre.
''' </summary>
Public Class FrmTransportistas

    Private Sub FrmTransportistas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Delete uses the trimmed RUC box as its key on transportistas.ruc, while new and save go
        ' to ActivarNuevo and Guardar.
        PrepararMantenimiento(Me, AddressOf ActivarNuevo, AddressOf Guardar,
                              Sub() Borrar(BaseEmpresa, "transportistas", "ruc", Trim(txtruc.Text)))
    End Sub

    Public Sub ActivarNuevo()
        ' Reloads the carrier list sorted by name, then clears both boxes so the form is ready for
        ' a new entry.
        Listar(DataGridView1, BaseEmpresa, "select ruc as RUC,nombre as NOMBRE from transportistas order by nombre")
        txtruc.Text = ""
        txtnombre.Text = ""
        Me.ActiveControl = txtruc
    End Sub

    Private Sub txtruc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtruc.KeyDown
        If e.KeyCode = Keys.Enter Then txtnombre.Text = TextoDe(BaseEmpresa, "select nombre from transportistas where ruc=?", Trim(txtruc.Text))
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Cell 0 is RUC and cell 1 is NOMBRE, following the select's column order; appending ""
        ' turns a null cell into empty text.
        txtruc.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        txtnombre.Text = DataGridView1.CurrentRow.Cells(1).Value & ""
    End Sub

    Private Sub Guardar()
        ' A blank RUC or name, where spaces only count as blank, stops the save before anything is
        ' written.
        If Trim(txtruc.Text) = "" Or Trim(txtnombre.Text) = "" Then
            MsgBox("Ingrese el RUC y el nombre", MsgBoxStyle.Information, "Transportistas")
            Exit Sub
        End If
        Reemplazar(BaseEmpresa, "transportistas", "ruc", "nombre", Trim(txtruc.Text), Trim(txtnombre.Text))
        MsgBox("Transportista guardado", MsgBoxStyle.Information, "Transportistas")
        ActivarNuevo()
    End Sub
End Class
