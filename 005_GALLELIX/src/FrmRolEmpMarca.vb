''' <summary>
''' Marcacion de personal: an employee's ENTRADA and SALIDA times of a day (personalregistroes),
''' which the payroll reports pair and add up as hours worked (FrmRolReportes).
''' </summary>
Public Class FrmRolEmpMarca

    Private Sub FrmRolEmpMarca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        dtfecha.Value = Now.Date
        ActivarNuevo()
    End Sub

    ' Las marcaciones del dia elegido.
    Public Sub ActivarNuevo()
        Listar(DataGridView1, BaseRol, "select empleado as EMPLEADO,hora as HORA,tipoes as TIPO from personalregistroes where fecha=? order by empleado,hora", dtfecha.Value.Date)
        txthora.Text = Format(Now, "HH:mm")
        cmbtipo.SelectedIndex = 0
        Me.ActiveControl = txtempleado
    End Sub

    Private Sub PresentarEmpleado()
        Dim dt As DataTable = TablaDe(BaseRol, "select nombre from personal where codigo=?", Trim(txtempleado.Text))
        lblnombre.Text = If(dt.Rows.Count > 0, dt.Rows(0)("nombre") & "", "")
    End Sub

    Private Sub txtempleado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtempleado.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,nombre from personal order by nombre", "CODIGO            |  NOMBRE                                                    ", NombreBDROL, CONTRASEÑABDROL)
            If CodigoSeleccionado <> "" Then txtempleado.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
        End If
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.Enter Then PresentarEmpleado()
    End Sub

    Private Sub dtfecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtfecha.ValueChanged
        ActivarNuevo()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtempleado.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        txthora.Text = DataGridView1.CurrentRow.Cells(1).Value & ""
        cmbtipo.Text = DataGridView1.CurrentRow.Cells(2).Value & ""
        PresentarEmpleado()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PresentarEmpleado()
        If lblnombre.Text = "" Or Trim(txthora.Text) = "" Then
            MsgBox("Ingrese un empleado existente y la hora como HH:MM", MsgBoxStyle.Information, "Marcacion")
            Exit Sub
        End If
        EjecutarEn(BaseRol, "delete from personalregistroes where empleado=? and fecha=? and hora=?", Trim(txtempleado.Text), dtfecha.Value.Date, txthora.Text)
        EjecutarEn(BaseRol, "insert into personalregistroes(empleado,fecha,hora,tipoes) values(?,?,?,?)", Trim(txtempleado.Text), dtfecha.Value.Date, txthora.Text, cmbtipo.Text)
        MsgBox(cmbtipo.Text & " registrada", MsgBoxStyle.Information, "Marcacion")
        ActivarNuevo()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not ConfirmaEliminar() Then Exit Sub
        EjecutarEn(BaseRol, "delete from personalregistroes where empleado=? and fecha=? and hora=?", Trim(txtempleado.Text), dtfecha.Value.Date, txthora.Text)
        ActivarNuevo()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ActivarNuevo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
