Imports System.Reflection
Imports GALLELIX

' Inventario and Produccion jobs from the program's start: login
' (Entorno.Menu), the menu item that opens the form, the form's own buttons; company DB GALLELIX001.
Public Class InventarioTests
    Private Declare Function XOpenDisplay Lib "libX11" (nombre As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11" (pantalla As IntPtr) As IntPtr
    Private Declare Function XTranslateCoordinates Lib "libX11" (pantalla As IntPtr, desde As IntPtr, hacia As IntPtr, x As Integer, y As Integer, ByRef x2 As Integer, ByRef y2 As Integer, ByRef hija As IntPtr) As Boolean
    Private Declare Function XCloseDisplay Lib "libX11" (pantalla As IntPtr) As Integer

    ' The window a click at the middle of the control reaches: going down from the screen, the
    ' topmost window there at each level (what the X server hands the click to).
    Private Shared Function VentanaEn(c As Control) As IntPtr
        Dim p = c.PointToScreen(New Drawing.Point(c.Width \ 2, c.Height \ 2))
        Dim pantalla = XOpenDisplay(IntPtr.Zero)
        Dim raiz = XDefaultRootWindow(pantalla), ventana = raiz, hija As IntPtr, x, y As Integer
        Do While XTranslateCoordinates(pantalla, raiz, ventana, p.X, p.Y, x, y, hija) AndAlso hija <> IntPtr.Zero
            ventana = hija
        Loop
        XCloseDisplay(pantalla)
        Return ventana
    End Function

    ' The block programas.exe logged for a call whose first line starts with inicio.
    Private Shared Function Llamada(inicio As String) As String
        Dim bloque As String = Nothing
        Dialogos.Esperar(Function()
                             If Not File.Exists("programas.log") Then Return False
                             ' The last piece may be a call still being written: only ended blocks count.
                             Dim bloques = File.ReadAllText("programas.log").Split({vbLf & vbLf}, StringSplitOptions.None)
                             bloque = bloques.Take(bloques.Length - 1).LastOrDefault(Function(b) b.TrimStart().StartsWith(inicio))
                             Return bloque IsNot Nothing
                         End Function, 20000)
        Assert.NotNull(bloque)
        Return bloque
    End Function

    <Fact>
    Public Sub Reportes_de_inventario_arrancan_PrParametros_con_la_bodega()
        Dim m = Entorno.Menu()
        m.InventarioValorizadoToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProdRepInv
        f.CMBSTOCK.Text = "Con Stock"
        f.optcodigo.Checked = True
        f.DTFECHA.Value = #3/31/2026#
        Dim fecha = CStr(DateValue(#3/31/2026#))
        File.Delete("programas.log")
        f.RadioButton2.Checked = True
        f.Button2.PerformClick()
        Dim b = Llamada("PrParametros.exe|/PRODINVPR " & CODIGOBODEGA)
        Assert.Contains("REPINV/CONSTOCK=Con Stock", b, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("REPINV/ORDEN=COD", b, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("EMPRESA/DIRECTACTUAL=001", b, StringComparison.OrdinalIgnoreCase)
        f.RadioButton4.Checked = True
        For Each paso In {Tuple.Create(f.Button1, "/PRODLIST " & CODIGOBODEGA), Tuple.Create(f.Button3, "/PRODINVALP3 " & fecha & " " & CODIGOBODEGA),
                          Tuple.Create(f.Button4, "/PRODINVLIP3 " & fecha & " " & CODIGOBODEGA), Tuple.Create(f.Button7, "/RSTOCMIN " & CODIGOBODEGA), Tuple.Create(f.Button6, "/PRODLISW " & CODIGOBODEGA)}
            File.Delete("programas.log")
            paso.Item1.PerformClick()
            b = Llamada("PrParametros.exe|" & paso.Item2)
        Next
        Assert.Contains("REPINV/FECHAHASTA=" & CStr(#3/31/2026#), b, StringComparison.OrdinalIgnoreCase)
        f.Close()
    End Sub

    ' A product of the current warehouse with its own code, made afresh in Productos › Mantenimiento
    ' (price twice the cost) and its stock counted in Toma física (Entorno.NuevoProducto).
    Private Shared Sub Producto(codigo As String, stock As Integer, costo As Double)
        Entorno.Empresa("delete from productos where codigo=@p0", codigo)
        Entorno.Empresa("delete from kardex where codigo=@p0", codigo)
        Entorno.NuevoProducto(codigo, "PRODUCTO " & codigo, costo, costo * 2, stock)
    End Sub

    <Fact>
    Public Sub Toma_fisica_cuenta_y_se_afecta_al_inventario()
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
        ' a count typed over the scanned one is what the adjustment and the stock take
        f.g.Row = 1 : f.g.Col = 6 : f.g.Text = ""
        Teclear(f.g, "4")
        File.Delete("programas.log")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button2.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Registrado Toma Fisica"))
        End Using
        Llamada("PrParametros.exe|/PRODAJINV " & Format(Val(numero), "00000") & " " & CODIGOBODEGA)
        Assert.Equal(4.0, CDbl(Entorno.Empresa("select stock from productos where codigo='INVTF1'")))
        Assert.Equal("Eliminar", Entorno.Empresa("select accion from ajusteinventario where codigo='INVTF1' and numero=@p0", Val(numero)))
        Assert.Equal("AJUSTEEGRESO 6 4", Entorno.Empresa("select concat(compraoventa,' ',egreso,' ',saldo) from kardex where codigo='INVTF1' and compraoventa='AJUSTEEGRESO'"))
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
    Public Sub Inventario_inicial_lista_se_teclea_y_pasa_al_kardex_y_al_stock()
        Entorno.Menu()
        Dim bodega = CODIGOBODEGA
        CODIGOBODEGA = "INV9"
        Try
            ' Categories are kept by the outside PrParametros (/CAT), not by a screen of the program;
            ' each product's is picked with F1 in Mantenimiento.
            Entorno.Empresa("delete from categorias where categoria='INVCAT'")
            Entorno.Empresa("insert into categorias(categoria) values('INVCAT')")
            For Each codigo In {"INVII1", "INVII2"}
                Producto(codigo, 0, If(codigo = "INVII1", 2, 3))
                CambiarProducto(codigo, Sub(p) Tecla(p.txtcategoria, Keys.F1), Elegir("INVCAT"))
            Next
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
            f.grilla.Row = 2
            f.grilla.Text = ""
            Teclear(f.grilla, "4")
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

    ' A second branch INV SUCURSAL made in Empresa › Crear while a test runs; its database. The main
    ' DB's row is removed afterwards so other logins keep seeing one company.
    Private Shared Function Sucursal() As String
        Entorno.Sql("GALLELIX", "delete from empresas where nombre='INV SUCURSAL'")
        Return "GALLELIX" & Entorno.NuevaEmpresa("INV SUCURSAL")
    End Function

    <Fact>
    Public Sub Transferencia_a_otro_local_se_registra_en_ambas_empresas_y_se_ve_y_reimprime()
        Dim m = Entorno.Menu()
        Dim baseSucursal = Sucursal()
        Try
            Producto("INVTR1", 20, 2)
            Entorno.Empresa("delete from transferencialocal where codigo='INVTR1'")
            Entorno.CuentasDeInventario()
            m.ToolStripMenuItem32.PerformClick()
            Dim f = GALLELIX.My.MyProject.Forms.FrmProdTraspasoentrelocal
            f.cmblocal2.SelectedItem = "INV SUCURSAL"
            Assert.Equal("De:NUEVA EMPRESA A: INV SUCURSAL", f.txtconcep1.Text)
            f.GRILLA.Row = 1 : f.GRILLA.Col = 0
            For Each paso In {Tuple.Create(CType(f.txtcuentaegreso, Control), "5.01.01"), Tuple.Create(CType(f.txtcuentaingreso, Control), "2.01.03.01"), Tuple.Create(CType(f.GRILLA, Control), "INVTR1")}
                Using d As New Dialogos(Elegir(paso.Item2))
                    Tecla(paso.Item1, Keys.F1)
                End Using
            Next
            Assert.Equal({"5.01.01", "2.01.03.01"}, {f.txtcuentaegreso.Text, f.txtcuentaingreso.Text})
            Assert.Equal("5.01.01", GetSetting("GALLELIX", "TRASPASO LOCAL CUENTA EGRESO", "VALOR"))
            Assert.Equal({"PRODUCTO INVTR1", "20", 2}, {f.GRILLA.get_TextMatrix(1, 1), f.GRILLA.get_TextMatrix(1, 3), f.GRILLA.Col})
            Teclear(f.GRILLA, "5")
            Dim numero = f.lblnumero.Text
            File.Delete("programas.log")
            ' Journal counters left empty start again at 1.
            Dim contador = Entorno.Empresa("select numero from numeracion where documento='DIARIO'")
            Entorno.Empresa("update numeracion set numero=null where documento='DIARIO'")
            Entorno.Sql(baseSucursal, "update numeracion set numero=null where documento='DIARIO'")
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.OK), Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.No))
                f.Button2.PerformClick()
                Entorno.Empresa("update numeracion set numero=@p0 where documento='DIARIO'", contador)
                Assert.Contains(d.Textos, Function(t) t.Contains("Procesada transferencia"))
            End Using
            Assert.Equal("1 1", Entorno.Empresa("select min(diario) from transacciones where referencia=@p0", "TRASPL-" & numero) & " " & Entorno.Sql(baseSucursal, "select min(diario) from transacciones where referencia=@p0", "TRASPL-" & numero))
            Llamada("PrParametros.exe|/IMPTRANSF " & numero)
            Assert.Equal(15.0, CDbl(Entorno.Empresa("select stock from productos where codigo='INVTR1'")))
            Assert.Equal(5.0, CDbl(Entorno.Sql(baseSucursal, "select stock from productos where codigo='INVTR1' and cbodega=@p0", CODIGOBODEGA)))
            Assert.Equal("TRANSFERENCIA 5 15", Entorno.Empresa("select concat(compraoventa,' ',egreso,' ',saldo) from kardex where codigo='INVTR1' and compraoventa='TRANSFERENCIA'"))
            ' the branch's kardex runs on from the branch's own stock (0), not from this one's 20
            Assert.Equal("TRANSFERENCIA 0 5 5", Entorno.Sql(baseSucursal, "select concat(compraoventa,' ',saldoanterior,' ',ingreso,' ',saldo) from kardex where codigo='INVTR1' and compraoventa='TRANSFERENCIA'"))
            Assert.Equal(-10.0, CDbl(Entorno.Empresa("select sum(valor) from transacciones where cuenta='1.01.03.01' and referencia=@p0", "TRASPL-" & numero)))
            Assert.Equal(10.0, CDbl(Entorno.Sql(baseSucursal, "select sum(valor) from transacciones where cuenta='1.01.03.01' and referencia=@p0", "TRASPL-" & numero)))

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
            Entorno.Sql("GALLELIX", "delete from empresas where nombre='INV SUCURSAL'")
        End Try
    End Sub

    ' Not posted: the listed count would zero every product of the shared warehouse.
    <Fact>
    Public Sub Listar_para_toma_fisica_parte_de_cero_en_cada_producto_activo()
        Dim m = Entorno.Menu()
        Producto("INVTF2", 12, 1)
        Producto("INVTF3", 0, 1)
        ' A stock below zero: 2 sold with the stock control of Parámetros' Ventas tab off, then on again.
        For Each activo In {False, True}
            Dim p = Entorno.Parametros()
            p.chkstock.Checked = activo
            Using d As New Dialogos()
                Pulsar(p.Button3)
            End Using
            p.Close()
            If Not activo Then Vender("INVTF3", "2", Today)
        Next
        m.TomaFisicaDeInventariosToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProdTomaFisica
        f.Button4.PerformClick()
        Assert.True(f.check1.Checked)
        Assert.False(f.Button4.Enabled)
        Dim fila = Function(c As String) Enumerable.Range(1, f.g.Rows - 1).Single(Function(r) f.g.get_TextMatrix(r, 0) = c)
        Assert.Equal({"Eliminar", "12", "0"}, {4, 3, 6}.Select(Function(c) f.g.get_TextMatrix(fila("INVTF2"), c)).ToArray())
        Assert.Equal({"Añadir", "2"}, {4, 3}.Select(Function(c) f.g.get_TextMatrix(fila("INVTF3"), c)).ToArray())
        f.Close()
    End Sub

    ' The designer hides Button5 and nothing in the checkout shows it (or writes the temporary
    ' table), so the test shows it to run the handler the only way it can run.
    <Fact>
    Public Sub Toma_fisica_se_recupera_del_archivo_temporal()
        Dim m = Entorno.Menu()
        Entorno.Empresa("delete from temporaltomafisica where codigo='INVTT1'")
        Entorno.Empresa("insert into temporaltomafisica(codigo,descripcion,concepto,cant,accion,disponible,costo,valoraj) values('INVTT1','PRODUCTO INVTT1','TOMA FISICA','2','Añadir','8',1.5,3)")
        m.TomaFisicaDeInventariosToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProdTomaFisica
        f.Button5.Visible = True
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button5.PerformClick()
        End Using
        Dim fila = Enumerable.Range(1, f.g.Rows - 1).Single(Function(r) f.g.get_TextMatrix(r, 0) = "INVTT1")
        Assert.Equal({"PRODUCTO INVTT1", "TOMA FISICA", "2", "Añadir", "8"}, Enumerable.Range(1, 5).Select(Function(c) f.g.get_TextMatrix(fila, c)).ToArray())
        ' counted (8 + 2), cost and value in their own columns
        Assert.Equal({"10", "1.5", "3"}, {6, 7, 8}.Select(Function(c) f.g.get_TextMatrix(fila, c)).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Ajuste_pasado_se_reimprime()
        Dim m = Entorno.Menu()
        ' A product whose stock is counted in Toma física: the adjustment to reprint.
        Entorno.NuevoProducto("INVTF9", "PRODUCTO INVTF9", 1, 2, 1)
        m.TomaFisicaDeInventariosToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProdTomaFisica
        Dim numero = Val(f.txtnumero.Text) - 1
        f.cmbajustes.SelectedItem = f.cmbajustes.Items.Cast(Of Object).First(Function(x) Val(x) = numero)
        File.Delete("programas.log")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button6.PerformClick()
        End Using
        Assert.Contains("EMPRESA/DIRECTACTUAL=001", Llamada("PrParametros.exe|/PRODAJINV " & Format(numero, "00000") & " " & CODIGOBODEGA), StringComparison.OrdinalIgnoreCase)
        f.Close()
    End Sub

    <Fact>
    Public Sub Codigo_inexistente_no_se_agrega_y_sin_items_no_se_registra()
        Dim m = Entorno.Menu()
        Entorno.Empresa("delete from productos where codigo='INVNO1'")
        m.TomaFisicaDeInventariosToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProdTomaFisica
        Using d As New Dialogos()
            f.txtcodigo.Text = "INVNO1"
            Tecla(f.txtcodigo, Keys.Enter)
            Assert.Contains(d.Textos, Function(t) t.Contains("No existe"))
        End Using
        Assert.DoesNotContain("INVNO1", Enumerable.Range(0, f.g.Rows).Select(Function(r) f.g.get_TextMatrix(r, 0)))
        f.g.Rows = 1
        Dim antes = Entorno.Empresa("select count(*) from ajusteinventario")
        Using d As New Dialogos()
            Tecla(f, Keys.F12)
            Assert.Contains(d.Textos, Function(t) t.Contains("Ingrese items"))
        End Using
        Assert.Equal(antes, Entorno.Empresa("select count(*) from ajusteinventario"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Productos_con_foto_se_listan_y_se_reportan()
        Dim m = Entorno.Menu()
        Using b As New Drawing.Bitmap(4, 4)
            b.Save("invim1.png", Drawing.Imaging.ImageFormat.Png)
        End Using
        Producto("INVIM1", 1, 1)
        Producto("INVIM2", 1, 1)
        ' INVIM1's picture chosen in Mantenimiento's file dialog; INVIM2 keeps the placeholder.
        CambiarProducto("INVIM1", Sub(p) p.Button4.PerformClick(), Dialogos.Archivo(Path.GetFullPath("invim1.png")))
        Assert.Equal(Path.GetFullPath("invim1.png") & " OpenFileDialog1", Entorno.Empresa("select concat(max(case when codigo='INVIM1' then foto end),' ',max(case when codigo='INVIM2' then foto end)) from productos"))
        m.ToolStripMenuItem13.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProdListImagenes
        f.Button1.PerformClick()
        Dim codigos = Enumerable.Range(1, f.grilla.Rows - 1).Select(Function(r) f.grilla.get_TextMatrix(r, 0)).ToList()
        Assert.Contains("INVIM1", codigos)
        Assert.DoesNotContain("INVIM2", codigos)
        File.Delete("programas.log")
        f.Button2.PerformClick()
        Assert.Contains("REPINV/CODIGOBODEGA=" & CODIGOBODEGA, Llamada("PrParametros.exe|/REPIMAGENES"), StringComparison.OrdinalIgnoreCase)
        f.Close()
    End Sub

    ' Ventas → Factura (or the document type given) of fecha, the product picked by its description.
    Private Shared Function Vender(codigo As String, cantidad As String, fecha As Date, Optional tipo As String = "FACTURA") As String
        Return VentasTests.FacturaA(fecha:=fecha, tipo:=tipo, cantidad:=cantidad, producto:="PRODUCTO " & codigo)
    End Function

    ' INVAN1: 7 counted, an invoice of 1 forty days ago and a sales note (NVENTA) of 1 sixty days ago.
    <Fact>
    Public Sub Antiguedad_sin_venta_da_dias_desde_la_ultima_venta_y_compra_y_se_copia()
        Dim m = Entorno.Menu()
        Producto("INVAN1", 7, 2)
        Producto("INVAN2", 3, 1)
        For Each t In {"egresodet", "notaventadet", "ingresodet"}
            Entorno.Empresa("delete from " & t & " where codigo in ('INVAN1','INVAN2')")
        Next
        Vender("INVAN1", "1", Today.AddDays(-40))
        Vender("INVAN1", "1", Today.AddDays(-60), "NVENTA")
        ' A purchase of 6 ninety days ago, saved in Compras › Factura.
        Entorno.Empresa("delete from ingresocab where facturaproveedor=@p0", "001-001-099042")
        ComprasTests.CompraGuardada("099042", Today.AddDays(-90), 30, linea:="INVAN1|PRODUCTO INVAN1|6")
        m.AntiguedadDelInventarioSinRotaciónToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.Frm_antiguedad_producto_sin_venta
        Dim fila = Function(c As String) f.Dgv_listado.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = c)
        Assert.Equal({"INVAN1", "5", "2", "10", "40 "}, {0, 2, 3, 4, 6}.Select(Function(c) CStr(fila("INVAN1").Cells(c).Value)).ToArray())
        Assert.Equal(Today.AddDays(-90), CDate(fila("INVAN1").Cells(7).Value))
        Assert.Equal(Today.AddDays(-40), CDate(fila("INVAN1").Cells(8).Value))
        Assert.Equal({"Nunca se ha vendido", "Sin compras", "Sin ventas"}, {5, 7, 8}.Select(Function(c) CStr(fila("INVAN2").Cells(c).Value)).ToArray())
        ' «Actualizar» lists each product once again, not a second time below the first list
        f.btn_actualizar.PerformClick()
        Assert.Equal("5", CStr(fila("INVAN1").Cells(2).Value))
        Using d As New Dialogos()
            f.btn_exportar.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Copiado a portapapeles"))
        End Using
        Assert.Contains("INVAN1" & vbTab & "PRODUCTO INVAN1" & vbTab & "5" & vbTab & "2" & vbTab & "10" & vbTab, Clipboard.GetText())
        f.Close()
    End Sub

    ' Documents of their own for product INVKA1, of today: 10 at start (typed in Inventario inicial,
    ' opened as the opening-stock test opens it, whose «Actualizar Inventario» writes the kardex row INICIAL and the
    ' stock; its recount of the warehouse from kardex leaves the other products' stock as the
    ' screens keep it), an invoice of 3 (Ventas › Factura), a transfer of 2 to a branch (Transferencia a otro
    ' local) and a purchase of 6 processed in Compras › Factura (ComprasTests.CompraProcesada).
    ' Returns the invoice's and the purchase's numbers.
    Private Shared Function Movimientos(Optional ByRef compra As Long = 0) As String
        Producto("INVKA1", 0, 1)
        Dim i As New FrmProdInvInicial With {.MdiParent = Entorno.Menu()}
        i.Show()
        i.grilla.Row = Enumerable.Range(1, i.grilla.Rows - 1).Single(Function(r) i.grilla.get_TextMatrix(r, 1) = "INVKA1") : i.grilla.Col = 3
        i.grilla.Text = ""
        Teclear(i.grilla, "10")
        Using d As New Dialogos()
            i.Button2.PerformClick()
        End Using
        For Each t In {"egresodet", "transferencialocal", "ingresodet"}
            Entorno.Empresa("delete from " & t & " where codigo='INVKA1'")
        Next
        Dim venta = Vender("INVKA1", "3", Today)
        Sucursal()
        Try
            Entorno.CuentasDeInventario()
            Entorno.Menu().ToolStripMenuItem32.PerformClick()
            Dim t = GALLELIX.My.MyProject.Forms.FrmProdTraspasoentrelocal
            t.cmblocal2.SelectedItem = "INV SUCURSAL"
            t.txtcuentaegreso.Text = "5.01.01" : t.txtcuentaingreso.Text = "2.01.03.01"
            t.GRILLA.Row = 1 : t.GRILLA.Col = 0
            Using d As New Dialogos(Elegir("INVKA1"))
                Tecla(t.GRILLA, Keys.F1)
            End Using
            Teclear(t.GRILLA, "2")
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.OK), Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.No))
                t.Button2.PerformClick()
            End Using
            t.Close()
        Finally
            Entorno.Sql("GALLELIX", "delete from empresas where nombre='INV SUCURSAL'")
        End Try
        compra = ComprasTests.CompraProcesada("099043", "1", "INVKA1|PRODUCTO INVKA1|6")
        Return venta
    End Function

    ' Neither analysis form has a caller in the checkout: they are opened directly.
    <Fact>
    Public Sub Buscador_de_productos_elige_y_el_analisis_rehace_el_historial()
        Entorno.Menu()
        Dim factura = Movimientos()
        Dim f As New aaFrmAnalizarKardexVsArchivos
        f.Show()
        Dim filas As Integer
        Using d As New Dialogos(Dialogos.Con(Sub(l)
                                                 Dim p = DirectCast(l, FrmListaGrillaProd)
                                                 p.text1.Text = "oducto invka"
                                                 filas = p.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(0).Value) = "INVKA1")
                                                 p.DataGridView1.CurrentCell = p.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "INVKA1").Cells(0)
                                                 Tecla(p.text1, Keys.Enter)
                                             End Sub))
            Tecla(f.txtcodigo, Keys.F1)
        End Using
        Assert.Equal(1, filas)
        Assert.Equal("INVKA1", f.txtcodigo.Text)
        f.Button1.PerformClick()
        Assert.Equal({"INICIAL", "FACTURA", "COMPRAFAC", "TRANSFERENCIA"}, Enumerable.Range(1, f.grilla.Rows - 1).Select(Function(r) f.grilla.get_TextMatrix(r, 0)).ToArray())
        Assert.Equal({"11", "11", "11"}, {f.TXTSTOCK.Text, f.TXTSTOCKARCHIVO.Text, f.TXTSTOCKKARDEX.Text})
        ' An invoice line whose ledger entry carries another quantity is listed, counted and marked.
        Entorno.Empresa("update kardex set egreso='2' where compraoventa='VENTA' and referencia=@p0 and codigo='INVKA1'", factura)
        f.Button1.PerformClick()
        Assert.Equal({"FACTURA", "-3", "", "DESCUADRE"}, {0, 3, 5, 6}.Select(Function(c) f.grilla.get_TextMatrix(2, c)).ToArray())
        Assert.Equal({"11", "14"}, {f.TXTSTOCKARCHIVO.Text, f.TXTSTOCKKARDEX.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub Kardex_contra_documentos_cuadra_la_compra_procesada_y_la_venta()
        Entorno.Menu()
        Dim numero As Long
        Dim factura = Movimientos(numero)
        Dim f As New FrmAnalisisKardexvsdocumentosInv
        f.Show()
        Using d As New Dialogos(Elegir("INVKA1"))
            Tecla(f.txtcodigo, Keys.F1)
        End Using
        f.Button1.PerformClick()
        Dim compra = Enumerable.Range(1, f.grilla.Rows - 1).Single(Function(r) f.grilla.get_TextMatrix(r, 1) = CStr(numero))
        Assert.Equal({"COMPRAS FAC", "6", "6", "0"}, {0, 2, 3, 4}.Select(Function(c) f.grilla.get_TextMatrix(compra, c)).ToArray())
        Dim venta = Enumerable.Range(1, f.grilla.Rows - 1).Single(Function(r) f.grilla.get_TextMatrix(r, 1) = factura)
        Assert.Equal({"3", "3", "0"}, {2, 3, 4}.Select(Function(c) f.grilla.get_TextMatrix(venta, c)).ToArray())
        f.Close()
    End Sub

    ' Finished product INVPT1 (warehouse 1) made of 2 INVMP1 (warehouse 3, cost 3, 100 counted unless given) per unit,
    ' labour (1.5 unless given) and indirect 0.5 per unit, entered in Produccion → Formulacion;
    ' warehouse 3 with its raw-material account made in Bodegas; the cost accounts the
    ' Inventario tab of Parámetros names.
    Private Shared Sub Formula(Optional manoDeObra As String = "1.5", Optional materia As Integer = 100)
        Producto("INVPT1", 0, 0)
        NuevaBodega("3", "MATERIA PRIMA", "1.01.03.01")
        Dim bodega = CODIGOBODEGA
        CODIGOBODEGA = "3"
        Try
            Producto("INVMP1", materia, 3)
        Finally
            CODIGOBODEGA = bodega
        End Try
        Entorno.Menu().FormulacionToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProduccFormulacion
        f.txtcodigopt.Text = "INVPT1"
        Tecla(f.txtcodigopt, Keys.Enter)
        f.txtmobra.Text = manoDeObra : f.txtindirectos.Text = "0.5"
        f.txtbodegamp.Text = "3" : f.txtcodigomp.Text = "INVMP1" : f.txtcantidadmp.Text = "2"
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        f.Close()
        Entorno.CuentasDeInventario()
    End Sub

    ' Produccion → Ordenes: INVPT1 picked with F1 in the first line, its quantity typed.
    Private Shared Function NuevaOrden(cantidad As String) As FrmProduccOrden
        Entorno.Menu().OrdenesToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProduccOrden
        f.grilla.Row = 1 : f.grilla.Col = 1
        Using d As New Dialogos(Elegir("INVPT1"))
            Tecla(f.grilla, Keys.F1)
        End Using
        Teclear(f.grilla, cantidad)
        Return f
    End Function

    <Fact>
    Public Sub Orden_de_produccion_explota_la_formula_se_guarda_con_su_asiento_e_imprime()
        Entorno.Menu()
        Assert.Equal("1", CODIGOBODEGA)
        Formula()
        Dim f = NuevaOrden("10")
        Dim numero = f.txtnumero.Text
        Assert.Equal(CStr(Val(Entorno.Empresa("select coalesce(max(numeroord),0) from ordenprodcab")) + 1), numero)
        Assert.Equal({"INVPT1", "10", "6", "60.00000", "15.00", "5.00", "8.00"}, {1, 3, 4, 5, 8, 9, 10}.Select(Function(c) f.grilla.get_TextMatrix(1, c)).ToArray())
        Assert.Equal({"INVPT1", "3", "INVMP1", "20", "3", "60", "100"}, {0, 1, 2, 4, 5, 6, 7}.Select(Function(c) f.gmprima.get_TextMatrix(1, c)).ToArray())
        f.txtresponsable.Text = "JEFE PLANTA"
        File.Delete("programas.log")
        ' A journal counter left empty starts again at 1.
        Dim contador = Entorno.Empresa("select numero from numeracion where documento='DIARIO'")
        Entorno.Empresa("update numeracion set numero=null where documento='DIARIO'")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.OK), Dialogos.Boton(DialogResult.Yes))
            f.Button1.PerformClick()
            Entorno.Empresa("update numeracion set numero=@p0 where documento='DIARIO'", contador)
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro Guardado"))
        End Using
        Assert.Equal("1", CStr(Entorno.Empresa("select max(diario) from transacciones where referencia=@p0", "OPr." & numero)))
        Llamada("PrParametros.exe|/IMPORDE " & numero)
        Assert.Equal("REGISTRO JEFE PLANTA", Entorno.Empresa("select concat(estado,' ',responsable) from ordenprodcab where numeroord=@p0", numero))
        Assert.Equal("10 1.5 0.5", Entorno.Empresa("select concat(cantidadpt,' ',costosmobra,' ',costosindirectos) from ordenproddet where numeroord=@p0 and codigopt='INVPT1'", numero))
        Assert.Equal("20 3 10", Entorno.Empresa("select concat(cantidadmp,' ',costomp,' ',cantidadpt) from ordenproddetmp where numeroord=@p0 and codigomp='INVMP1'", numero))
        Assert.Equal("6 80 0", Entorno.Empresa("select concat(count(*),' ',sum(case when cuenta='1.01.03.02' then valor else 0 end),' ',sum(valor)) from transacciones where referencia=@p0", "OPr." & numero))
        Assert.Equal(CStr(Val(numero) + 1), f.txtnumero.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Producto_terminado_repetido_se_borra_y_sin_costos_no_se_guarda()
        Dim m = Entorno.Menu()
        Formula("0")
        m.OrdenesToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProduccOrden
        For fila = 1 To 2
            If fila = 2 Then Tecla(f.grilla, Keys.Enter)
            Using d As New Dialogos(Elegir("INVPT1"), Dialogos.Boton(DialogResult.OK))
                Tecla(f.grilla, Keys.F1)
                Teclear(f.grilla, "1")
                Assert.Equal(fila = 2, d.Textos.Any(Function(t) t.Contains("Item duplicado")))
            End Using
        Next
        Assert.Equal({"INVPT1", ""}, {f.grilla.get_TextMatrix(1, 1), f.grilla.get_TextMatrix(2, 1)})
        Dim antes = Entorno.Empresa("select count(*) from ordenprodcab")
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("costo de mano de obra"))
        End Using
        Assert.Equal(antes, Entorno.Empresa("select count(*) from ordenprodcab"))
        f.Close()
    End Sub

    ' An order saved today in Ordenes: 10 INVPT1 from 20 INVMP1 at 3, responsible JEFE.
    <Fact>
    Public Sub Ordenes_se_listan_abren_reimprimen_y_anulan()
        Formula()
        Dim f = NuevaOrden("10")
        Dim numero = f.txtnumero.Text
        f.txtresponsable.Text = "JEFE"
        Using d As New Dialogos(Dialogos.Boton(DialogResult.OK), Dialogos.Boton(DialogResult.No))
            f.Button1.PerformClick()
        End Using
        f.Button5.PerformClick()
        f.dtdesde.Value = Today : f.dthasta.Value = Today
        f.Button10.PerformClick()
        Dim fila = f.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = numero)
        f.DataGridView1.CurrentCell = fila.Cells(0)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.DataGridView1, {New DataGridViewCellEventArgs(0, fila.Index)})
        Assert.Equal({"Actualizar", numero, "JEFE"}, {f.Button1.Text, f.txtnumero.Text, f.txtresponsable.Text})
        Assert.Equal({"INVPT1", "10", "6", "60.00000"}, {1, 3, 4, 5}.Select(Function(c) f.grilla.get_TextMatrix(1, c)).ToArray())
        Assert.Equal({"INVMP1", "20", "3"}, {2, 4, 5}.Select(Function(c) f.gmprima.get_TextMatrix(1, c)).ToArray())
        File.Delete("programas.log")
        f.Button5.PerformClick()
        ' ReImpresion is the window a click there reaches, over the raw-material grid.
        Assert.True(Dialogos.Esperar(Function() VentanaEn(f.Button14) = f.Button14.Handle, 3000))
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button14.PerformClick()
        End Using
        Llamada("PrParametros.exe|/IMPORDE " & numero)
        Using d As New Dialogos(Dialogos.Con(Sub(c)
                                                 DirectCast(c, FrmUsuarioClave).txtclave.Text = ""
                                                 DirectCast(c, FrmUsuarioClave).Button1.PerformClick()
                                             End Sub), Dialogos.Boton(DialogResult.Yes))
            f.Button3.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Documento " & numero & " eliminado"))
        End Using
        Assert.Equal("ELIMINADO", Entorno.Empresa("select estado from ordenprodcab where numeroord=@p0", numero))
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from transacciones where referencia=@p0", "OPr." & numero)))
        f.Close()
    End Sub

    ' Produccion → Finalizar orden: the saved order numero, double-clicked in the list, Finalizar (Yes).
    Private Shared Sub Finalizar(numero As String)
        Entorno.Menu().FinalizarOrdenToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProduccFinaliza
        Dim fila = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = numero)
        f.DataGridView1.CurrentCell = fila.Cells(0)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.DataGridView1, {New DataGridViewCellEventArgs(0, fila.Index)})
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button1.PerformClick()
        End Using
        f.Close()
    End Sub

    ' Frmkardexvsproducc has no caller in the checkout: opened directly. An order of 2 INVPT1 (4
    ' INVMP1 at 3 from warehouse 3) saved in Ordenes with the empty line Enter adds and finished in
    ' Finalizar orden moves both stocks with its kardex ORDPROD rows, none for the empty line: the
    ' listing finds the material's exit (no DIF) and Button2 writes no second one.
    <Fact>
    Public Sub Produccion_finalizada_mueve_el_stock_y_cuadra_con_el_kardex()
        Formula()
        Dim o = NuevaOrden("2")
        Dim numero = o.txtnumero.Text
        Tecla(o.grilla, Keys.Enter)
        Using d As New Dialogos(Dialogos.Boton(DialogResult.OK), Dialogos.Boton(DialogResult.No))
            o.Button1.PerformClick()
        End Using
        o.Close()
        Finalizar(numero)
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from kardex where referencia=@p0 and compraoventa='ORDPROD' and coalesce(codigo,'')=''", numero)))
        Assert.Equal("96 2", Entorno.Empresa("select concat(sum(case when codigo='INVMP1' and cbodega='3' then stock else 0 end),' ',sum(case when codigo='INVPT1' and cbodega='1' then stock else 0 end)) from productos"))
        Assert.Equal("0 2 0 2", Entorno.Empresa("select concat(saldoanterior,' ',ingreso,' ',egreso,' ',saldo) from kardex where referencia=@p0 and compraoventa='ORDPROD' and codigo='INVPT1'", numero))
        Dim f As New Frmkardexvsproducc
        f.Show()
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        Dim fila = Enumerable.Range(1, f.grilla.Rows - 1).Single(Function(r) f.grilla.get_TextMatrix(r, 0) = numero)
        Assert.Equal({"INVMP1", "4", "4", ""}, {1, 2, 6, 9}.Select(Function(c) f.grilla.get_TextMatrix(fila, c)).ToArray())
        Using d As New Dialogos()
            f.Button2.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("listo"))
        End Using
        Assert.Equal("1 4 3 3 100 96", Entorno.Empresa("select concat(count(*),' ',max(egreso),' ',max(costo),' ',max(bodega),' ',max(saldoanterior),' ',max(saldo)) from kardex where referencia=@p0 and compraoventa='ORDPROD' and codigo='INVMP1'", numero))
    End Sub

    ' Bodegas › Traspasos de bodega: 8 INVTB1 and 5 INVTB2 of warehouse 1 (20 and 10 counted) to a
    ' new warehouse 2 picked with F1, each product picked with F1 and its quantity typed, Registrar:
    ' both stocks move (warehouse 2's rows made), and the kardex analysis of each warehouse finds
    ' the transfer's TRASPASOEG or TRASPASOIN row.
    <Fact>
    Public Sub Traspaso_de_bodega_mueve_ambos_stocks_y_el_analisis_los_encuentra()
        Dim m = Entorno.Menu()
        Producto("INVTB1", 20, 2)
        Producto("INVTB2", 10, 1)
        NuevaBodega("2", "BODEGA DOS", "1.01.03.01")
        m.TraspasosDeBodegaToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmBodTraspaso
        Using d As New Dialogos(Elegir("2"))
            Tecla(f.txtbodega, Keys.F1)
        End Using
        Dim numero = f.lblnumero.Text
        f.GRILLA.Row = 1 : f.GRILLA.Col = 0
        For Each linea In {"INVTB1 8", "INVTB2 5"}
            If linea.StartsWith("INVTB2") Then Tecla(f.GRILLA, Keys.Enter)
            Using d As New Dialogos(Elegir(linea.Split(" "c)(0)))
                Tecla(f.GRILLA, Keys.F1)
            End Using
            Teclear(f.GRILLA, linea.Split(" "c)(1))
        Next
        Assert.Equal({"PRODUCTO INVTB2", "5", "10"}, {1, 2, 3}.Select(Function(c) f.GRILLA.get_TextMatrix(2, c)).ToArray())
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button2.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Procesado traspaso " & numero))
        End Using
        f.Close()
        Assert.Equal("1 12 2 8 1 5 2 5", Entorno.Empresa("select group_concat(cbodega,' ',stock order by codigo,cbodega separator ' ') from productos where codigo in ('INVTB1','INVTB2')"))
        Dim bodega = CODIGOBODEGA
        Try
            For Each b In {"1", "2"}
                CODIGOBODEGA = b
                Dim a As New aaFrmAnalizarKardexVsArchivos
                a.Show()
                a.txtcodigo.Text = "INVTB1"
                a.Button1.PerformClick()
                Dim fila = Enumerable.Range(1, a.grilla.Rows - 1).Single(Function(r) a.grilla.get_TextMatrix(r, 1) = numero AndAlso a.grilla.get_TextMatrix(r, 0).StartsWith("TRASPASO"))
                Assert.Equal(If(b = "1", {"TRASPASOEG", "-8", "-8"}, {"TRASPASOIN", "8", "8"}), {0, 3, 5}.Select(Function(c) a.grilla.get_TextMatrix(fila, c)).ToArray())
                a.Close()
            Next
        Finally
            CODIGOBODEGA = bodega
        End Try
    End Sub

    ' The sales statistics per product use this group's products. The
    ' product is kept in two warehouses.
    <Fact>
    Public Sub Estadisticas_de_ventas_por_producto_filtran_por_categoria_y_fecha_y_se_copian()
        Dim m = Entorno.Menu()
        Producto("INVES1", 20, 5)
        CambiarProducto("INVES1", Sub(p) p.txtcategoria.Text = "INVCATE")
        Entorno.Empresa("delete from egresodet where codigo='INVES1'")
        ' One unit of it moved to warehouse 2 (Traspasos de bodega): its sales still count once.
        NuevaBodega("2", "BODEGA DOS", "1.01.03.01")
        m.TraspasosDeBodegaToolStripMenuItem.PerformClick()
        Dim traspaso = GALLELIX.My.MyProject.Forms.FrmBodTraspaso
        Using d As New Dialogos(Elegir("2"))
            Tecla(traspaso.txtbodega, Keys.F1)
        End Using
        traspaso.GRILLA.Row = 1 : traspaso.GRILLA.Col = 0
        Using d As New Dialogos(Elegir("INVES1"))
            Tecla(traspaso.GRILLA, Keys.F1)
        End Using
        Teclear(traspaso.GRILLA, "1")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            traspaso.Button2.PerformClick()
        End Using
        traspaso.Close()
        ' Invoices of 2 and 3 today, one of 7 today voided (found by date, loaded, Eliminar), one of 1 yesterday.
        Vender("INVES1", "2", Today) : Vender("INVES1", "3", Today) : Vender("INVES1", "1", Today.AddDays(-1))
        Dim anulada = Vender("INVES1", "7", Today)
        Dim v = GALLELIX.My.MyProject.Forms.FrmVentaNuevo
        v.Button5.PerformClick()
        v.TabControl.SelectedTab = CType(v.DataGridView1.Parent, TabPage)
        v.Button10.PerformClick()
        Dim venta = v.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = anulada)
        v.DataGridView1.CurrentCell = venta.Cells(0)
        Using d As New Dialogos(VentasTests.Clave, Dialogos.Boton(DialogResult.Yes))
            GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(v.DataGridView1, {New DataGridViewCellEventArgs(0, venta.Index)})
        End Using
        Using d As New Dialogos(VentasTests.Clave, Dialogos.Boton(DialogResult.Yes))
            v.Button3.PerformClick()
        End Using
        Assert.Equal("ELIMINADO", CStr(Entorno.Empresa("select estado from egresocab where refegreso=@p0", anulada)))
        m.EstadisticasDeVentasPorProductoEntreFechasToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.Frm_estadisticas_ventas_producto
        Assert.Contains("INVCATE", f.cmb_categoria.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        f.cmb_categoria.Text = "INVCATE"
        f.btn_hoy.PerformClick()
        Assert.Equal(1, f.Dgv_listado.Rows.Count)
        Assert.Equal({"INVES1", "INVCATE", "5", "10.00", "50.00"}, {0, 1, 3, 4, 5}.Select(Function(c) CStr(f.Dgv_listado.Rows(0).Cells(c).Value)).ToArray())
        Assert.Equal({"5", "50.00"}, {f.lbl_suma_veces.Text, f.lbl_suma_valor.Text})
        f.btn_ayer.PerformClick()
        Assert.Equal({"1", "10.00"}, {f.lbl_suma_veces.Text, f.lbl_suma_valor.Text})
        Using d As New Dialogos()
            f.btn_exportar_xls.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Copiado a portapapeles"))
        End Using
        Assert.Equal("INVES1" & vbTab & "INVCATE" & vbTab & "PRODUCTO INVES1" & vbTab & "1" & vbTab & "10.00" & vbTab & "10.00" & vbTab & vbCrLf, Clipboard.GetText())
        f.Close()
    End Sub

    ' Herramientas › Bloquear mes: January 2020 locked (Bloquear) or unlocked (Desbloquear).
    Private Shared Sub Enero2020(bloquear As Boolean)
        Entorno.Menu().BloquearMesToolStripMenuItem.PerformClick()
        Dim b = GALLELIX.My.MyProject.Forms.FrmHerrBloquearMes
        b.cmbmes.SelectedIndex = 0 : b.txtanio.Text = "2020"
        If bloquear Then b.Button1.PerformClick() Else b.Button3.PerformClick()
        b.Close()
    End Sub

    <Fact>
    Public Sub Transferencia_en_mes_bloqueado_o_con_cantidad_cero_no_se_registra()
        Dim m = Entorno.Menu()
        Sucursal()
        Enero2020(True)
        Try
            m.ToolStripMenuItem32.PerformClick()
            Dim f = GALLELIX.My.MyProject.Forms.FrmProdTraspasoentrelocal
            f.txtcuentaegreso.Text = "5.01.01" : f.txtcuentaingreso.Text = "2.01.03.01"
            f.GRILLA.set_TextMatrix(1, 0, "INVTR1")
            Dim antes = Entorno.Empresa("select count(*) from transferencialocal")
            f.dtfecha.Value = #1/15/2020#
            Using d As New Dialogos()
                f.Button2.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("mes esta bloqueado"))
            End Using
            f.dtfecha.Value = Today
            Using d As New Dialogos()
                f.Button2.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("cantidades 0"))
            End Using
            Assert.Equal(antes, Entorno.Empresa("select count(*) from transferencialocal"))
            f.Close()
        Finally
            Entorno.Sql("GALLELIX", "delete from empresas where nombre='INV SUCURSAL'")
            Enero2020(False)
        End Try
    End Sub

    <Fact>
    Public Sub Falta_de_materia_prima_pregunta_y_No_no_guarda()
        Entorno.Menu()
        Formula(materia:=5)
        Dim f = NuevaOrden("10")
        Dim antes = Entorno.Empresa("select count(*) from ordenprodcab")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.No))
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("El codigo INVMP1 no tiene stock 5 para la produccion de 20"))
        End Using
        Assert.Equal(antes, Entorno.Empresa("select count(*) from ordenprodcab"))
        f.Close()
    End Sub

    ' The typed DataSet Dtproductos keys products by code and warehouse (case-insensitive)
    ' and warehouses by code.
    <Fact>
    Public Sub Dtproductos_busca_productos_por_codigo_y_bodega()
        Dim ds As New Dtproductos()
        ds.BODEGAS.AddBODEGASRow("1", "MATRIZ", "", "", "")
        ds.PRODUCTOS.AddPRODUCTOSRow("AB1", "1", "", "PRODUCTO AB1", "", 2, 3, 3, 10, 12, 0, True, 0, 5, "", Today, 10, "*", "", 0, 0, "", "", 1, 1, 3, 0, "")
        Assert.Equal("PRODUCTO AB1", ds.PRODUCTOS.FindByCODIGOCBODEGA("ab1", "1").DESCRIPCION)
        Assert.Null(ds.PRODUCTOS.FindByCODIGOCBODEGA("AB1", "2"))
        Assert.Equal("MATRIZ", ds.BODEGAS.FindByCODIGO("1").DESCRIPCION)
    End Sub

    ' Bodegas → Nueva bodega makes a second warehouse with its account (and changes one, keeping its
    ' other columns); Establecer bodega makes it the session's, shows it in the toolbar and keeps it
    ' for the next login; warehouse 1 is set back the same way.
    <Fact>
    Public Sub Bodega_nueva_se_establece_como_la_actual()
        Dim m = Entorno.Menu()
        NuevaBodega("INV2", "BODEGA DOS", "1.01.03.01")
        Assert.Equal("BODEGA DOS|1.01.03.01", CStr(Entorno.Empresa("select concat(descripcion,'|',ctacontable) from bodegas where codigo='INV2'")))
        ' Saved again, a warehouse the program made keeps what Bodegas does not show (ubicacion, responsable).
        NuevaBodega("99", "GASTOS", CStr(Entorno.Empresa("select ctacontable from bodegas where codigo='99'")))
        Assert.Equal("GASTOS|.|.", CStr(Entorno.Empresa("select concat(descripcion,'|',ubicacion,'|',responsable) from bodegas where codigo='99'")))
        Dim establecer = Sub(codigo As String)
                             m.EstablecerBodegaToolStripMenuItem.PerformClick()
                             Dim f = GALLELIX.My.MyProject.Forms.FrmBodEstablece
                             f.DataGridView1.CurrentCell = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = codigo).Cells(0)
                             Using d As New Dialogos()
                                 f.Button1.PerformClick()
                             End Using
                         End Sub
        establecer("INV2")
        Try
            Assert.Equal("INV2", CODIGOBODEGA)
            Assert.Equal("BODEGA: BODEGA DOS", m.TLblBodega.Text)
            Assert.Equal("INV2", GetSetting("GALLELIX", "BODEGA" & EMPRESAACTUAL, "CODIGO", ""))
        Finally
            establecer("1")
        End Try
        Assert.Equal("1", CODIGOBODEGA)
    End Sub

    ' Produccion → Finalizar orden: an order saved in REGISTRO is listed; a double-click takes its
    ' number and Finalizar makes it FINALIZADO, after which the order screen opens it read-only.
    <Fact>
    Public Sub Orden_guardada_se_finaliza_y_ya_no_se_modifica()
        Formula()
        Dim o = NuevaOrden("1")
        Dim numero = o.txtnumero.Text
        Using d As New Dialogos(Dialogos.Boton(DialogResult.OK), Dialogos.Boton(DialogResult.No))
            o.Button1.PerformClick()
        End Using
        Finalizar(numero)
        Assert.Equal("FINALIZADO", Entorno.Empresa("select estado from ordenprodcab where numeroord=@p0", numero))
        o.Button5.PerformClick()
        o.dtdesde.Value = Today : o.dthasta.Value = Today
        o.Button10.PerformClick()
        Dim fila = o.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = numero)
        o.DataGridView1.CurrentCell = fila.Cells(0)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(o.DataGridView1, {New DataGridViewCellEventArgs(0, fila.Index)})
        Assert.False(o.Button1.Enabled Or o.Button3.Enabled)
        Assert.Equal("FINALIZADO", o.lbleliminado.Text)
        o.Close()
    End Sub
End Class
