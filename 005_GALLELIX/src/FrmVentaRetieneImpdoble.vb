''' <summary>
''' Retencion a factura: a withholding the customer made on an invoice already issued. While its
''' retienedespuesfact row exists the sale screen loads that invoice without letting it be saved
''' or voided (FrmVentaNuevo.PresentarVenta); deleting the row here frees it again.
''' </summary>
Public Class FrmVentaRetieneImpdoble

    Private Sub FrmVentaRetieneImpdoble_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrepararMantenimiento(Me, AddressOf ActivarNuevo, AddressOf Guardar,
                              Sub() Borrar(BaseEmpresa, "retienedespuesfact", "numerofact", Trim(txtnumerofact.Text)))
    End Sub

    Public Sub ActivarNuevo()
        Listar(DataGridView1, BaseEmpresa, "select numerofact as FACTURA,ruc as RUC from retienedespuesfact order by numerofact")
        txtnumerofact.Text = ""
        txtruc.Text = ""
        Me.ActiveControl = txtnumerofact
    End Sub

    ' El cliente de la factura.
    Private Sub txtnumerofact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumerofact.KeyDown
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtnumerofact, "select refegreso,cliente from egresocab order by refegreso", "FACTURA                 |  CLIENTE                                                   ", NombreBD, contraseñabd)
        If e.KeyCode <> Keys.F1 And e.KeyCode <> Keys.Enter Then Exit Sub
        txtruc.Text = TextoDe(BaseEmpresa, "select cliente from egresocab where refegreso=?", Trim(txtnumerofact.Text))
        If txtruc.Text = "" Then MsgBox("No existe la factura " & txtnumerofact.Text, MsgBoxStyle.Information, "Retencion a factura")
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtnumerofact.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        txtruc.Text = DataGridView1.CurrentRow.Cells(1).Value & ""
    End Sub

    Private Sub Guardar()
        If Trim(txtnumerofact.Text) = "" Or Trim(txtruc.Text) = "" Then
            MsgBox("Ingrese la factura y el RUC del cliente", MsgBoxStyle.Information, "Retencion a factura")
            Exit Sub
        End If
        Reemplazar(BaseEmpresa, "retienedespuesfact", "numerofact", "ruc", Trim(txtnumerofact.Text), Trim(txtruc.Text))
        MsgBox("Retencion registrada a la factura " & txtnumerofact.Text, MsgBoxStyle.Information, "Retencion a factura")
        ActivarNuevo()
    End Sub
End Class
