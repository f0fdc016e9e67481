Imports System.Reflection
Imports GALLELIX

' Inventario and Produccion jobs (jobs.md sections 7 and 8) from the program's start: login
' (Entorno.Menu), the menu item that opens the form, the form's own buttons; company DB GALLELIX001.
Public Class InventarioTests

    ' The block programas.exe logged for a call whose first line starts with inicio.
    Private Shared Function Llamada(inicio As String) As String
        Dim bloque As String = Nothing
        Dialogos.Esperar(Function()
                             If Not File.Exists("programas.log") Then Return False
                             bloque = File.ReadAllText("programas.log").Split({vbLf & vbLf}, StringSplitOptions.None).LastOrDefault(Function(b) b.TrimStart().StartsWith(inicio))
                             Return bloque IsNot Nothing
                         End Function, 20000)
        Assert.NotNull(bloque)
        Return bloque
    End Function

    <Fact>
    Public Sub J178_J183_Reportes_de_inventario_arrancan_PrParametros_con_la_bodega()
        Dim m = Entorno.Menu()
        File.Delete("programas.log")
        m.InventarioValorizadoToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProdRepInv
        f.CMBSTOCK.Text = "Con Stock"
        f.RadioButton2.Checked = True
        f.Button2.PerformClick()
        Dim b = Llamada("PrParametros.exe|/PRODINVPR " & CODIGOBODEGA)
        Assert.Contains("REPINV/CONSTOCK=Con Stock", b, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("EMPRESA/DIRECTACTUAL=001", b, StringComparison.OrdinalIgnoreCase)
        f.Close()
    End Sub

    ' A product of the current warehouse with its own code, made afresh.
    Private Shared Sub Producto(codigo As String, stock As Double, costo As Double)
        Entorno.Empresa("delete from productos where codigo=@p0", codigo)
        Entorno.Empresa("delete from kardex where codigo=@p0", codigo)
        Entorno.Empresa("insert into productos(codigo,cbodega,descripcion,costo,precio,stock,minimo,estado_desactivado) values(@p0,@p1,@p2,@p3,@p3*2,@p4,0,'no')", codigo, CODIGOBODEGA, "PRODUCTO " & codigo, costo, stock)
    End Sub

    <Fact>
    Public Sub J169_J171_Toma_fisica_cuenta_y_se_afecta_al_inventario()
        Dim m = Entorno.Menu()
        Producto("INVTF1", 10, 1.25)
        Entorno.Empresa("delete from ajusteinventario where codigo='INVTF1'")
        m.TomaFisicaDeInventariosToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProdTomaFisica
        Dim numero = f.txtnumero.Text
        For k = 1 To 3
            f.txtcodigo.Text = "INVTF1"
            f.Button1.PerformClick()
        Next
        Assert.Equal({"INVTF1", "Eliminar", "7", "3", "8.75"}, {f.g.get_TextMatrix(1, 0), f.g.get_TextMatrix(1, 4), f.g.get_TextMatrix(1, 3), f.g.get_TextMatrix(1, 6), f.g.get_TextMatrix(1, 8)})
        File.Delete("programas.log")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button2.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Registrado Toma Fisica"))
        End Using
        Llamada("PrParametros.exe|/PRODAJINV " & Format(Val(numero), "00000") & " " & CODIGOBODEGA)
        Assert.Equal(3.0, CDbl(Entorno.Empresa("select stock from productos where codigo='INVTF1'")))
        Assert.Equal("Eliminar", Entorno.Empresa("select accion from ajusteinventario where codigo='INVTF1' and numero=@p0", Val(numero)))
        Assert.Equal("AJUSTEEGRESO 7 3", Entorno.Empresa("select concat(compraoventa,' ',egreso,' ',saldo) from kardex where codigo='INVTF1'"))
        f.Close()
    End Sub

    ' Keys typed into a control as the user types them (KeyPress per character).
    Private Shared Sub Teclear(c As Control, texto As String)
        For Each ch In texto
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyPressEventArgs(ch)})
        Next
    End Sub

    ' The menu item refuses the opening stock load once kardex holds other movements, which the
    ' shared company DB always does, so the form is opened as the menu opens it after its check;
    ' the test runs in a warehouse of its own (INV9) so the stock recompute touches only its rows.
    <Fact>
    Public Sub J166_J168_Inventario_inicial_lista_se_teclea_y_pasa_al_kardex_y_al_stock()
        Entorno.Menu()
        Dim bodega = CODIGOBODEGA
        CODIGOBODEGA = "INV9"
        Try
            Producto("INVII1", 0, 2)
            Producto("INVII2", 0, 3)
            Entorno.Empresa("update productos set categoria='INVCAT', stockinicial=0 where codigo in ('INVII1','INVII2')")
            Entorno.Empresa("update productos set stockinicial=4 where codigo='INVII2'")
            Entorno.Empresa("delete from categorias where categoria='INVCAT'")
            Entorno.Empresa("insert into categorias(categoria) values('INVCAT')")
            Dim f As New FrmProdInvInicial With {.MdiParent = Entorno.Menu()}
            f.Show()
            Assert.Contains("INVCAT", f.cmbcategorias.Items.Cast(Of Object).Select(Function(x) CStr(x)))
            f.cmbcategorias.Text = "INVCAT"
            f.chkcodigo.Checked = True
            f.Button1.PerformClick()
            Assert.Equal(3, f.grilla.Rows)
            Assert.Equal({"INVII1", "INVII2"}, {f.grilla.get_TextMatrix(1, 1), f.grilla.get_TextMatrix(2, 1)})
            f.chkconstock.Checked = False
            f.grilla.Row = 1 : f.grilla.Col = 3
            f.grilla.Text = ""
            Teclear(f.grilla, "12'")
            Assert.Equal("12", f.grilla.get_TextMatrix(1, 3))
            Assert.Equal(Drawing.Color.Yellow.ToArgb(), f.grilla.CellBackColor.ToArgb())
            Using d As New Dialogos()
                f.Button2.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Inventario actualizado"))
            End Using
            Assert.Equal("12 12", Entorno.Empresa("select concat(stockinicial,' ',stock) from productos where codigo='INVII1'"))
            Assert.Equal("4 4", Entorno.Empresa("select concat(stockinicial,' ',stock) from productos where codigo='INVII2'"))
            Assert.Equal(12.0, CDbl(Entorno.Empresa("select saldo from kardex where codigo='INVII1' and bodega='INV9' and concepto='Inventario Inicial'")))
        Finally
            CODIGOBODEGA = bodega
        End Try
    End Sub

    Private Shared Sub Tecla(c As Control, k As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    ' Answers a FrmListaGrilla picker (PresentarLista) with the row whose code is codigo.
    Private Shared Function Elegir(codigo As String) As Action(Of Form)
        Return Sub(f)
                   Dim l = DirectCast(f, FrmListaGrilla)
                   For r = 1 To l.g1.Rows - 1
                       If l.g1.get_TextMatrix(r, 0) = codigo Then l.g1.Row = r
                   Next
                   Tecla(l, Keys.Enter)
               End Sub
    End Function

    ' A second branch (company 091, DB GALLELIX091) while the test runs; the main DB's row is
    ' removed afterwards so other logins keep seeing one company.
    <Fact>
    Public Sub J173_J177_Transferencia_a_otro_local_se_registra_en_ambas_empresas_y_se_ve_y_reimprime()
        Dim m = Entorno.Menu()
        Entorno.Bash("bash 005_GALLELIX/db/crear.sh --empresa GALLELIX091 >/dev/null")
        Entorno.Sql("GALLELIX", "delete from empresas where directorio='091'")
        Entorno.Sql("GALLELIX", "insert into empresas(nombre,directorio) values('INV SUCURSAL','091')")
        Try
            Producto("INVTR1", 20, 2)
            Entorno.Sql("GALLELIX091", "delete from productos where codigo='INVTR1'")
            Entorno.Empresa("delete from transferencialocal where codigo='INVTR1'")
            For Each b In {"GALLELIX001", "GALLELIX091"}
                Entorno.Sql(b, "delete from cuentas where cuenta like 'INV.%'")
                Entorno.Sql(b, "insert into cuentas(cuenta,nombrecuenta,tipo) values('INV.1','COSTO TRASPASO','M'),('INV.2','PROVEEDOR TRASPASO','M'),('INV.3','INVENTARIO MERCADERIA','M')")
                Entorno.Sql(b, "delete from transacciones where cuenta like 'INV.%'")
            Next
            SaveSetting("GALLELIX", "DATOSBASICOS", "FINVMERCUENTA", "INV.3")
            m.ToolStripMenuItem32.PerformClick()
            Dim f = GALLELIX.My.MyProject.Forms.FrmProdTraspasoentrelocal
            f.cmblocal2.SelectedItem = "INV SUCURSAL"
            Assert.Equal("De:NUEVA EMPRESA A: INV SUCURSAL", f.txtconcep1.Text)
            Using d As New Dialogos(Elegir("INV.1"), Elegir("INV.2"), Elegir("INVTR1"))
                Tecla(f.txtcuentaegreso, Keys.F1)
                Tecla(f.txtcuentaingreso, Keys.F1)
                f.GRILLA.Row = 1 : f.GRILLA.Col = 0
                Tecla(f.GRILLA, Keys.F1)
            End Using
            Assert.Equal({"INV.1", "INV.2"}, {f.txtcuentaegreso.Text, f.txtcuentaingreso.Text})
            Assert.Equal("INV.1", GetSetting("GALLELIX", "TRASPASO LOCAL CUENTA EGRESO", "VALOR"))
            Assert.Equal({"PRODUCTO INVTR1", "20", 2}, {f.GRILLA.get_TextMatrix(1, 1), f.GRILLA.get_TextMatrix(1, 3), f.GRILLA.Col})
            Teclear(f.GRILLA, "5")
            Dim numero = f.lblnumero.Text
            File.Delete("programas.log")
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.OK), Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.No))
                f.Button2.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Procesada transferencia"))
            End Using
            Llamada("PrParametros.exe|/IMPTRANSF " & numero)
            Assert.Equal(15.0, CDbl(Entorno.Empresa("select stock from productos where codigo='INVTR1'")))
            Assert.Equal(5.0, CDbl(Entorno.Sql("GALLELIX091", "select stock from productos where codigo='INVTR1' and cbodega=@p0", CODIGOBODEGA)))
            Assert.Equal("TRANSFERENCIA 5 15", Entorno.Empresa("select concat(compraoventa,' ',egreso,' ',saldo) from kardex where codigo='INVTR1'"))
            Assert.Equal("TRANSFERENCIA 5", Entorno.Sql("GALLELIX091", "select concat(compraoventa,' ',ingreso) from kardex where codigo='INVTR1' and compraoventa='TRANSFERENCIA'"))
            Assert.Equal(-10.0, CDbl(Entorno.Empresa("select sum(valor) from transacciones where cuenta='INV.3' and referencia=@p0", "TRASPL-" & numero)))
            Assert.Equal(10.0, CDbl(Entorno.Sql("GALLELIX091", "select sum(valor) from transacciones where cuenta='INV.3' and referencia=@p0", "TRASPL-" & numero)))

            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.cmbtransferencias.SelectedItem = f.cmbtransferencias.Items.Cast(Of Object).First(Function(x) Val(x) = Val(numero))
            End Using
            Assert.False(f.Button2.Visible)
            Assert.Equal({"INVTR1", "5", "INV SUCURSAL"}, {f.GRILLA.get_TextMatrix(1, 0), f.GRILLA.get_TextMatrix(1, 2), f.cmblocal2.Text})
            File.Delete("programas.log")
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button1.PerformClick()
            End Using
            Llamada("PrParametros.exe|/IMPTRANSF " & numero)
            f.Close()
        Finally
            Entorno.Sql("GALLELIX", "delete from empresas where directorio='091'")
        End Try
    End Sub
End Class
