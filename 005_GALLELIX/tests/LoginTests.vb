' Login through MdlEmpresaSelecc as the program joins it (Load → RegistrarNombrePC, Main, first
' company/user, BotonAceptar → mdimenu), on fresh databases of a name of their own (registry key
' DATOSBASICOS/NOMBREODBC, which Main reads), on the MariaDB stand-in.
Public Class LoginTests
    Implements IDisposable
    Private Shared ReadOnly Dsn As String = If(Environment.GetEnvironmentVariable("LOGIN_DSN"), "gxt" & Process.GetCurrentProcess().Id)
    Private Shared preparado As Boolean

    Private Shared Sub Bash(args As String)
        Entorno.Bash("export GALLELIX_DB=" & Dsn & "; " & args)
    End Sub

    ' Fresh empty databases, and the working folder the start command prepares (the external tool
    ' PrParametros.exe under the name the program starts it by).
    Private Shared Sub Preparar()
        If preparado Then Return
        Dim r = Entorno.Raiz()
        ' A child test process (Hijo) works on the databases its parent made.
        If Environment.GetEnvironmentVariable("LOGIN_DSN") Is Nothing Then Bash("bash '" & r & "/stubs/db/start.sh' && mariadb --protocol=tcp -h 127.0.0.1 -P ${DB_PORT:-3307} -u ${DB_USER:-root} -e 'drop database if exists " & Dsn & "; drop database if exists " & Dsn & "001' && bash '" & r & "/005_GALLELIX/db/crear.sh'")
        Bash("bash '" & r & "/stubs/programas/instalar.sh' '" & Environment.CurrentDirectory & "' >/dev/null")
        SaveSetting("GALLELIX", "DATOSBASICOS", "NOMBREODBC", Dsn)
        SaveSetting("GALLELIX", "USUARIO", "ACTUAL", "")
        ' The install folder's Access templates the first run copies into folder 001 (empty, as
        ' start.sh leaves them).
        For Each plantilla In {"BDORIGINALINV", "BDORIGINALCON", "BDORIGINALKAR", "BDORIGINALROL", "BDREPORTES", "BDConfigura"}
            If Not File.Exists("C:\GALLELIX\" & plantilla & ".MDB") Then File.WriteAllText("C:\GALLELIX\" & plantilla & ".MDB", "")
        Next
        If Environment.GetEnvironmentVariable("LOGIN_DSN") Is Nothing Then
            File.Delete("C:\GALLELIX\001\BDINV.MDB")
            If Directory.Exists("C:\GALLELIX\001") Then Directory.Delete("C:\GALLELIX\001")
        End If
        preparado = True
    End Sub

    Private Shared Function AbrirLogin(d As Dialogos) As GALLELIX.MdlEmpresaSelecc
        Preparar()
        SaveSetting("GALLELIX", "DATOSBASICOS", "NOMBREODBC", Dsn)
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
            Assert.True(File.Exists("C:\GALLELIX\001\BDINV.MDB"))
            f.Hide()
        End Using
    End Sub

    <Fact>
    Public Sub ClaveCorrectaAbreElMenuDeLaEmpresaYAudita()
        Using d As New Dialogos()
            Dim f = AbrirLogin(d)
            ' A double click on the list with no company picked and the right password leaves the
            ' login on screen.
            f.lstempresas.SelectedIndex = -1
            f.cmbusuarios.Text = "USUARIO"
            f.txtclave.Text = ""
            f.GetType().GetMethod("lstempresas_DoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f.lstempresas, EventArgs.Empty})
            Assert.True(f.Visible)
            f.lstempresas.SelectedItem = "NUEVA EMPRESA"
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
    ' Picking a company shows its creation date and folder; picking a user shows its type.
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

    ' F3 asks for the support key and always clears the saved company number; only the right
    ' key starts the query tool.
    <Fact>
    Public Sub F3PideLaClaveDeSoporteYSoloConEllaAbreConsultas()
        Using d As New Dialogos(Dialogos.Escribir("otra"), Dialogos.Escribir("CLAVE_SOPORTE_AQUI"), Dialogos.Escribir("otra"), Dialogos.Escribir("CLAVE_SOPORTE_AQUI"), Dialogos.Escribir("clave login"))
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
            ' the key is the installation's setting: another key set there replaces the default one
            GALLELIX.My.MySettings.Default("ClaveSoporte") = "clave login"
            f3()
            f3()
            Assert.True(Dialogos.Esperar(Function() Text.RegularExpressions.Regex.Matches(File.ReadAllText("programas.log").Substring(largo), "/CONSULTAS").Count = 2))
            GALLELIX.My.MySettings.Default.Reload()
            f.Hide()
        End Using
    End Sub

    ' Leaving from the login screen audits and ends; "Crear ODBC" saves the DSN, server and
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
        ' and ends cleanly: Mono's message windows, finalized with their owner, raised a fatal GDI+
        ' error after End
        Assert.DoesNotContain("Unhandled Exception", File.ReadAllText(NameOf(SalidaDelIngreso) & ".err"))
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
    End Sub

    ' Four wrong passwords are refused one by one; the fifth try ends the program.
    <Fact>
    Public Sub QuintoIntentoTerminaElPrograma()
        Preparar()
        Assert.Equal("CUATRO", Hijo(NameOf(CincoIntentos)))
    End Sub

    <HijoDelMenu>
    Public Sub CincoIntentos()
        Dim f As GALLELIX.MdlEmpresaSelecc
        Using d As New Dialogos()
            f = AbrirLogin(d)
        End Using
        f.lstempresas.SelectedItem = "NUEVA EMPRESA"
        f.cmbusuarios.Text = "USUARIO"
        Using d As New Dialogos()
            For i = 1 To 4
                f.txtclave.Text = "mal" & i
                f.Button1.PerformClick()
            Next
            If d.Textos.Where(Function(t) t.Contains("Clave incorrecta")).Count() = 4 Then File.WriteAllText(NameOf(CincoIntentos) & ".txt", "CUATRO")
            f.Button1.PerformClick()
        End Using
        File.WriteAllText(NameOf(CincoIntentos) & ".txt", "SIGUE?si")
    End Sub

    ' A user whose cash register is already closed today cannot enter: the program ends. The
    ' day is closed first in Ventas › Cierre de caja, 1 counted and the difference accepted (which
    ' ends the program too).
    <Fact>
    Public Sub CajaCerradaHoyNoDejaIngresar()
        Preparar()
        Dim cn As New ADODB.Connection
        Assert.Equal("SIGUE?no", Hijo(NameOf(CierreDelDia)))
        Try
            Assert.Contains("Ya se ha cerrado la caja en esta fecha", Hijo(NameOf(IngresoConCajaCerrada)))
        Finally
            cn.Open("DSN=" & Dsn & "001")
            cn.Execute("delete from cierredia where usuario='USUARIO'")
            cn.Close()
        End Try
    End Sub

    ' The login with company NUEVA EMPRESA and user USUARIO chosen, no password.
    Private Shared Function Elegidos() As GALLELIX.MdlEmpresaSelecc
        Dim f As GALLELIX.MdlEmpresaSelecc
        Using d As New Dialogos()
            f = AbrirLogin(d)
        End Using
        f.lstempresas.SelectedItem = "NUEVA EMPRESA"
        f.cmbusuarios.Text = "USUARIO"
        f.txtclave.Text = ""
        Return f
    End Function

    <HijoDelMenu>
    Public Sub CierreDelDia()
        Using d As New Dialogos()
            Elegidos().Button1.PerformClick()
        End Using
        GALLELIX.My.MyProject.Forms.mdimenu.CierreDeCajaToolStripMenuItem.PerformClick()
        Dim c = GALLELIX.My.MyProject.Forms.FrmCajaCierre
        c.txtvalor.Text = "1"
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.Yes))
            c.Button1.PerformClick()
        End Using
        File.WriteAllText(NameOf(CierreDelDia) & ".txt", "SIGUE?si")
    End Sub

    <HijoDelMenu>
    Public Sub IngresoConCajaCerrada()
        Dim f = Elegidos()
        Using d As New Dialogos(Dialogos.Con(Sub(m)
                                                 File.WriteAllText(NameOf(IngresoConCajaCerrada) & ".txt", Dialogos.TextoDe(m))
                                                 m.DialogResult = DialogResult.OK
                                             End Sub))
            f.Button1.PerformClick()
        End Using
        File.WriteAllText(NameOf(IngresoConCajaCerrada) & ".txt", "SIGUE?si")
    End Sub

    ' Runs a method of this class in a child test process on the same databases; it answers
    ' "SIGUE?no" when End ended it, "SIGUE?si" when not.
    Private Shared Function Hijo(metodo As String) As String
        File.WriteAllText(metodo & ".txt", "SIGUE?no")
        Dim consola = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe")
        Dim inicio As New ProcessStartInfo("mono", $"""{consola}"" ""{New Uri(GetType(LoginTests).Assembly.CodeBase).LocalPath}"" -method GALLELIX.Tests.LoginTests.{metodo} -parallel none -noshadow") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        inicio.EnvironmentVariables("MENU_HIJO") = metodo
        inicio.EnvironmentVariables("LOGIN_DSN") = Dsn
        Using p = Process.Start(inicio)
            Dim errores = p.StandardError.ReadToEndAsync()
            File.WriteAllText(metodo & ".out", p.StandardOutput.ReadToEnd())
            p.WaitForExit()
            File.WriteAllText(metodo & ".err", errores.Result)
        End Using
        Return File.ReadAllText(metodo & ".txt")
    End Function

    ' The login runs as the program's main form (Application.Run), to which Mono's MsgBox gives its
    ' windows.
    <HijoDelMenu>
    Public Sub SalidaDelIngreso()
        Preparar()
        Using d As New Dialogos()
            Dim f As New GALLELIX.MdlEmpresaSelecc
            Dim reloj As New Timer With {.Interval = 1000}
            AddHandler reloj.Tick, Sub()
                                       reloj.Stop()
                                       File.WriteAllText(NameOf(SalidaDelIngreso) & ".txt", "SIGUE?no")
                                       f.cmbusuarios.Text = "USUARIO"
                                       f.Button2.PerformClick()
                                   End Sub
            AddHandler f.Shown, Sub() reloj.Start()
            Application.Run(f)
        End Using
        File.WriteAllText(NameOf(SalidaDelIngreso) & ".txt", "SIGUE?si")
    End Sub

    <HijoDelMenu>
    Public Sub OdbcDelIngreso()
        Dim f As GALLELIX.MdlEmpresaSelecc
        Using d As New Dialogos()
            f = AbrirLogin(d)
        End Using
        Using d As New Dialogos(Dialogos.Escribir(Dsn), Dialogos.Escribir("127.0.0.1"), Dialogos.Escribir(Dsn & "001"))
            ' The button is hidden until a connection error shows it (CrearEmpresaOriginal).
            f.btnodbc.Visible = True
            f.btnodbc.PerformClick()
        End Using
        File.WriteAllText(NameOf(OdbcDelIngreso) & ".txt", "SIGUE?si")
    End Sub

    ' With the database server down, the connection failure (ADO's 0x80004005) is shown once and
    ' CrearEmpresaOriginal's branch for it (Crear ODBC) ends the program.
    <Fact>
    Public Sub SinServidorMuestraElErrorYTermina()
        Preparar()
        Dim visto = Hijo(NameOf(IngresoSinServidor))
        Assert.Contains("Unable to connect", visto)
        Assert.DoesNotContain("SIGUE", visto)
    End Sub

    <HijoDelMenu>
    Public Sub IngresoSinServidor()
        Preparar()
        Environment.SetEnvironmentVariable("DB_PORT", "1")
        Using d As New Dialogos(Dialogos.Con(Sub(m)
                                                 File.WriteAllText(NameOf(IngresoSinServidor) & ".txt", Dialogos.TextoDe(m))
                                                 m.DialogResult = DialogResult.OK
                                             End Sub))
            AbrirLogin(d)
        End Using
        File.AppendAllText(NameOf(IngresoSinServidor) & ".txt", "SIGUE?si")
    End Sub

    ' A login form's Load (Main) points the session's globals at this class's databases: the menu
    ' is hidden after each test, so the next Entorno.Menu() logs in to GALLELIX again.
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each m In Application.OpenForms.OfType(Of GALLELIX.mdimenu)().ToList()
            m.Hide()
        Next
    End Sub
End Class
