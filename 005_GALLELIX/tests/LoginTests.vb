Imports System.Runtime.CompilerServices

' Login through MdlEmpresaSelecc as the program joins it (Load → RegistrarNombrePC, Main, first
' company/user, BotonAceptar → mdimenu), on fresh databases of a name of their own (registry key
' DATOSBASICOS/NOMBREODBC, which Main reads), on the MariaDB stand-in.
Public Class LoginTests
    Private Shared ReadOnly Dsn As String = If(Environment.GetEnvironmentVariable("LOGIN_DSN"), "gxt" & Process.GetCurrentProcess().Id)
    Private Shared preparado As Boolean

    Private Shared Function Repo(<CallerFilePath> Optional f As String = "") As String
        Return Path.GetFullPath(Path.Combine(Path.GetDirectoryName(f), "..", ".."))
    End Function

    Private Shared Sub Bash(args As String)
        Dim p = Process.Start(New ProcessStartInfo("bash", "-c ""export GALLELIX_DB=" & Dsn & "; " & args & """") With {.UseShellExecute = False})
        p.WaitForExit()
        Assert.Equal(0, p.ExitCode)
    End Sub

    ' Fresh empty databases, and the working folder the start command prepares (the external tool
    ' PrParametros.exe under the name the program starts it by).
    Private Shared Sub Preparar()
        If preparado Then Return
        Dim r = Repo()
        Bash("bash '" & r & "/stubs/db/start.sh' && mariadb --protocol=tcp -h 127.0.0.1 -P ${DB_PORT:-3307} -u ${DB_USER:-root} -e 'drop database if exists " & Dsn & "; drop database if exists " & Dsn & "001' && bash '" & r & "/005_GALLELIX/db/crear.sh'")
        Bash("bash '" & r & "/stubs/programas/instalar.sh' '" & Environment.CurrentDirectory & "' >/dev/null")
        SaveSetting("GALLELIX", "DATOSBASICOS", "NOMBREODBC", Dsn)
        SaveSetting("GALLELIX", "USUARIO", "ACTUAL", "")
        preparado = True
    End Sub

    Private Shared Function AbrirLogin(d As Dialogos) As GALLELIX.MdlEmpresaSelecc
        Preparar()
        Dim f As New GALLELIX.MdlEmpresaSelecc
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub BasesNuevasListanNuevaEmpresaYUsuario()
        Using d As New Dialogos()
            Dim f = AbrirLogin(d)
            Assert.Contains("NUEVA EMPRESA", f.lstempresas.Items.Cast(Of Object).Select(Function(x) CStr(x)))
            Assert.Contains("USUARIO", f.cmbusuarios.Items.Cast(Of Object).Select(Function(x) CStr(x)))
            Assert.Contains(d.Textos, Function(t) t.Contains("no existen claves"))
            f.Hide()
        End Using
    End Sub

    <Fact>
    Public Sub ClaveErradaDiceClaveIncorrecta()
        Using d As New Dialogos()
            Dim f = AbrirLogin(d)
            f.lstempresas.SelectedItem = "NUEVA EMPRESA"
            f.cmbusuarios.Text = "USUARIO"
            f.txtclave.Text = "otra"
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Clave incorrecta"))
            Assert.True(f.Visible)
            f.Hide()
        End Using
    End Sub

    <Fact>
    Public Sub ClaveCorrectaAbreElMenuDeLaEmpresaYAudita()
        Using d As New Dialogos()
            Dim f = AbrirLogin(d)
            f.lstempresas.SelectedItem = "NUEVA EMPRESA"
            f.cmbusuarios.Text = "USUARIO"
            f.txtclave.Text = ""
            f.Button1.PerformClick()
            Assert.False(f.Visible)
            Assert.True(GALLELIX.My.MyProject.Forms.mdimenu.Visible)
            Assert.Contains("NUEVA EMPRESA", GALLELIX.My.MyProject.Forms.mdimenu.Text)
            Assert.Contains("NUEVA EMPRESA", GALLELIX.My.MyProject.Forms.mdimenu.tblempresa.Text)
            Assert.True(GALLELIX.My.MyProject.Forms.mdimenu.MnuVentas.DropDownItems.Count > 0)
            Dim cn As New ADODB.Connection
            cn.Open("DSN=" & Dsn)
            Dim rs As New ADODB.Recordset
            rs.Open("select * from auditoria where accion='INGRESO AL SISTEMA' and usuario='USUARIO'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            Assert.False(rs.EOF)
            rs.Close()
            cn.Close()
            GALLELIX.My.MyProject.Forms.mdimenu.Hide()
        End Using
    End Sub

    <Fact>
    Public Sub EncriptarClaveGuardaOtraFormaYNoDistingueMayusculasAlIngresar()
        Assert.NotEqual("Clave1", GALLELIX.Mdlprincipal.EncriptarClave("Clave1"))
        Assert.Equal(UCase(GALLELIX.Mdlprincipal.EncriptarClave("Clave1")), GALLELIX.Mdlprincipal.EncriptarClave("CLAVE1"))
        Assert.Equal("", GALLELIX.Mdlprincipal.EncriptarClave(""))
    End Sub
    ' J2, J3: picking a company shows its creation date and folder; picking a user shows its type.
    <Fact>
    Public Sub ElegirEmpresaYUsuarioMuestranSusDatos()
        Using d As New Dialogos()
            Dim f = AbrirLogin(d)
            f.lstempresas.SelectedIndex = -1
            f.lbldirectorio.Text = ""
            f.lstempresas.SelectedItem = "NUEVA EMPRESA"
            Assert.Equal("DIRECTORIO: 001", f.lbldirectorio.Text)
            Assert.Contains(CStr(Now.Year), f.lblfechacreacion.Text)
            f.txttipo.Text = ""
            f.cmbusuarios.SelectedIndex = -1
            f.cmbusuarios.SelectedItem = "USUARIO"
            Assert.Equal("ADMINISTRADOR", f.txttipo.Text)
            f.Hide()
        End Using
    End Sub

    ' J7: F3 asks for the support key and always clears the saved company number; only the right
    ' key starts the query tool.
    <Fact>
    Public Sub F3PideLaClaveDeSoporteYSoloConEllaAbreConsultas()
        Using d As New Dialogos(Dialogos.Escribir("otra"), Dialogos.Escribir("CLAVE_SOPORTE_AQUI"))
            Dim f = AbrirLogin(d)
            Dim f3 = Sub() f.GetType().GetMethod("MdlEmpresaSelecc_KeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f, New KeyEventArgs(Keys.F3)})
            SaveSetting("GALLELIX", "EMPRESA", "NUMEMPRESA", "001")
            Dim largo = If(File.Exists("programas.log"), File.ReadAllText("programas.log").Length, 0)
            f3()
            Assert.Equal("", GetSetting("GALLELIX", "EMPRESA", "NUMEMPRESA", "x"))
            f3()
            Assert.True(Dialogos.Esperar(Function() File.Exists("programas.log") AndAlso File.ReadAllText("programas.log").Substring(largo).Contains("PrParametros.exe|/CONSULTAS")))
            Assert.Contains("  gallelix/empresa/DIRECTACTUAL=" & vbLf, File.ReadAllText("programas.log").Substring(largo))
            Assert.Equal(1, Text.RegularExpressions.Regex.Matches(File.ReadAllText("programas.log").Substring(largo), "/CONSULTAS").Count)
            f.Hide()
        End Using
    End Sub

    ' J5, J6: leaving from the login screen audits and ends; "Crear ODBC" saves the DSN, server and
    ' database typed, starts PrParametros /CREAROBDC and ends. Both end the process, so they run in
    ' a child test process.
    <Fact>
    Public Sub SalirYCrearOdbcDesdeElIngresoTerminanElPrograma()
        Preparar()
        Dim cn As New ADODB.Connection
        cn.Open("DSN=" & Dsn)
        cn.Execute("delete from auditoria where accion='SALIR DEL SISTEMA'")
        cn.Close()
        Assert.Equal("SIGUE?no", Hijo(NameOf(SalidaDelIngreso)))
        cn.Open("DSN=" & Dsn)
        Dim rs As New ADODB.Recordset
        rs.Open("select usuario from auditoria where accion='SALIR DEL SISTEMA'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Assert.Equal("USUARIO", CStr(rs.Fields("usuario").Value))
        rs.Close()
        cn.Close()
        Dim largo = If(File.Exists("programas.log"), File.ReadAllText("programas.log").Length, 0)
        Assert.Equal("SIGUE?no", Hijo(NameOf(OdbcDelIngreso)))
        Dim bloque = File.ReadAllText("programas.log").Substring(largo)
        Assert.Contains("PrParametros.exe|/CREAROBDC", bloque)
        Assert.Contains("gallelix/datosbasicos/NOMBRESERVIDOR=127.0.0.1", bloque)
        Assert.Contains("gallelix/datosbasicos/NOMBREBASESQL=" & Dsn & "001", bloque)
        Assert.Equal(Dsn, GetSetting("GALLELIX", "DATOSBASICOS", "NOMBREODBC"))
    End Sub

    ' Runs a method of this class in a child test process on the same databases; it answers
    ' "SIGUE?no" when End ended it, "SIGUE?si" when not.
    Private Shared Function Hijo(metodo As String) As String
        File.WriteAllText(metodo & ".txt", "SIGUE?no")
        Dim consola = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe")
        Dim inicio As New ProcessStartInfo("mono", $"""{consola}"" ""{New Uri(GetType(LoginTests).Assembly.CodeBase).LocalPath}"" -method GALLELIX.Tests.LoginTests.{metodo} -parallel none -noshadow") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        inicio.EnvironmentVariables("MENU_HIJO") = metodo
        inicio.EnvironmentVariables("LOGIN_DSN") = Dsn
        Using p = Process.Start(inicio)
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
        End Using
        Return File.ReadAllText(metodo & ".txt")
    End Function

    <HijoDelMenu>
    Public Sub SalidaDelIngreso()
        Using d As New Dialogos()
            Dim f = AbrirLogin(d)
            f.cmbusuarios.Text = "USUARIO"
            f.Button2.PerformClick()
        End Using
        File.WriteAllText(NameOf(SalidaDelIngreso) & ".txt", "SIGUE?si")
    End Sub

    <HijoDelMenu>
    Public Sub OdbcDelIngreso()
        Using d As New Dialogos(Dialogos.Escribir(Dsn), Dialogos.Escribir("127.0.0.1"), Dialogos.Escribir(Dsn & "001"))
            Dim f = AbrirLogin(d)
            ' The button is hidden until a connection error shows it (CrearEmpresaOriginal).
            f.btnodbc.Visible = True
            f.btnodbc.PerformClick()
        End Using
        File.WriteAllText(NameOf(OdbcDelIngreso) & ".txt", "SIGUE?si")
    End Sub
End Class
