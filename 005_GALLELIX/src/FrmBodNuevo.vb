''' <summary>
''' Bodegas: a line's warehouse must exist here before a purchase, sale or note saves it, and the
''' warehouse's ctacontable is the inventory account of its journal lines (cuentacontableBodega).
''' </summary>
Public Class FrmBodNuevo

    Private Sub FrmBodNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Wires the form's new, save and delete actions; delete removes the warehouse by its
        ' trimmed code.
        PrepararMantenimiento(Me, AddressOf ActivarNuevo, AddressOf Guardar,
                              Sub() Borrar(BaseEmpresa, "bodegas", "codigo", Trim(txtcodigo.Text)))
    End Sub

    Public Sub ActivarNuevo()
        ' Reloads the list each time, so a save or delete shows at once.
        Listar(DataGridView1, BaseEmpresa, "select codigo as CODIGO,descripcion as DESCRIPCION,ctacontable as CUENTA from bodegas order by codigo")
        txtcodigo.Text = ""
        txtdescripcion.Text = ""
        txtctacontable.Text = ""
        Me.ActiveControl = txtcodigo
    End Sub

    Private Sub PresentarBodega()
        ' An unknown code leaves the description and account boxes as they were.
        Dim fila As DataRow = FilaDe(BaseEmpresa, "select descripcion,ctacontable from bodegas where codigo=?", Trim(txtcodigo.Text))
        If fila Is Nothing Then Exit Sub
        txtdescripcion.Text = fila("descripcion") & ""
        txtctacontable.Text = fila("ctacontable") & ""
    End Sub

    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.Enter Then PresentarBodega()
    End Sub

    Private Sub txtctacontable_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtctacontable.KeyDown
        ' F1 lists the posting accounts for the warehouse's inventory account.
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtctacontable, ListaCuentasMovimiento, "CUENTA                     |  NOMBRE DE CUENTA                                  ", NombreBDCON, CONTRASEÑABDCON)
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Copies the row's code into the box, then loads it exactly as Enter would.
        txtcodigo.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        PresentarBodega()
    End Sub

    Private Sub Guardar()
        ' Code and description are required; the account may be empty.
        If Trim(txtcodigo.Text) = "" Or Trim(txtdescripcion.Text) = "" Then
            MsgBox("Ingrese el codigo y la descripcion", MsgBoxStyle.Information, "Bodegas")
            Exit Sub
        End If
        ' Keyed by the trimmed code, so an existing warehouse has its description and account
        ' replaced.
        Reemplazar(BaseEmpresa, "bodegas", "codigo", "descripcion,ctacontable", Trim(txtcodigo.Text), Trim(txtdescripcion.Text), Trim(txtctacontable.Text))
        MsgBox("Bodega guardada", MsgBoxStyle.Information, "Bodegas")
        ' Refreshes the list and clears the boxes for the next entry.
        ActivarNuevo()
    End Sub
End Class
