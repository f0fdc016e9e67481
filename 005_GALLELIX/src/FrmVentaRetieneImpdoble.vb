''' <summary>
''' Retencion a factura: a withholding the customer made on an invoice already issued. While its
''' retienedespuesfact row exists the sale screen loads that invoice without letting it be saved
''' or voided (FrmVentaNuevo.PresentarVenta); deleting the row here frees it again.
''' </summary>
Public Class FrmVentaRetieneImpdoble

    Private Sub FrmVentaRetieneImpdoble_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        ActivarNuevo()
    End Sub

    Public Sub ActivarNuevo()
        Listar(DataGridView1, BaseEmpresa, "select numerofact as FACTURA,ruc as RUC from retienedespuesfact order by numerofact")
        txtnumerofact.Text = ""
        txtruc.Text = ""
        Me.ActiveControl = txtnumerofact
    End Sub

    ' El cliente de la factura.
    Private Sub PresentarFactura()
        Dim dt As DataTable = TablaDe(BaseEmpresa, "select cliente from egresocab where refegreso=?", Trim(txtnumerofact.Text))
        txtruc.Text = If(dt.Rows.Count > 0, dt.Rows(0)("cliente") & "", "")
        If txtruc.Text = "" Then MsgBox("No existe la factura " & txtnumerofact.Text, MsgBoxStyle.Information, "Retencion a factura")
    End Sub

    Private Sub txtnumerofact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumerofact.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select refegreso,cliente from egresocab order by refegreso", "FACTURA                 |  CLIENTE                                                   ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then txtnumerofact.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
        End If
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.Enter Then PresentarFactura()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtnumerofact.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        txtruc.Text = DataGridView1.CurrentRow.Cells(1).Value & ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(txtnumerofact.Text) = "" Or Trim(txtruc.Text) = "" Then
            MsgBox("Ingrese la factura y el RUC del cliente", MsgBoxStyle.Information, "Retencion a factura")
            Exit Sub
        End If
        EjecutarEn(BaseEmpresa, "delete from retienedespuesfact where numerofact=?", Trim(txtnumerofact.Text))
        EjecutarEn(BaseEmpresa, "insert into retienedespuesfact(numerofact,ruc) values(?,?)", Trim(txtnumerofact.Text), Trim(txtruc.Text))
        MsgBox("Retencion registrada a la factura " & txtnumerofact.Text, MsgBoxStyle.Information, "Retencion a factura")
        ActivarNuevo()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not ConfirmaEliminar() Then Exit Sub
        EjecutarEn(BaseEmpresa, "delete from retienedespuesfact where numerofact=?", Trim(txtnumerofact.Text))
        ActivarNuevo()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ActivarNuevo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
