Imports MySqlConnector
Imports GALLELIX

' Purchases, customers, settings and vouchers through their forms, against company DB
' GALLELIX001 (005_GALLELIX/db/crear.sh) on the private MariaDB (stubs/db/start.sh).
Public Class ComprasTests
    Private Const Ruc As String = "1710034065"
    Private Const RucProveedor As String = "1790011674001"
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

    ' What the company selection leaves set for company 001 on the SQL branch, plus two accounts.
    Private Shared Sub Sesion()
        Mdlprincipal.Main()
        NombreCONEXION = "Provider=MSDataShape;DSN=GALLELIX001;uid=;pwd="
        NombreBD = "" : NombreBDCON = "" : NombreBDKAR = ""
        DIRECTORIOACTUAL = "001" : EMPRESAACTUAL = "PRUEBAS"
        usuario = "ADMIN" : TIPOUSUARIO = "ADMINISTRADOR" : tipoversion = "COMPLETA"
        CODIGOBODEGA = "1" : FACELETRONICA = 0
        Sql("delete from cuentas where cuenta in ('1.01.01','2.01.01')")
        Sql("insert into cuentas(cuenta,nombrecuenta,tipo) values('1.01.01','CAJA','M'),('2.01.01','PROVEEDORES','M')")
    End Sub

    <Fact>
    Public Sub ClienteSeGuardaDesdeElFormulario()
        Sesion()
        Sql("delete from clientes where ruc=@p0", Ruc)
        Dim f As New FrmCliNuevo()
        f.Show()
        f.txtci.Text = Ruc
        f.txtnombre.Text = "CLIENTE COMPRAS"
        f.txtcuentacontable.Text = "1.01.01"
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro guardado"))
        End Using
        Assert.Equal("CLIENTE COMPRAS", CStr(Sql("select nombre from clientes where ruc=@p0", Ruc)))
        Assert.Equal("", f.txtci.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub CuentaInexistenteNoGuardaLasCuentasDeCompras()
        Sesion()
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CCOMPRASCUENTA", "1.01.01")
        Dim f As New FrmHerrParam()
        f.Show()
        f.txtctaiva.Text = "9.99.99"
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("9.99.99"))
        End Using
        Assert.Equal("1.01.01", GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCOMPRASCUENTA", ""))
        f.txtctaiva.Text = "2.01.01"
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        Assert.Equal("2.01.01", GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCOMPRASCUENTA", ""))
        f.Close()
    End Sub

    <Fact>
    Public Sub ComprobanteDeIngresoSeGuardaConSuAsiento()
        Sesion()
        Dim f As New FrmContaCompr()
        f.Show()
        Dim numero = CLng(Val(f.lblnumero.Text))
        f.txtconcepto.Text = "COBRO PRUEBA"
        f.g.Rows = 3
        For c = 0 To 3
            f.g.set_TextMatrix(1, c, {"1.01.01", "CAJA", "25", ""}(c))
            f.g.set_TextMatrix(2, c, {"2.01.01", "PROVEEDORES", "", "25"}(c))
        Next
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        Assert.Equal("COBRO PRUEBA", CStr(Sql("select concepto from comprobanteingc where documento=@p0", numero)))
        Assert.Equal(0.0, CDbl(Sql("select sum(valor) from transacciones where referencia=@p0", "CI-" & numero)))
        Assert.Equal(2L, CLng(Sql("select count(*) from transacciones where referencia=@p0", "CI-" & numero)))
        f.Close()
    End Sub

    <Fact>
    Public Sub AsientoDescuadradoNoGuardaElComprobante()
        Sesion()
        Dim f As New FrmContaCompr()
        f.Show()
        Dim numero = CLng(Val(f.lblnumero.Text))
        f.txtconcepto.Text = "DESCUADRADO"
        f.g.set_TextMatrix(1, 0, "1.01.01")
        f.g.set_TextMatrix(1, 2, "10")
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("descuadrado"))
        End Using
        Assert.Equal(0L, CLng(Sql("select count(*) from comprobanteingc where documento=@p0", numero)))
        f.Close()
    End Sub

    <Fact>
    Public Sub CompraSeGuardaDesdeElFormulario()
        Sesion()
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CCOMPRASCUENTA", "1.01.01")
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CPROVLOCCUENTA", "2.01.01")
        Sql("delete from proveedores where ruc=@p0", RucProveedor)
        Sql("insert into proveedores(ruc,nombre,direccion,telefono,numeroautorizacion,codigoretencion,imprenta,impiva,fechacaduca) values(@p0,'PROVEEDOR PRUEBA','QUITO','022000000','1234567890','',0,0,'12/2030')", RucProveedor)
        Sql("delete from productos where codigo='P1'")
        Sql("insert into productos(codigo,cbodega,descripcion,costo,precio,stock,conosiniva,eti1,unid1) values('P1','1','PRODUCTO UNO',5,10,100,'*','UNID',1)")
        Dim f As New FrmCompraNuevo1()
        f.Show()
        Assert.Equal("FACTURA", f.cmbtipodoc.Text)
        Dim numero = f.txtnumero.Text
        f.txtruc.Text = RucProveedor
        f.PresentarProv()
        Assert.Equal("PROVEEDOR PRUEBA", f.txtnombre.Text)
        f.txtnum1.Text = "001" : f.txtnum2.Text = "001" : f.txtnum3.Text = "123"
        f.cmbtipopago.Text = "CREDITO"
        For c = 0 To 9
            f.g.set_TextMatrix(1, c, {"1", "P1", "PRODUCTO UNO", "2", "5", "10", "100", "*", "UNID", "1"}(c))
        Next
        f.Totales()
        f.txtcredito.Text = f.txttotal.Text
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        Assert.Equal(1L, CLng(Sql("select count(*) from ingresocab where refingreso=@p0 and proveedor=@p1", Val(numero), RucProveedor)))
        Assert.NotEqual(numero, f.txtnumero.Text)
        f.Close()
    End Sub
End Class
