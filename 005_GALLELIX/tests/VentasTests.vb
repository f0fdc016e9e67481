Imports System.Reflection
Imports GALLELIX

' Sales jobs (jobs.md section 3) from the program's start: Entorno.Menu() logs in, the menu item
' opens the form, keys go to the controls as the user types them (grid F1 → FrmListaGrillaProd),
' dialogs are answered with Dialogos. Rows of their own: product VT1, customer 1715551238,
' documents numbered 001-001-09xxxxx; the points of emission are set up as the configuration does.
Public Class VentasTests
    Private Const Ruc As String = "1715551238"
    Private Const Prod As String = "VT1"

    Private Shared Sub Tecla(c As Control, k As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    Private Shared Sub Teclear(c As Control, texto As String)
        For Each ch In texto
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyPressEventArgs(ch)})
        Next
    End Sub

    ' Answer for a picker list (FrmListaGrillaProd/Cli/NC): types the text, Enter accepts.
    Private Shared Function Elegir(texto As String) As Action(Of Form)
        Return Sub(d)
                   Dim caja = Dialogos.Controles(d).OfType(Of TextBox)().First()
                   caja.Text = texto
                   Tecla(caja, Keys.Enter)
               End Sub
    End Function

    Private Shared Sub Datos()
        Dim m = Entorno.Menu()
        For Each t In {"FAC", "NV", "NE", "PR", "NC", "NCNV", "NCNE", "NDCLI", "GUIAR"}
            If CLng(Entorno.Empresa("select count(*) from puntoemision where tipo=@p0", t)) = 0 Then
                Entorno.Empresa("insert into puntoemision(tipo,punto_de_venta,numeracion,autorizacion,fechacaduca,numerohasta) values(@p0,@p1,0,'1234567890',CURDATE(),0)", t, If(t.StartsWith("NC") AndAlso t <> "NC", "1", "001-001-"))
            End If
        Next
        If CLng(Entorno.Empresa("select count(*) from bodegas where codigo='1'")) = 0 Then Entorno.Empresa("insert into bodegas(codigo,descripcion) values('1','MATRIZ')")
        Entorno.Empresa("delete from productos where codigo=@p0", Prod)
        Entorno.Empresa("insert into productos(codigo,cbodega,descripcion,costo,precio,preciom,precio3,stock,minimo,conosiniva,eti1,unid1,estado_desactivado) values(@p0,'1','PRODUCTO VENTAS',5,11.2,10,9,100,0,'*','UNID',1,'no')", Prod)
        Entorno.Empresa("delete from clientes where ruc=@p0", Ruc)
        Entorno.Empresa("insert into clientes(ruc,nombre,direccion,telefono,plazocliente,descuentoporc,imprenta,impiva,cupomaximocredito) values(@p0,'CLIENTE VENTAS','QUITO','022000000',0,0,0,0,0)", Ruc)
        If CLng(Entorno.Empresa("select count(*) from tipospagosSRI where codigo='01'")) = 0 Then Entorno.Empresa("insert into tipospagosSRI(codigo,descripcion) values('01','SIN UTILIZACION DEL SISTEMA FINANCIERO')")
        SaveSetting("GALLELIX", "DATOSBASICOS", "FIVA", "12")
    End Sub

    Private Shared Function Stock() As Double
        Return CDbl(Entorno.Empresa("select stock from productos where codigo=@p0 and cbodega='1'", Prod))
    End Function

    ' The user's own password (USUARIO has none) in FrmUsuarioClave, then Aceptar.
    Private Shared ReadOnly Clave As Action(Of Form) = Sub(d) Dialogos.Controles(d).OfType(Of Button)().First(Function(b) b.Name = "Button1").PerformClick()

    ' Ventas → Factura: customer by RUC + Enter, product by F1 in the grid, quantity typed,
    ' SRI payment value, Guardar. Returns the number it was saved under.
    Private Shared Function Vender(v As FrmVentaNuevo, cantidad As String) As String
        Dim numero = v.txtnumero.Text
        v.txtruc.Text = Ruc
        Tecla(v.txtruc, Keys.Enter)
        v.g.Row = 1 : v.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(v.g, Keys.F1)
        End Using
        Teclear(v.g, cantidad)
        v.grillatipopagosri.set_TextMatrix(1, 2, v.txttotal.Text)
        Using d As New Dialogos()
            v.Button1.PerformClick()
        End Using
        Return numero
    End Function

    Private Shared Function AbrirVenta() As FrmVentaNuevo
        Datos()
        Entorno.Menu().OptionsToolStripMenuItem.PerformClick()
        Return GALLELIX.My.MyProject.Forms.FrmVentaNuevo
    End Function

    ' J29 + J39: the line is priced from the product (PVP without VAT), totals follow the typed
    ' quantity, the sale is written and stock goes down.
    <Fact>
    Public Sub FacturaNuevaConLineaElegidaConF1SeGuarda()
        Dim v = AbrirVenta()
        Assert.StartsWith("001-001-", v.txtnumero.Text)
        v.txtruc.Text = Ruc
        Tecla(v.txtruc, Keys.Enter)
        Assert.Equal("CLIENTE VENTAS", v.txtnombre.Text)
        v.g.Row = 1 : v.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(v.g, Keys.F1)
        End Using
        Assert.Equal("10", v.g.get_TextMatrix(1, 4))
        Assert.Equal(3, v.g.Col)
        Teclear(v.g, "2")
        Assert.Equal(22.4, Val(v.txttotal.Text))
        v.Button4.PerformClick()
        Dim numero = Vender(v, "2")
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from egresocab where refegreso=@p0 and cliente=@p1 and ttotal=22.4", numero, Ruc)))
        Assert.Equal(98.0, Stock())
        Assert.NotEqual(numero, v.txtnumero.Text)
    End Sub

    ' J39 rule: a quantity above the stock shown is cut back to it, with a message.
    <Fact>
    Public Sub CantidadMayorAlStockSeRecortaAlDisponible()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        v.g.Row = 1 : v.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(v.g, Keys.F1)
        End Using
        Using d As New Dialogos()
            Teclear(v.g, "500")
            Assert.Contains(d.Textos, Function(t) t.Contains("Stock no disponible"))
        End Using
        Assert.Equal("100", v.g.get_TextMatrix(1, 3))
    End Sub

    ' J32 + J30 + J31: search the day's invoices, double-click one to load it, void it with the
    ' password: stock comes back and the invoice is marked ELIMINADO.
    <Fact>
    Public Sub FacturaBuscadaPorFechaSeAbreYSeAnula()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim numero = Vender(v, "3")
        Assert.Equal(97.0, Stock())
        v.Button5.PerformClick()
        v.Button10.PerformClick()
        Dim fila = v.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = numero)
        v.DataGridView1.CurrentCell = fila.Cells(0)
        Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
            GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(v.DataGridView1, {New DataGridViewCellEventArgs(0, fila.Index)})
        End Using
        Assert.Equal(numero, v.txtnumero.Text)
        Assert.Equal("Actualizar", v.Button1.Text)
        Assert.True(v.Button3.Enabled)
        Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
            v.Button3.PerformClick()
        End Using
        Assert.Equal("ELIMINADO", CStr(Entorno.Empresa("select estado from egresocab where refegreso=@p0", numero)))
        Assert.Equal(100.0, Stock())
    End Sub

    ' J52 + J53 + J91: Ventas → Notas de credito; F1 on the invoice number lists the sales
    ' (FrmListaGrillaNC), the chosen one loads its lines, Guardar writes the credit note and
    ' returns the stock.
    <Fact>
    Public Sub NotaDeCreditoConFacturaElegidaConF1SeGuarda()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim factura = Vender(v, "4")
        Assert.Equal(96.0, Stock())
        Entorno.Menu().NotasDeCreditoAFacturaToolStripMenuItem.PerformClick()
        Dim nc = GALLELIX.My.MyProject.Forms.FrmVentaNC
        nc.Button4.PerformClick()
        Dim numero = nc.txtnumero.Text
        Using d As New Dialogos(Elegir(factura))
            Tecla(nc.txtnumfactura, Keys.F1)
            Console.WriteLine("NC: " & String.Join(" || ", d.Textos))
        End Using
        Assert.Equal(factura, nc.txtnumfactura.Text)
        Assert.Equal(Prod, nc.g.get_TextMatrix(1, 1))
        Console.WriteLine("G: " & nc.g.get_TextMatrix(1, 3) & " total " & nc.txttotal.Text)
        Using d As New Dialogos()
            nc.Button1.PerformClick()
            Console.WriteLine("NC2: " & String.Join(" || ", d.Textos))
        End Using
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from notacreditocab where refegreso=@p0 and nfactura=@p1", numero, factura)))
        Assert.Equal(100.0, Stock())
    End Sub
End Class
