''' <summary>
''' Marcacion de personal: an employee's ENTRADA and SALIDA times of a day (personalregistroes),
''' which the payroll reports pair and add up as hours worked (FrmRolReportes).
''' </summary>
Public Class FrmRolEmpMarca

    ''' <summary>
    ''' Key columns of a mark. The delete action and Guardar pass employee, date and hour in this
    ''' same order.
    ''' </summary>
    Private Const ClavesMarca As String = "empleado,fecha,hora"

    Private Sub FrmRolEmpMarca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the date raises ValueChanged, which lists today's marks through ActivarNuevo.
        dtfecha.Value = Now.Date
        ' Both delete and save use only the date part and the hour text untrimmed, so the keys
        ' match.
        PrepararMantenimiento(Me, AddressOf ActivarNuevo, AddressOf Guardar,
                              Sub() Borrar(BaseRol, "personalregistroes", ClavesMarca, Trim(txtempleado.Text), dtfecha.Value.Date, txthora.Text))
    End Sub

    ' Las marcaciones del dia elegido; el empleado queda para la siguiente.
    Public Sub ActivarNuevo()
        ' The list shows every employee's marks for the chosen day only.
        Listar(DataGridView1, BaseRol, "select empleado as EMPLEADO,hora as HORA,tipoes as TIPO from personalregistroes where fecha=? order by empleado,hora", dtfecha.Value.Date)
        ' Proposes the current time in 24-hour form, such as 14:05.
        txthora.Text = Format(Now, "HH:mm")
        cmbtipo.SelectedIndex = 0
        Me.ActiveControl = txtempleado
    End Sub

    Private Sub PresentarEmpleado()
        ' An empty name is what Guardar reads as an unknown employee.
        lblnombre.Text = TextoDe(BaseRol, "select nombre from personal where codigo=?", Trim(txtempleado.Text))
    End Sub

    Private Sub txtempleado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtempleado.KeyDown
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtempleado, "select codigo,nombre from personal order by nombre", "CODIGO            |  NOMBRE                                                    ", NombreBDROL, CONTRASEÑABDROL)
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.Enter Then PresentarEmpleado()
    End Sub

    ''' <summary>
    ''' Changing the day reloads the list for that day.
    ''' </summary>
    Private Sub dtfecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtfecha.ValueChanged
        ActivarNuevo()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtempleado.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        txthora.Text = DataGridView1.CurrentRow.Cells(1).Value & ""
        ' Setting the text selects the matching ENTRADA or SALIDA item.
        cmbtipo.Text = DataGridView1.CurrentRow.Cells(2).Value & ""
        PresentarEmpleado()
    End Sub

    Private Sub Guardar()
        ' Looks the name up again so a code typed without Enter is still checked.
        PresentarEmpleado()
        ' The hour is only checked for being non-empty; its HH:MM form is not enforced here.
        If lblnombre.Text = "" Or Trim(txthora.Text) = "" Then
            MsgBox("Ingrese un empleado existente y la hora como HH:MM", MsgBoxStyle.Information, "Marcacion")
            Exit Sub
        End If
        ' A second mark for the same employee, day and hour replaces the type of the first instead
        ' of adding a row.
        Reemplazar(BaseRol, "personalregistroes", ClavesMarca, "tipoes", Trim(txtempleado.Text), dtfecha.Value.Date, txthora.Text, cmbtipo.Text)
        MsgBox(cmbtipo.Text & " registrada", MsgBoxStyle.Information, "Marcacion")
        ActivarNuevo()
    End Sub
End Class
