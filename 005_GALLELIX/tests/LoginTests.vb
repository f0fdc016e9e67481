Imports System.Runtime.CompilerServices

' Login through MdlEmpresaSelecc as the program joins it (Load → RegistrarNombrePC, Main, first
' company/user, BotonAceptar → mdimenu), on fresh databases of a name of their own (registry key
' DATOSBASICOS/NOMBREODBC, which Main reads), on the MariaDB stand-in.
Public Class LoginTests
    Private Shared ReadOnly Dsn As String = "gxt" & Process.GetCurrentProcess().Id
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
End Class
