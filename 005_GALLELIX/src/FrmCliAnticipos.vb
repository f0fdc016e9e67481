''' <summary>
''' Anticipos de clientes: a new advance is a clienteanticipos row with no invoice (numfactura and
''' tipodoc empty), which the sale offers when the customer is entered and marks with the invoice
''' that takes it (FrmVentaNuevo). A change keeps the invoice an advance was applied to.
''' </summary>
Public Class FrmCliAnticipos

    Private Sub FrmCliAnticipos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hands the shared maintenance setup the new, save and delete actions; delete removes the
        ' advance whose number is in txtnumero.
        PrepararMantenimiento(Me, AddressOf ActivarNuevo, AddressOf Guardar,
                              Sub() Borrar(BaseEmpresa, "clienteanticipos", "numero", Val(txtnumero.Text)))
    End Sub

    ' Un anticipo nuevo toma el siguiente numero.
    Public Sub ActivarNuevo()
        ' Newest advances first; the FACTURA column shows which ones a sale has already taken.
        Listar(DataGridView1, BaseEmpresa, "select numero as NUMERO,cliente as CLIENTE,valor as VALOR,numfactura as FACTURA from clienteanticipos order by numero desc")
        ' The next number is the highest plus one, e.g. 41 gives 42; if the max comes back as
        ' empty text, Val turns it into 0 and the number is 1.
        txtnumero.Text = CStr(Val(TextoDe(BaseEmpresa, "select max(numero) from clienteanticipos")) + 1)
        txtcliente.Text = ""
        lblnombre.Text = ""
        txtvalor.Text = ""
        Me.ActiveControl = txtcliente
    End Sub

    Private Sub PresentarCliente()
        ' An empty name here means no customer has that RUC, which Guardar treats as invalid.
        lblnombre.Text = TextoDe(BaseEmpresa, "select nombre from clientes where ruc=?", Trim(txtcliente.Text))
    End Sub

    Private Sub txtcliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcliente.KeyDown
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtcliente, "select ruc,nombre from clientes order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
        ' Enter shows the name of a typed RUC; F1 shows it after picking from the list.
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.Enter Then PresentarCliente()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Appending an empty string turns a null cell into empty text; the invoice column is not
        ' loaded, as the save never writes it.
        txtnumero.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        txtcliente.Text = DataGridView1.CurrentRow.Cells(1).Value & ""
        txtvalor.Text = DataGridView1.CurrentRow.Cells(2).Value & ""
        PresentarCliente()
    End Sub

    Private Sub Guardar()
        ' Looks the name up again so that a RUC edited after the last lookup is checked, not the
        ' old label.
        PresentarCliente()
        If lblnombre.Text = "" Or Val(txtvalor.Text) <= 0 Or Val(txtnumero.Text) = 0 Then
            MsgBox("Ingrese un cliente existente, el numero y el valor del anticipo", MsgBoxStyle.Information, "Anticipos")
            Exit Sub
        End If
        ' An existing number is updated without touching numfactura or tipodoc; a new one is
        ' inserted with both empty, which marks it as not yet applied.
        If TextoDe(BaseEmpresa, "select numero from clienteanticipos where numero=?", Val(txtnumero.Text)) <> "" Then
            EjecutarEn(BaseEmpresa, "update clienteanticipos set cliente=?,valor=? where numero=?", Trim(txtcliente.Text), Val(txtvalor.Text), Val(txtnumero.Text))
        Else
            EjecutarEn(BaseEmpresa, "insert into clienteanticipos(cliente,valor,numero,numfactura,tipodoc) values(?,?,?,'','')", Trim(txtcliente.Text), Val(txtvalor.Text), Val(txtnumero.Text))
        End If
        MsgBox("Anticipo numero " & Val(txtnumero.Text) & " guardado", MsgBoxStyle.Information, "Anticipos")
        ActivarNuevo()
    End Sub
End Class
