''' <summary>
''' Categoria empleados: the employee screen lists the categories and takes the chosen one's
''' salary (FrmRolEmpNuevo).
''' </summary>
Public Class FrmRolCateg

    Private Sub FrmRolCateg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The delete action keys on the trimmed category name, the same key Guardar stores.
        PrepararMantenimiento(Me, AddressOf ActivarNuevo, AddressOf Guardar,
                              Sub() Borrar(BaseRol, "categoriasemp", "descripcion", Trim(txtdescripcion.Text)))
    End Sub

    ''' <summary>
    ''' Reloads the list and clears the fields; Guardar also calls it after each save.
    ''' </summary>
    Public Sub ActivarNuevo()
        Listar(DataGridView1, BaseRol, "select descripcion as CATEGORIA,sueldo as SUELDO from categoriasemp order by descripcion")
        txtdescripcion.Text = ""
        txtsueldo.Text = ""
        Me.ActiveControl = txtdescripcion
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Puts the row into the fields, so saving changes its salary and deleting removes it.
        txtdescripcion.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        txtsueldo.Text = DataGridView1.CurrentRow.Cells(1).Value & ""
    End Sub

    Private Sub Guardar()
        If Trim(txtdescripcion.Text) = "" Then
            MsgBox("Ingrese la categoria", MsgBoxStyle.Information, "Categorias")
            Exit Sub
        End If
        ' Keyed on the name, so saving an existing category replaces its salary. An empty salary
        ' is stored as 0.
        Reemplazar(BaseRol, "categoriasemp", "descripcion", "sueldo", Trim(txtdescripcion.Text), Val(txtsueldo.Text))
        MsgBox("Categoria guardada", MsgBoxStyle.Information, "Categorias")
        ActivarNuevo()
    End Sub
End Class
