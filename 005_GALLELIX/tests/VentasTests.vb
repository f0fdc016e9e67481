Imports MySqlConnector
Imports GALLELIX

' Sales documents through their forms: a sale (FrmVentaNuevo), a sales credit note (FrmVentaNC)
' and a sales debit note (FrmVentaND), each saved with its Guardar button against company DB
' GALLELIX001 (005_GALLELIX/db/crear.sh) on the private MariaDB (stubs/db/start.sh).
Public Class VentasTests
    Private Const Ruc As String = "1710034065"
    Private Shared ReadOnly Puerto As String = If(Environment.GetEnvironmentVariable("DB_PORT"), "3307")

    Shared Sub New()
        Dim raiz = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", ".."))
        While Not File.Exists(Path.Combine(raiz, "stubs", "db", "start.sh")) AndAlso Path.GetDirectoryName(raiz) IsNot Nothing
            raiz = Path.GetDirectoryName(raiz)
        End While
        For Each guion In {"stubs/db/start.sh", "005_GALLELIX/db/crear.sh"}
            Using p = Process.Start(New ProcessStartInfo("bash", Path.Combine(raiz, guion)) With {.UseShellExecute = False, .WorkingDirectory = raiz})
                p.WaitForExit()
            End Using
        Next
    End Sub

    Private Shared Function Sql(texto As String, ParamArray valores() As Object) As Object
        Using cn As New MySqlConnection($"Server=127.0.0.1;Port={Puerto};User ID=root;Database=GALLELIX001")
            cn.Open()
            Using cmd As New MySqlCommand(texto, cn)
                For i = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' What the company selection leaves set for company 001 on the SQL branch.
    Private Shared Sub Sesion()
        Mdlprincipal.Main()
        NombreCONEXION = "Provider=MSDataShape;DSN=GALLELIX001;uid=;pwd="
        NombreBD = "" : NombreBDCON = "" : NombreBDKAR = ""
        DIRECTORIOACTUAL = "001" : EMPRESAACTUAL = "PRUEBAS"
        usuario = "ADMIN" : TIPOUSUARIO = "ADMINISTRADOR"
        CODIGOBODEGA = "1" : FACELETRONICA = 0 : asientocosto = 0
        SaveSetting("GALLELIX", "DATOSBASICOS", "FIVA", "12")
        SaveSetting("GALLELIX", "DATOS FACTURA" & EMPRESAACTUAL, "VERIFICADOR GRABADO", "BIEN")
        Sql("delete from bodegas where codigo='1'")
        Sql("insert into bodegas(codigo,descripcion) values('1','MATRIZ')")
        Sql("delete from productos where codigo='P1'")
        Sql("insert into productos(codigo,cbodega,descripcion,costo,precio,preciom,precio3,stock,minimo,conosiniva,eti1,unid1) values('P1','1','PRODUCTO UNO',5,11.2,10,9,100,0,'*','UNID',1)")
        Sql("delete from clientes where ruc=@p0", Ruc)
        Sql("insert into clientes(ruc,nombre,direccion,telefono,plazocliente,descuentoporc,imprenta,impiva,cupomaximocredito) values(@p0,'CLIENTE PRUEBA','QUITO','022000000',0,0,0,0,0)", Ruc)
        Sql("delete from tipospagosSRI")
        Sql("insert into tipospagosSRI(codigo,descripcion) values('01','SIN UTILIZACION DEL SISTEMA FINANCIERO')")
        Sql("update puntoemision set autorizacion='1234567890'")
    End Sub

    Private Shared Sub Factura(numero As String, total As Double)
        Sql("delete from egresocab where refegreso=@p0", numero)
        Sql("delete from egresodet where refegreso=@p0", numero)
        Sql("delete from clientecuenta where factura=@p0", numero)
        Sql("insert into egresocab(refegreso,fecha,cliente,descripcion,estado,descuento,transporte,iva,contado,credito,cheque,ttotal,bodegac,retencionimpuesto,retencioniva) values(@p0,CURDATE(),@p1,'VENTA','REGISTRO',0,0,12,0,@p2,0,@p2,'1',0,0)", numero, Ruc, total)
        Sql("insert into egresodet(refegreso,codigo,cantidad,costo,precio,bodegas,conosiniva,eti,unid,descripcionp) values(@p0,'P1',5,5,10,'1','*','UNID',1,'PRODUCTO UNO')", numero)
        Sql("insert into clientecuenta(cliente,fecha,factura,tipopago,descripcion,documento,debe,paga,saldo,valornc) values(@p0,CURDATE(),@p1,'CREDITO','FACTURA',@p1,@p2,0,@p2,0)", Ruc, numero, total)
    End Sub

    <Fact>
    Public Sub NuevaVentaSeGuardaDesdeElFormulario()
        Sesion()
        Dim f As New FrmVentaNuevo()
        f.Show()
        Assert.Equal("FACTURA", f.cmbtipodoc.Text)
        Dim numero = f.txtnumero.Text
        Assert.StartsWith("001-001-", numero)
        f.txtruc.Text = Ruc
        f.PresentarCli()
        Assert.Equal("CLIENTE PRUEBA", f.txtnombre.Text)
        f.g.Row = 1
        f.g.set_TextMatrix(1, 1, "P1")
        f.PresentarProd()
        Assert.Equal("10", f.g.get_TextMatrix(1, 4))
        f.g.set_TextMatrix(1, 3, "2")
        f.Totales()
        Assert.Equal(22.4, Val(f.txttotal.Text))
        f.grillatipopagosri.set_TextMatrix(1, 2, f.txttotal.Text)
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        Assert.Equal(1L, CLng(Sql("select count(*) from egresocab where refegreso=@p0 and cliente=@p1", numero, Ruc)))
        Assert.Equal(98.0, CDbl(Sql("select stock from productos where codigo='P1' and cbodega='1'")))
        Assert.NotEqual(numero, f.txtnumero.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub NotaDeCreditoDeVentaDevuelveStockYBajaLaDeuda()
        Sesion()
        Factura("001-001-0000901", 56)
        Dim f As New FrmVentaNC()
        f.Show()
        Dim numero = f.txtnumero.Text
        f.txtnumfactura.Text = "001-001-0000901"
        f.txtruc.Text = Ruc
        f.PresentarCli()
        f.cmbtipopago.Text = "CREDITO"
        f.g.Enabled = True
        For c = 0 To 9
            f.g.set_TextMatrix(1, c, {"1", "P1", "PRODUCTO UNO", "1", "10", "", "5", "*", "UNID", "1"}(c))
        Next
        f.Totales()
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        Assert.Equal(1L, CLng(Sql("select count(*) from notacreditocab where refegreso=@p0 and nfactura='001-001-0000901'", numero)))
        Assert.Equal(101.0, CDbl(Sql("select stock from productos where codigo='P1' and cbodega='1'")))
        Assert.Equal(44.8, Math.Round(CDbl(Sql("select debe from clientecuenta where factura='001-001-0000901' and descripcion='FACTURA'")), 2))
        f.Close()
    End Sub

    <Fact>
    Public Sub NotaDeCreditoAConsumidorFinalSeRechaza()
        Sesion()
        Dim f As New FrmVentaNC()
        f.Show()
        Dim numero = f.txtnumero.Text
        f.txtruc.Text = "9999999999999"
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("consumidor final"))
        End Using
        Assert.Equal(0L, CLng(Sql("select count(*) from notacreditocab where refegreso=@p0", numero)))
        f.Close()
    End Sub

    <Fact>
    Public Sub NotaDeDebitoDeVentaSubeLaDeudaDeLaFactura()
        Sesion()
        Factura("001-001-0000902", 56)
        Dim f As New FrmVentaND()
        f.Show()
        Dim numero = f.txtnumero.Text
        Assert.StartsWith("001-001-", numero)
        f.txtnumfactura.Text = "001-001-0000902"
        f.txtruc.Text = Ruc
        f.PresentarCli()
        Assert.Equal("QUITO", f.txtdir.Text)
        f.cmbtipopago.Text = "CREDITO"
        f.g.Enabled = True
        For c = 0 To 9
            f.g.set_TextMatrix(1, c, {"1", "P1", "PRODUCTO UNO", "1", "10", "", "100", "*", "UNID", "1"}(c))
        Next
        f.Totales()
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        Assert.Equal(1L, CLng(Sql("select count(*) from notacreditondcab where refegreso=@p0 and nfactura='001-001-0000902'", numero)))
        Assert.Equal(67.2, Math.Round(CDbl(Sql("select debe from clientecuenta where factura='001-001-0000902' and descripcion='FACTURA'")), 2))
        f.PresentarND(numero)
        Assert.False(f.Button1.Enabled)
        Assert.Equal("001-001-0000902", f.txtnumfactura.Text)
        f.Close()
    End Sub
End Class
