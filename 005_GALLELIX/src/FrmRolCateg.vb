''' <summary>
''' Categoria empleados: the employee screen lists the categories and takes the chosen one's
''' salary (FrmRolEmpNuevo).
''' </summary>
Public Class FrmRolCateg

    Private Sub FrmRolCateg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        ActivarNuevo()
    End Sub

    Public Sub ActivarNuevo()
        Listar(DataGridView1, BaseRol, "select descripcion as CATEGORIA,sueldo as SUELDO from categoriasemp order by descripcion")
        txtdescripcion.Text = ""
        txtsueldo.Text = ""
        Me.ActiveControl = txtdescripcion
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtdescripcion.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        txtsueldo.Text = DataGridView1.CurrentRow.Cells(1).Value & ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(txtdescripcion.Text) = "" Then
            MsgBox("Ingrese la categoria", MsgBoxStyle.Information, "Categorias")
            Exit Sub
        End If
        EjecutarEn(BaseRol, "delete from categoriasemp where descripcion=?", Trim(txtdescripcion.Text))
        EjecutarEn(BaseRol, "insert into categoriasemp(descripcion,sueldo) values(?,?)", Trim(txtdescripcion.Text), Val(txtsueldo.Text))
        MsgBox("Categoria guardada", MsgBoxStyle.Information, "Categorias")
        ActivarNuevo()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not ConfirmaEliminar() Then Exit Sub
        EjecutarEn(BaseRol, "delete from categoriasemp where descripcion=?", Trim(txtdescripcion.Text))
        ActivarNuevo()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ActivarNuevo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
