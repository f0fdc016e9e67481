''' <summary>
''' Bodegas: a line's warehouse must exist here before a purchase, sale or note saves it, and the
''' warehouse's ctacontable is the inventory account of its journal lines (cuentacontableBodega).
''' </summary>
Public Class FrmBodNuevo

    Private Sub FrmBodNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        ActivarNuevo()
    End Sub

    Public Sub ActivarNuevo()
        Listar(DataGridView1, BaseEmpresa, "select codigo as CODIGO,descripcion as DESCRIPCION,ctacontable as CUENTA from bodegas order by codigo")
        txtcodigo.Text = ""
        txtdescripcion.Text = ""
        txtctacontable.Text = ""
        Me.ActiveControl = txtcodigo
    End Sub

    Private Sub PresentarBodega()
        Dim dt As DataTable = TablaDe(BaseEmpresa, "select descripcion,ctacontable from bodegas where codigo=?", Trim(txtcodigo.Text))
        If dt.Rows.Count = 0 Then Exit Sub
        txtdescripcion.Text = dt.Rows(0)("descripcion") & ""
        txtctacontable.Text = dt.Rows(0)("ctacontable") & ""
    End Sub

    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.Enter Then PresentarBodega()
    End Sub

    Private Sub txtctacontable_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtctacontable.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select cuenta,nombrecuenta from cuentas where tipo='M' order by cuenta", "CUENTA                     |  NOMBRE DE CUENTA                                  ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then txtctacontable.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtcodigo.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        PresentarBodega()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(txtcodigo.Text) = "" Or Trim(txtdescripcion.Text) = "" Then
            MsgBox("Ingrese el codigo y la descripcion", MsgBoxStyle.Information, "Bodegas")
            Exit Sub
        End If
        EjecutarEn(BaseEmpresa, "delete from bodegas where codigo=?", Trim(txtcodigo.Text))
        EjecutarEn(BaseEmpresa, "insert into bodegas(codigo,descripcion,ctacontable) values(?,?,?)", Trim(txtcodigo.Text), Trim(txtdescripcion.Text), Trim(txtctacontable.Text))
        MsgBox("Bodega guardada", MsgBoxStyle.Information, "Bodegas")
        ActivarNuevo()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not ConfirmaEliminar() Then Exit Sub
        EjecutarEn(BaseEmpresa, "delete from bodegas where codigo=?", Trim(txtcodigo.Text))
        ActivarNuevo()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ActivarNuevo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
