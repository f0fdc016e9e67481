Imports GALLELIX

' Maintenance screens that a bare menu form became because a job of the first commit reads what
' only they write (survey of issue r19).
Public Class MantenimientoTests

    ' J23/J173: Empresa › Crear makes a second company (next directory, its database through
    ' PrParametros /CREAROBDC); the transfer to another branch then opens and offers it; Eliminar
    ' takes it off the list again.
    <Fact>
    Public Sub EmpresaCreadaEnCrearEsElLocalDeLaTransferencia()
        Dim m = Entorno.Menu()
        m.CrearToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmHerrEmpCrear
        Dim directorio = f.txtdirectorio.Text
        Assert.Equal(Format(Val(Entorno.Sql("GALLELIX", "select max(directorio) from empresas")) + 1, "000"), directorio)
        Entorno.Bash("mariadb --protocol=tcp -h 127.0.0.1 -P " & Entorno.Puerto & " -u root -e 'drop database if exists GALLELIX" & directorio & "'")
        f.txtnombre.Text = "SUCURSAL NORTE"
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Empresa creada en el directorio " & directorio))
        End Using
        Try
            Assert.True(Dialogos.Esperar(Function() Entorno.Sql("GALLELIX", "select count(*) from information_schema.tables where table_schema=@p0 and table_name='productos'", "gallelix" & directorio) > 0, 60000), "no se creo la base de la empresa")
            Assert.Equal(Format(Val(directorio) + 1, "000"), f.txtdirectorio.Text)
            Using d As New Dialogos()
                m.ToolStripMenuItem32.PerformClick()
            End Using
            Dim t = GALLELIX.My.MyProject.Forms.FrmProdTraspasoentrelocal
            Assert.True(t.Visible)
            t.cmblocal2.SelectedItem = "SUCURSAL NORTE"
            Assert.Equal("De:" & EMPRESAACTUAL & " A: SUCURSAL NORTE", t.txtconcep1.Text)
            t.Close()
        Finally
            Dim fila = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(0).Value = directorio)
            f.DataGridView1.CurrentCell = fila.Cells(0)
            Manejar(f, "DataGridView1_CellDoubleClick", f.DataGridView1, New DataGridViewCellEventArgs(0, fila.Index))
            Assert.Equal("SUCURSAL NORTE", f.txtnombre.Text)
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button3.PerformClick()
            End Using
            f.Close()
        End Try
        Assert.Equal(0L, CLng(Entorno.Sql("GALLELIX", "select count(*) from empresas where directorio=@p0", directorio)))
    End Sub
End Class
