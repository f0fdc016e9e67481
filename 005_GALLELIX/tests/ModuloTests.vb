Imports System.Reflection

' Rules of Mdlprincipal's general procedures that the jobs rest on. The database tests use the
' company database of the shared login (Entorno.Menu: GALLELIX001 on the MariaDB stand-in).
Public Class ModuloTests
    ' Mdlprincipal is a Friend module of GALLELIX: reached through reflection.
    Private Shared ReadOnly Modulo As Type = GetType(FrmListaGrilla).Assembly.GetType("GALLELIX.Mdlprincipal")

    ''' <summary>
    ''' Looks up a public static method of Mdlprincipal by name, ignoring case, and invokes it with
    ''' the given arguments. If no method has that name, GetMethod gives Nothing and the Invoke call
    ''' throws NullReferenceException.
    ''' </summary>
    Private Shared Function M(nombre As String, ParamArray argumentos() As Object) As Object
        Return Modulo.GetMethod(nombre, BindingFlags.Public Or BindingFlags.Static Or BindingFlags.IgnoreCase).Invoke(Nothing, argumentos)
    End Function

    ''' <summary>
    ''' Reads and writes Mdlprincipal's public static fields by name. A value set through G is
    ''' therefore shared state, seen by every later call in the same test process.
    ''' </summary>
    Private Shared Property G(nombre As String) As Object
        Get
            Return Modulo.GetField(nombre, BindingFlags.Public Or BindingFlags.Static Or BindingFlags.IgnoreCase).GetValue(Nothing)
        End Get
        Set(valor As Object)
            Modulo.GetField(nombre, BindingFlags.Public Or BindingFlags.Static Or BindingFlags.IgnoreCase).SetValue(Nothing, valor)
        End Set
    End Property

    Private Shared Function Ctl(f As Control, nombre As String) As Control
        ' First throws InvalidOperationException when no control of the form has that name.
        Return Dialogos.Controles(f).First(Function(c) c.Name = nombre)
    End Function

    ' The company database as the program opens it after the login (Entorno.Menu).
    Private Shared Function Empresa() As ADODB.Connection
        ' The login must run first, so that the connection fields read below are filled.
        Entorno.Menu()
        Dim cn As New ADODB.Connection
        ' The connection string is the three module fields joined in this order.
        cn.Open(G("NombreCONEXION") & G("NombreBD") & G("contraseñabd"))
        ' The caller owns the open connection and must close it.
        Return cn
    End Function

    <Fact>
    Public Sub ValidaCIRuc_acepta_cedula_y_ruc_validos_y_rechaza_digito_verificador_errado()
        ' natural (modulo 10), sociedad privada (3er digito 9) y entidad publica (6), modulo 11
        For Each valido In {"1710034065", "1710034065001", "1790000001001", "1600000150001"}
            ' ValidaCIRuc is read as a flag where 1 means accepted. VerificaCedula2 gets only the
            ' first ten characters, so each RUC also checks its leading ten digits.
            Assert.Equal(1, CInt(M("ValidaCIRuc", valido)))
            Assert.True(CBool(M("VerificaCedula2", Mid(valido, 1, 10))))
        Next
        ' Wrong check digits, a thirteen-digit number ending 000, a number starting 25 and a
        ' nine-digit number must each give 0.
        For Each errado In {"1710034066", "1790000002001", "1600000160001", "1710034065000", "2510034065", "171003406"}
            Assert.Equal(0, CInt(M("ValidaCIRuc", errado)))
        Next
        Assert.False(CBool(M("VerificaCedula2", "1710034066")))
    End Sub

    <Fact>
    Public Sub EncerarPuntoemision_rellena_con_ceros()
        ' The number is padded on the left with zeros to the given width: 25 at width 7 gives
        ' 0000025, and the string "125" at width 9 works the same.
        Assert.Equal("001-001-0000025", "001-001-" & CStr(M("EncerarPuntoemision", 25L, 7)))
        Assert.Equal("000000125", CStr(M("EncerarPuntoemision", "125", 9)))
        Assert.Equal("007", CStr(M("EncerarCodigoProd", 7, 3)))
    End Sub

    <Fact>
    Public Sub Transformar_escribe_el_valor_en_letras()
        Assert.Equal("MIL DOSCIENTOS TREINTA Y CUATRO CON 56/100 DOLARES", CStr(M("Transformar", 1234.56)))
        ' Cents always show as two digits over 100: 21500.05 gives 05/100, and a whole amount
        ' gives 00/100.
        Assert.Equal("VEINTIUN MIL QUINIENTOS CON 05/100 DOLARES", CStr(M("Transformar", 21500.05)))
        Assert.Equal("CIEN CON 00/100 DOLARES", CStr(M("Transformar", 100.0)))
    End Sub

    <Fact>
    Public Sub PresentarLista_con_escape_no_devuelve_nada()
        ' The connection is opened and closed only so that the login has run before PresentarLista
        ' queries.
        Dim cn = Empresa()
        cn.Close()
        ' The dialog handler reaches the list form's text1 key handler through reflection and
        ' sends it Escape.
        Using d As New Dialogos(Dialogos.Con(Sub(f) f.GetType().GetMethod("text1_KeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Ctl(f, "text1"), New KeyEventArgs(Keys.Escape)})))
            M("PresentarLista", "select 'X1','UNO' from cuentas", "CODIGO |  DESCRIPCION ", "", "", New Object() {})
        End Using
        ' Escape leaves CodigoSeleccionado empty even though the query returns a row.
        Assert.Equal("", CStr(G("CodigoSeleccionado")))
    End Sub

    ' A sale's journal (CV- + number, saved from Ventas → Factura) is found, and being balanced
    ' reads 0 in VerAsientoCuadre.
    <Fact>
    Public Sub VerAsientoCompraVenta_encuentra_el_diario_y_VerAsientoCuadre_su_descuadre()
        ' A sale is saved through the Ventas tests, and its journal is the highest diario whose
        ' reference is CV- plus the sale number.
        Dim numero = VentasTests.FacturaA()
        Dim diario = CLng(Entorno.Empresa("select max(diario) from transacciones where referencia=@p0", "CV-" & numero))
        Dim cn = Empresa()
            ' Journal 99002 is cleared first, so that a rerun still finds one line only.
            cn.Execute("delete from transacciones where diario=99002")
            ' An unbalanced purchase entry, which no screen saves.
            cn.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('1.1.01','CAJA',99002,1,'COMPRA','CC-99002','ING',1,-50.25,'2024-01-15','REGISTRO',1,1,'PRUEBA')")
        cn.Close()
        Assert.Equal(diario, CLng(M("VerAsientoCompraVenta", "CV-", numero)))
        ' A prefix with no matching journal gives 0.
        Assert.Equal(0L, CLng(M("VerAsientoCompraVenta", "CVNV-", numero)))
        Assert.Equal(0.0, CDbl(M("VerAsientoCuadre", diario)))
        ' The single -50.25 line has no counterpart, so the imbalance read back is -50.25 itself.
        Assert.Equal(-50.25, CDbl(M("VerAsientoCuadre", M("VerAsientoCompraVenta", "CC-", "99002"))))
    End Sub

    ' The month of each movement account is its journal sum, rolled up into the summary accounts:
    ' journal vouchers of March 2023 (40 and -15.5 on one account, 7 on another) and March 2022.
    <Fact>
    Public Sub ActualizarLaContabilidad_suma_el_mes_y_lo_pasa_al_nivel_superior()
        Entorno.Menu()
        Dim referencias = {ContabilidadTests.Diario(#3/10/2023#, "2.01.07.04.01|DECIMO TERCER SUELDO POR PAGAR|40||", "1.01.01.01|CAJA||40|"),
                           ContabilidadTests.Diario(#3/20/2023#, "1.01.01.01|CAJA|15.5||", "2.01.07.04.01|DECIMO TERCER SUELDO POR PAGAR||15.5|"),
                           ContabilidadTests.Diario(#3/21/2023#, "2.01.07.04.02|DECIMO CUARTO SUELDO POR PAGAR|7||", "1.01.01.01|CAJA||7|"),
                           ContabilidadTests.Diario(#3/21/2022#, "2.01.07.04.02|DECIMO CUARTO SUELDO POR PAGAR|1000||", "1.01.01.01|CAJA||1000|")}
        Try
            ' Only year 2023, month 3 is updated, so the March 2022 voucher must not count.
            M("ActualizarLaContabilidad", 2023, 3)
            Dim cn = Empresa()
            Dim rs As New ADODB.Recordset
            rs.Open("select cuenta,marzo,saldosfinal from cuentas where cuenta in ('2.01.07.04','2.01.07.04.01','2.01.07.04.02') order by cuenta", cn)
            Assert.Equal(31.5, CDbl(rs.Fields("marzo").Value))
            rs.MoveNext()
            ' On 2.01.07.04.01, 40 on one side and 15.5 on the other net to 24.5, which
            ' saldosfinal also holds.
            Assert.Equal(24.5, CDbl(rs.Fields("marzo").Value))
            Assert.Equal(24.5, CDbl(rs.Fields("saldosfinal").Value))
            rs.MoveNext()
            ' On 2.01.07.04.02, only the 7 of 2023 counts; the 1000 of March 2022 is left out.
            Assert.Equal(7.0, CDbl(rs.Fields("marzo").Value))
            rs.Close()
            cn.Close()
        Finally
            ' The vouchers are removed even when an assertion fails.
            ContabilidadTests.Borrar(referencias)
        End Try
    End Sub

    ' A modified cash entry replaces the earlier one: only the latest counts in the day's total.
    <Fact>
    Public Sub RegistrarCaja_el_movimiento_modificado_reemplaza_al_anterior()
        Dim cn = Empresa()
            ' Rows left by earlier runs are removed, so the sum counts this run only.
            cn.Execute("delete from caja where referencia='CAJA-PRUEBA'")
        cn.Close()
        M("RegistrarCaja", "001", #2/1/2024#, Str(10), "CAJA-PRUEBA", "VENTA", 30.0, 0.0, "REGISTRO", 30.0, 0.0)
        M("RegistrarCaja", "001", #2/1/2024#, Str(11), "CAJA-PRUEBA", "VENTA", 45.0, 0.0, "MODIFICADO", 40.0, 5.0)
        cn = Empresa()
            Dim rs As New ADODB.Recordset
            rs.Open("select sum(ingreso) as t, count(*) as n from caja where referencia='CAJA-PRUEBA' and estado<>'ELIMINADO'", cn)
            ' A total of 75 (30 + 45) would mean the first entry still counted; only the modified
            ' 45 may remain outside ELIMINADO rows.
            Assert.Equal(45.0, CDbl(rs.Fields("t").Value))
            Assert.Equal(1, CInt(rs.Fields("n").Value))
            rs.Close()
        cn.Close()
    End Sub
End Class
