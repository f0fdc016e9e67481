''' <summary>
''' Anticipos de clientes: a new advance is a clienteanticipos row with no invoice (numfactura and
''' tipodoc empty), which the sale offers when the customer is entered and marks with the invoice
''' that takes it (FrmVentaNuevo). A change keeps the invoice an advance was applied to.
''' </summary>
Public Class FrmCliAnticipos

    Private Sub FrmCliAnticipos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        ActivarNuevo()
    End Sub

    ' Un anticipo nuevo toma el siguiente numero.
    Public Sub ActivarNuevo()
        Listar(DataGridView1, BaseEmpresa, "select numero as NUMERO,cliente as CLIENTE,valor as VALOR,numfactura as FACTURA from clienteanticipos order by numero desc")
        txtnumero.Text = CStr(Val(TablaDe(BaseEmpresa, "select max(numero) from clienteanticipos").Rows(0)(0) & "") + 1)
        txtcliente.Text = ""
        lblnombre.Text = ""
        txtvalor.Text = ""
        Me.ActiveControl = txtcliente
    End Sub

    Private Sub PresentarCliente()
        Dim dt As DataTable = TablaDe(BaseEmpresa, "select nombre from clientes where ruc=?", Trim(txtcliente.Text))
        lblnombre.Text = If(dt.Rows.Count > 0, dt.Rows(0)("nombre") & "", "")
    End Sub

    Private Sub PresentarAnticipo()
        Dim dt As DataTable = TablaDe(BaseEmpresa, "select cliente,valor from clienteanticipos where numero=?", Val(txtnumero.Text))
        If dt.Rows.Count = 0 Then Exit Sub
        txtcliente.Text = dt.Rows(0)("cliente") & ""
        txtvalor.Text = dt.Rows(0)("valor") & ""
        PresentarCliente()
    End Sub

    Private Sub txtcliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcliente.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select ruc,nombre from clientes order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then txtcliente.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
        End If
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.Enter Then PresentarCliente()
    End Sub

    Private Sub txtnumero_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumero.KeyDown
        If e.KeyCode = Keys.Enter Then PresentarAnticipo()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtnumero.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        PresentarAnticipo()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PresentarCliente()
        If lblnombre.Text = "" Or Val(txtvalor.Text) <= 0 Or Val(txtnumero.Text) = 0 Then
            MsgBox("Ingrese un cliente existente, el numero y el valor del anticipo", MsgBoxStyle.Information, "Anticipos")
            Exit Sub
        End If
        If TablaDe(BaseEmpresa, "select numero from clienteanticipos where numero=?", Val(txtnumero.Text)).Rows.Count > 0 Then
            EjecutarEn(BaseEmpresa, "update clienteanticipos set cliente=?,valor=? where numero=?", Trim(txtcliente.Text), Val(txtvalor.Text), Val(txtnumero.Text))
        Else
            EjecutarEn(BaseEmpresa, "insert into clienteanticipos(cliente,valor,numero,numfactura,tipodoc) values(?,?,?,'','')", Trim(txtcliente.Text), Val(txtvalor.Text), Val(txtnumero.Text))
        End If
        MsgBox("Anticipo numero " & Val(txtnumero.Text) & " guardado", MsgBoxStyle.Information, "Anticipos")
        ActivarNuevo()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not ConfirmaEliminar() Then Exit Sub
        EjecutarEn(BaseEmpresa, "delete from clienteanticipos where numero=?", Val(txtnumero.Text))
        ActivarNuevo()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ActivarNuevo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
