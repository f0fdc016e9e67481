Imports GALLELIX

' SRI jobs (ATS review and correction, branch merge), from the menu of a real login
' (Entorno.Menu). Rows of their own: supplier 0999600003 and its purchase of July 2024.
Public Class SRITests
    Private Const Ruc As String = "0999600003"

    Private Shared Function Abrir() As FrmCompraModificaSRI
        Entorno.Menu().ModificarDatosDeComprasToolStripMenuItem.PerformClick()
        Return Application.OpenForms.OfType(Of FrmCompraModificaSRI)().First()
    End Function

    ' A credit purchase of July 2024 with its SRI data, made in Compras › Factura as ComprasTests
    ' does (invoice 001-001-0000969, authorization 1234567890, sustento 01, withholding 312 at 1%,
    ' 30% of the VAT withheld); the supplier's earlier ones are removed first. Its number.
    Private Shared Function Compra() As Long
        Entorno.Menu()
        If CLng(Entorno.Empresa("select count(*) from proveedores where ruc=@p0", Ruc)) = 0 Then Entorno.NuevoProveedor(Ruc, "PROVEEDOR SRI")
        Entorno.Empresa("delete from ingresocab where proveedor=@p0", Ruc)
        ' Purchases that other classes insert without an emission point (no screen saves one so)
        ' would stop Guardar, which compares the newest purchase's with its own.
        Entorno.Empresa("delete from ingresocab where serieret is null")
        Return ComprasTests.CompraGuardada("0000969", #7/5/2024#, 30, Ruc)
    End Function

    Private Shared Function Cargar() As FrmCompraModificaSRI
        Dim f = Abrir()
        f.DTFECHA.Value = #7/15/2024#
        f.cmbtipodoc.Text = "FACTURA"
        Using d As New Dialogos(ContabilidadTests.Elegir("PROVEEDOR SRI"))
            Manejar(f, "txtproveedor_KeyDown", f.txtproveedor, New KeyEventArgs(Keys.F1))
        End Using
        Assert.Equal(Ruc, f.txtproveedor.Text)
        f.Button1.PerformClick()
        Return f
    End Function

    Private Shared Function Fila(f As FrmCompraModificaSRI, i As Integer) As String
        Return String.Join("|", Enumerable.Range(0, f.G.Cols).Select(Function(c) f.G.get_TextMatrix(i, c)))
    End Function

    ' The month's invoices of the supplier picked with F1, with their ATS data; "Ventas"
    ' lists the month's totals per customer and marks a wrong RUC.
    <Fact>
    Public Sub Presenta_las_compras_del_mes_y_las_ventas_por_cliente()
        Dim numero = Compra()
        Entorno.NuevoCliente("0999600004", "CLIENTE SRI")
        Dim venta = VentasTests.FacturaA("0999600004", #7/6/2024#)
        Dim f = Cargar()
        Assert.Equal(2, f.G.Rows)
        Assert.StartsWith(numero & "|001-001-0000969|", Fila(f, 1))
        Assert.EndsWith("|" & Ruc & "|PROVEEDOR SRI|10|1|30|1234567890|312|", Fila(f, 1).Substring(0, Fila(f, 1).IndexOf("|312|") + 5))
        Assert.EndsWith("|01|1234567890|B||", Fila(f, 1))
        f.txtproveedor.Text = ""
        f.chkventas.Checked = True
        f.Button1.PerformClick()
        Dim ventas = Enumerable.Range(1, f.G.Rows - 1).Select(Function(i) Fila(f, i)).ToList()
        Assert.Contains("0999600004|CLIENTE SRI|CEDULA|10|0|1.2|CEDULA/RUC  INCORRECTO", ventas)
        Assert.False(f.Button2.Enabled)
        f.Close()
        Entorno.Empresa("delete from egresocab where refegreso=@p0", venta)
    End Sub

    ' Editing the SRI cells: double click types a value, F4 pastes the value the cell had,
    ' Delete clears, typing appends, F1 lists the withholding and support codes.
    <Fact>
    Public Sub Edita_los_campos_sri_en_la_grilla()
        Compra()
        Dim f = Cargar()
        f.G.Row = 1
        f.G.Col = 8
        Using d As New Dialogos(Dialogos.Escribir("1111111111"))
            Manejar(f, "G_DblClick", f.G, EventArgs.Empty)
        End Using
        Assert.Equal("1111111111", f.G.get_TextMatrix(1, 8))
        f.G.Col = 15
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Tecla(f.G, Keys.F4)
            Assert.Contains(d.Textos, Function(t) t.Contains("Pegar contenido 1234567890"))
        End Using
        Assert.Equal("1234567890", f.G.get_TextMatrix(1, 15))
        f.G.Col = 1
        Tecla(f.G, Keys.Delete)
        ContabilidadTests.Teclear(f.G, "001-002-0000970")
        Assert.Equal("001-002-0000970", f.G.get_TextMatrix(1, 1))
        f.G.Col = 5
        ContabilidadTests.Teclear(f.G, "9")
        Assert.Equal("10", f.G.get_TextMatrix(1, 5))
        f.G.Col = 9
        Using d As New Dialogos(ContabilidadTests.Elegir("PREDOMINA LA MANO DE OBRA"))
            Tecla(f.G, Keys.F1)
        End Using
        Assert.Equal("307", f.G.get_TextMatrix(1, 9))
        f.G.Col = 12
        Using d As New Dialogos(ContabilidadTests.Elegir("INVENTARIO - CREDITO TRIBUTARIO"))
            Tecla(f.G, Keys.F1)
        End Using
        Assert.Equal("06", f.G.get_TextMatrix(1, 12))
        f.Close()
    End Sub

    ' The corrected data is saved for every row; an invoice number out of the
    ' 000-000-0000000 format stops the save before anything is written.
    <Fact>
    Public Sub Guarda_los_datos_sri_corregidos()
        Dim numero = Compra()
        Dim f = Cargar()
        f.G.set_TextMatrix(1, 1, "0010020000970")
        f.G.set_TextMatrix(1, 8, "2222222222")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button2.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("El formato de Factura es 000-000-0000000"))
        End Using
        Assert.Equal("1234567890", CStr(Entorno.Empresa("select numeroautorizacion from ingresocab where refingreso=@p0", numero)))
        f.G.set_TextMatrix(1, 1, "001-002-0000970")
        f.G.set_TextMatrix(1, 9, "307")
        f.G.set_TextMatrix(1, 12, "06")
        f.G.set_TextMatrix(1, 14, "S")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button2.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Cambios guardados con exito"))
        End Using
        Assert.Equal("001-002-0000970|2222222222|307|06|S", CStr(Entorno.Empresa("select concat(facturaproveedor,'|',numeroautorizacion,'|',codigoretencion,'|',codigosustento,'|',bienoservicio) from ingresocab where refingreso=@p0", numero)))
        f.Close()
    End Sub

    ' Saving the corrected data of a supplier's credit note (NCREDITO, notadebitocab), made in Compras › Notas de
    ' crédito: its expiry month shows as the note keeps it (MM/yyyy), and the corrected
    ' authorization and expiry are saved to the note and shown when the month is loaded again.
    <Fact>
    Public Sub Guarda_los_datos_sri_de_una_nota_de_credito()
        Dim numero As Long
        ComprasTests.NotaDeCredito(numero).Close()
        Dim f = Abrir()
        f.cmbtipodoc.Text = "NCREDITO"
        f.Button1.PerformClick()
        Dim i = Enumerable.Range(1, f.G.Rows - 1).Single(Function(r) f.G.get_TextMatrix(r, 0) = CStr(numero))
        Assert.Equal(Format(Now, "MM/yyyy"), f.G.get_TextMatrix(i, 10))
        f.G.set_TextMatrix(i, 8, "3333333333")
        f.G.set_TextMatrix(i, 10, "12/2030")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button2.PerformClick()
        End Using
        f.Button1.PerformClick()
        i = Enumerable.Range(1, f.G.Rows - 1).Single(Function(r) f.G.get_TextMatrix(r, 0) = CStr(numero))
        Assert.Equal("3333333333|12/2030", f.G.get_TextMatrix(i, 8) & "|" & f.G.get_TextMatrix(i, 10))
        Assert.Equal("12/2030", CStr(Entorno.Empresa("select fechacaduca from notadebitocab where refingreso=@p0", numero)))
        f.Close()
    End Sub

    ' The electronic withholdings' authorizations in generados go to the month's purchases
    ' with the same withholding number.
    <Fact>
    Public Sub Copia_las_autorizaciones_de_retenciones_electronicas()
        Dim numero = Compra()
        Dim retencion = CStr(Entorno.Empresa("select numeroretencion from ingresocab where refingreso=@p0", numero))
        Entorno.Empresa("delete from generados where factura=@p0", retencion)
        ' generados is written by the outside electronic-invoicing program, no screen of this one.
        Entorno.Empresa("insert into generados(factura,numeroautoriza,tipodoc) values(@p0,'AUT969001','RETENCION')", retencion)
        Dim f = Abrir()
        f.DTFECHA.Value = #7/15/2024#
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Manejar(f, "Button3_Click", f.Button3, EventArgs.Empty)
        End Using
        Assert.Equal("AUT969001", CStr(Entorno.Empresa("select numeroautorizacionretencion from ingresocab where refingreso=@p0", numero)))
        f.Close()
        Entorno.Empresa("delete from generados where factura=@p0", retencion)
    End Sub
    ' Two branches' sales and customers are merged into the joint company (directory 99):
    ' the second branch's sales keep their number with a trailing 0, a customer of both is kept
    ' once; the same branch twice is refused. The branches and the joint company (typed directory
    ' 99) are made in Empresa › Crear and the branches' sales and customers in a session of each (VentaEnSucursal).
    <Fact>
    Public Sub Une_los_datos_de_dos_sucursales_para_el_sri()
        Entorno.Menu()
        Entorno.Sql("GALLELIX", "delete from empresas where nombre in ('SUCURSAL 96','SUCURSAL 97') or directorio='99'")
        Entorno.NuevaEmpresa("SRI UNIDAS", "99")
        Dim directorios As New List(Of String), ventas As New List(Of String)
        For Each b In {"SUCURSAL 96", "SUCURSAL 97"}
            directorios.Add(Entorno.NuevaEmpresa(b))
            ventas.Add(MenuTests.EnHijo("SRITests." & NameOf(VentaEnSucursal), New Dictionary(Of String, String) From {{"SRI_SUCURSAL", b}}))
        Next
        Entorno.Menu().ToolStripMenuItem25.PerformClick()
        Dim f = Application.OpenForms.OfType(Of FrmSRIunirempresas)().First()
        Assert.Contains("SUCURSAL 97", f.cmblocal2.Items.Cast(Of String)())
        f.cmblocal1.Text = "SUCURSAL 96"
        f.cmblocal2.Text = "SUCURSAL 96"
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Tiene que escoger diferente empresa"))
        End Using
        f.cmblocal2.Text = "SUCURSAL 97"
        f.chkcontable.Checked = False
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Datos Unidos de sri"))
        End Using
        Assert.Equal("0999600006,1715551238", CStr(Entorno.Sql("GALLELIX99", "select group_concat(ruc order by ruc) from clientes")))
        Assert.Equal(ventas(0) & "," & ventas(1) & "0", CStr(Entorno.Sql("GALLELIX99", "select group_concat(refegreso order by refegreso) from egresocab")))
        f.Close()
        Entorno.Sql("GALLELIX", "delete from empresas where directorio in (@p0,@p1,'99')", directorios(0), directorios(1))
    End Sub

    ' In a child process (for the branch merge): logs in to the branch SRI_SUCURSAL as the user does and sells
    ' there one invoice to the sales tests' customer (VentasTests.FacturaA); SUCURSAL 97 also gets
    ' customer 0999600006. Writes the invoice's number to its file.
    <HijoDelMenu>
    Public Sub VentaEnSucursal()
        Dim sucursal = Environment.GetEnvironmentVariable("SRI_SUCURSAL")
        Entorno.Preparar()
        Using d As New Dialogos()
            Dim login As New MdlEmpresaSelecc
            login.Show()
            login.lstempresas.SelectedItem = sucursal
            login.cmbusuarios.Text = "USUARIO"
            login.Button1.PerformClick()
        End Using
        If sucursal = "SUCURSAL 97" Then Entorno.NuevoCliente("0999600006", "CLIENTE DOS")
        File.WriteAllText("SRITests." & NameOf(VentaEnSucursal) & ".txt", VentasTests.FacturaA(fecha:=#8/1/2024#))
    End Sub
End Class
