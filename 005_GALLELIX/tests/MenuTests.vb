Imports GALLELIX

' The main menu (mdimenu) after a real login (Entorno.Menu): the jobs it runs itself and
' every item it offers. Jobs that end the program with End run in a child test process.
Public Class MenuTests

    ' Items that open no form of their own: outside programs (checked in programas.log by their own
    ' tests), the window layout, the update check (own test) and the first commit's empty handlers.
    Private Shared ReadOnly SinForma As String() = {"VentanasEnCascadaToolStripMenuItem", "OpenToolStripMenuItem", "SaveToolStripMenuItem",
        "SaveAsToolStripMenuItem", "UndoToolStripMenuItem", "PasteToolStripMenuItem", "CategoriasToolStripMenuItem", "ToolStripMenuItem11",
        "ListadoDeBodegasToolStripMenuItem", "ProductosPorBodegaToolStripMenuItem", "ReportesToolStripMenuItem3", "ProveedoresToolStripMenuItem1",
        "ClientesToolStripMenuItem", "DefinirCentrosToolStripMenuItem", "FormulaciónToolStripMenuItem", "OrdenesDeProducciónToolStripMenuItem",
        "ProcesosToolStripMenuItem", "FinalizarOrdenesDeProducciónToolStripMenuItem", "MantenimientoManualDeChequesToolStripMenuItem",
        "AsignarChequesADepositosToolStripMenuItem", "ToolStripMenuItem2", "Formulario104AToolStripMenuItem", "ReportesToolStripMenuItem5",
        "CalculadoraToolStripMenuItem", "ManualDelSistemaToolStripMenuItem", "ToolStripLabel4", "tblempresa", "ActualizarSistemaToolStripMenuItem"}

    ' Every leaf item of the menu bar and every toolbar item.
    Private Shared Iterator Function Hojas(items As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        For Each i As ToolStripItem In items
            Dim menu = TryCast(i, ToolStripMenuItem)
            If menu IsNot Nothing AndAlso menu.DropDownItems.Count > 0 Then
                For Each h In Hojas(menu.DropDownItems)
                    Yield h
                Next
            ElseIf TypeOf i IsNot ToolStripSeparator Then
                Yield i
            End If
        Next
    End Function

    Private Shared Function Visibles() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
    End Function

    ' Databases of this class's own (main GXMENU, company GXMENU001), made fresh once per run.
    Private Shared propias As Boolean
    Private Shared Sub BasesPropias()
        Entorno.Preparar()
        If propias Then Return
        Entorno.Bash("mariadb --protocol=tcp -h 127.0.0.1 -P " & Entorno.Puerto & " -u root -e 'drop database if exists GXMENU; drop database if exists GXMENU001' && GALLELIX_DB=GXMENU bash 005_GALLELIX/db/crear.sh >/dev/null")
        propias = True
    End Sub

    ' Runs one method of this class (or "Clase.metodo" of another) in a child test process (End ends
    ' that process) and returns what it wrote to its file.
    Friend Shared Function EnHijo(metodo As String, Optional entorno As Dictionary(Of String, String) = Nothing) As String
        Dim archivo = metodo & ".txt"
        File.Delete(archivo)
        Dim consola = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe")
        Dim hijo As New ProcessStartInfo("mono", $"""{consola}"" ""{New Uri(GetType(MenuTests).Assembly.CodeBase).LocalPath}"" -method GALLELIX.Tests.{If(metodo.Contains("."), "", "MenuTests.")}{metodo} -parallel none -noshadow") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        hijo.EnvironmentVariables("MENU_HIJO") = metodo
        If entorno IsNot Nothing Then
            For Each par In entorno
                hijo.EnvironmentVariables(par.Key) = par.Value
            Next
        End If
        Using p = Process.Start(hijo)
            File.WriteAllText(metodo & ".out", p.StandardOutput.ReadToEnd())
            p.WaitForExit(120000)
        End Using
        Return If(File.Exists(archivo), File.ReadAllText(archivo), "")
    End Function

    ' In the child: answers the dialogs with Yes, noting their texts in <metodo>.txt; a last line
    ' "SIGUE" tells the parent that End did not end the program.
    Private Shared Sub ClicEnHijo(item As ToolStripItem, metodo As String)
        Using d As New Dialogos(Enumerable.Repeat(Dialogos.Con(Sub(f)
                                                                   File.AppendAllText(metodo & ".txt", Dialogos.TextoDe(f) & vbLf)
                                                                   f.DialogResult = DialogResult.Yes
                                                               End Sub), 5).ToArray())
            item.PerformClick()
        End Using
        File.AppendAllText(metodo & ".txt", "SIGUE")
    End Sub

    <Fact>
    Public Sub CadaItemDelMenuAbreSuFormaSinError()
        Dim m = Entorno.Menu()
        For Each hija In m.MdiChildren
            hija.Close()
        Next
        Dim fallos As New List(Of String)
        Dim errorHilo As Exception = Nothing
        Dim manejador As Threading.ThreadExceptionEventHandler = Sub(s, e) errorHilo = e.Exception
        AddHandler Application.ThreadException, manejador
        Try
            For Each item In Hojas(m.MenuStrip.Items).Concat(Hojas(m.ToolStrip.Items)).ToList()
                ' The update check has its own test with an FTP server. The manual is opened
                ' by shell-executing a .pdf, which Mono 6.8 cannot do (Win32Exception); its toolbar
                ' button, which names the reader, is tested.
                If item Is m.ActualizarSistemaToolStripMenuItem OrElse item Is m.ManualDelSistemaToolStripMenuItem Then Continue For
                Dim antes = Visibles()
                errorHilo = Nothing
                Dim textos As List(Of String)
                Using d As New Dialogos()
                    Try
                        item.PerformClick()
                        Dialogos.Esperar(Function() False, 100)
                    Catch ex As Exception
                        errorHilo = ex
                    End Try
                    textos = d.Textos
                End Using
                Dim nuevas = Visibles().Except(antes).ToList()
                If errorHilo IsNot Nothing Then
                    fallos.Add(item.Name & ": " & errorHilo.ToString())
                ElseIf nuevas.Count = 0 AndAlso textos.Count = 0 AndAlso Not SinForma.Contains(item.Name) Then
                    fallos.Add(item.Name & ": no abrio nada")
                End If
                For Each f In nuevas
                    f.Hide()
                    f.Dispose()
                Next
            Next
        Finally
            RemoveHandler Application.ThreadException, manejador
        End Try
        Assert.True(fallos.Count = 0, String.Join(vbLf, fallos))
    End Sub

    ' The exit asks "Realmente desea salir?", writes the audit, marks the day and
    ' ends the program; No leaves the menu open.
    <Fact>
    Public Sub SalirDelSistemaPreguntaAuditaMarcaElDiaYTermina()
        Dim m = Entorno.Menu()
        Using d As New Dialogos(Dialogos.Boton(DialogResult.No))
            m.SalirDelSistemaToolStripMenuItem.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Realmente desea salir?"))
        End Using
        Assert.True(m.Visible)
        Entorno.Sql("GALLELIX", "delete from auditoria where accion='SALIR DEL SISTEMA' and usuario='USUARIO'")
        ' Today not yet marked: a state no screen sets back.
        SaveSetting("GALLELIX", "CONTROLAR FECHAS", CStr(Now.Date), "")
        ' No management report at exit: unticked in Parámetros (its question answered No).
        Dim p = Entorno.Parametros()
        p.chkinformegerencial.Checked = False
        Using d As New Dialogos(Dialogos.Boton(DialogResult.No))
            Pulsar(p.Button25)
        End Using
        p.Close()
        Dim visto = EnHijo(NameOf(SalidaPorElMenu))
        Assert.Contains("Realmente desea salir?", visto)
        Assert.DoesNotContain("SIGUE", visto)
        Assert.Equal(1L, CLng(Entorno.Sql("GALLELIX", "select count(*) from auditoria where accion='SALIR DEL SISTEMA' and modulo='INGRESO' and usuario='USUARIO' and directorio='001'")))
        Assert.Equal("SI", GetSetting("GALLELIX", "CONTROLAR FECHAS", CStr(Now.Date), ""))
    End Sub

    <HijoDelMenu>
    Public Sub SalidaPorElMenu()
        ClicEnHijo(Entorno.Menu().SalirDelSistemaToolStripMenuItem, NameOf(SalidaPorElMenu))
    End Sub

    ' The calculator, the manual (from the toolbar) in the reader named in the registry and
    ' the report generator are started as outside programs.
    <Fact>
    Public Sub CalculadoraManualYGeneradorDeReportesArrancanSusProgramas()
        Dim m = Entorno.Menu()
        Dim desde = Largo()
        m.CalculadoraToolStripMenuItem.PerformClick()
        Llamada(desde, "calc.exe|")
        Entorno.LectorPdf()
        m.ToolStripLabel4.PerformClick()
        Llamada(desde, "lector-pdf.exe|c:\GALLELIX\MANUALINFACO.pdf")
        m.ReportesToolStripMenuItem5.PerformClick()
        Llamada(desde, "generadorreportes.exe|")
    End Sub

    ' Child windows are laid out in cascade.
    <Fact>
    Public Sub VentanasEnCascadaEscalonaLasVentanas()
        Dim m = Entorno.Menu()
        m.VendedoresToolStripMenuItem.PerformClick()
        m.ToolStripMenuItem30.PerformClick()
        Dim hijas = m.MdiChildren.Where(Function(f) f.Visible).ToList()
        Assert.True(hijas.Count >= 2)
        m.VentanasEnCascadaToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Assert.Equal(hijas.Count, hijas.Select(Function(f) f.Location).Distinct().Count())
        For Each f In hijas
            f.Close()
        Next
    End Sub

    ' The visible menus and their items are listed on the clipboard.
    <Fact>
    Public Sub ListarMenusCopiaMenusYSubmenusAlPortapapeles()
        Dim m = Entorno.Menu()
        Using d As New Dialogos()
            m.ListarMenusYSubmenusToolStripMenuItem.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Se copio el listado de los menus"))
        End Using
        Dim lista = Clipboard.GetText()
        Assert.Contains("MENU VENTAS" & vbCrLf, lista)
        Assert.Contains("sub menu Notas de credito a factura" & vbCrLf, lista)
        Assert.Contains("MENU HERRAMIENTAS" & vbCrLf, lista)
    End Sub

    ' Report menus save the company folder (and the warehouse) and start
    ' PrParametros with their switch; the chart of accounts first fills the missing NIIF codes and
    ' the barcode generator writes an audit row.
    <Fact>
    Public Sub ReportesDelMenuArrancanPrParametrosConSuSwitch()
        Dim m = Entorno.Menu()
        Entorno.Sql("GALLELIX", "delete from auditoria where accion='GENERADOR DE CODIGOS DE BARRAS'")
        Dim desde = Largo()
        For Each par In {Tuple.Create(CType(m.CategoriasToolStripMenuItem, ToolStripItem), "/CAT"), Tuple.Create(CType(m.ClientesToolStripMenuItem, ToolStripItem), "/CLI"),
                         Tuple.Create(CType(m.ProveedoresToolStripMenuItem1, ToolStripItem), "/PROV"), Tuple.Create(CType(m.ToolStripMenuItem2, ToolStripItem), "/REPCTAS"),
                         Tuple.Create(CType(m.ToolStripMenuItem11, ToolStripItem), "/CODBARRAS"), Tuple.Create(CType(m.Formulario104AToolStripMenuItem, ToolStripItem), "/FORM104A")}
            par.Item1.PerformClick()
            Assert.Contains("gallelix/empresa/DIRECTACTUAL=001", Llamada(desde, "PrParametros.exe|" & par.Item2))
        Next
        Assert.Contains("gallelix/bodegaactual/CODIGO=" & Mdlprincipal.CODIGOBODEGA, Llamada(desde, "PrParametros.exe|/CODBARRAS"))
        Assert.Equal("1.01.01.01", CStr(Entorno.Empresa("select cuentanif from cuentas where cuenta='1.01.01.01'")))
        Assert.Equal(1L, CLng(Entorno.Sql("GALLELIX", "select count(*) from auditoria where accion='GENERADOR DE CODIGOS DE BARRAS' and modulo='INVENTARIOS'")))
    End Sub

    ' The opening stock is refused once the kardex has other movements.
    <Fact>
    Public Sub InventarioInicialSeNiegaConMovimientosEnElKardex()
        Dim m = Entorno.Menu()
        Entorno.Empresa("delete from kardex where codigo='MENU-INV'")
        ' A product whose stock is counted in Toma física: the count is a kardex movement.
        Entorno.NuevoProducto("MENU-INV", "PRODUCTO MENU INV", 1, 2, 1)
        Try
            Dim antes = Visibles()
            Using d As New Dialogos()
                m.CargarInventarioInicialToolStripMenuItem.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("imposible registrar un Inventario Inicial"))
            End Using
            Assert.Empty(Visibles().Except(antes))
        Finally
            Entorno.Empresa("delete from kardex where codigo='MENU-INV'")
            Entorno.Empresa("delete from productos where codigo='MENU-INV'")
        End Try
    End Sub

    ' The transfer between branches needs another company; with one more, made in Empresa ›
    ' Crear, it opens and lists that one alone.
    <Fact>
    Public Sub TraspasoEntreLocalesNecesitaOtraEmpresa()
        Dim m = Entorno.Menu()
        Entorno.Sql("GALLELIX", "delete from empresas where nombre<>@p0", Mdlprincipal.EMPRESAACTUAL)
        Dim directorio = ""
        Try
            Dim antes = Visibles()
            Using d As New Dialogos()
                m.ToolStripMenuItem32.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("No existe otra empresa para hacer la transferencia"))
            End Using
            Assert.Empty(Visibles().Except(antes))
            directorio = Entorno.NuevaEmpresa("LOCAL MENU")
            m.ToolStripMenuItem32.PerformClick()
            Dim f = GALLELIX.My.MyProject.Forms.FrmProdTraspasoentrelocal
            Assert.True(f.Visible)
            Assert.Equal({"LOCAL MENU"}, f.cmblocal2.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray())
            f.Close()
        Finally
            Entorno.Sql("GALLELIX", "delete from empresas where directorio=@p0", directorio)
        End Try
    End Sub

    ' A user sees only the modules of his usuarios row, and only the items he has a
    ' restricciones_por_usuario row for (Ventas › Factura and Bodegas › Nueva bodega too); USUARIO
    ' is never restricted. User MENULIM is made in
    ' Herramientas › Gestión (Guardar), "Notas de credito a factura" ticked in its submenu list
    ' (Aplicar), and Inventario and Contabilidad unticked (Actualizar).
    <Fact>
    Public Sub UsuarioVeSoloSusModulosYSusItems()
        Entorno.Menu().GestionToolStripMenuItem.PerformClick()
        Entorno.Sql("GALLELIX", "delete from usuarios where usuario='MENULIM'")
        Entorno.Sql("GALLELIX", "delete from restricciones_por_usuario where usuario='MENULIM'")
        Dim g = GALLELIX.My.MyProject.Forms.FrmHerrUsrNuevo
        g.txtusuario.Text = "MENULIM" : g.txtclave.Text = "abc" : g.txtconfirmaclave.Text = "abc" : g.OptUsr.Checked = True
        Using d As New Dialogos()
            g.Button1.PerformClick()
        End Using
        Using d As New Dialogos(Elegir("MENULIM"))
            Tecla(g.txtusuario, Keys.F1)
        End Using
        Using d As New Dialogos()
            g.Button6.PerformClick()
            g.chk_list_menus.SetItemChecked(g.chk_list_menus.Items.IndexOf("MENU VENTAS SUBMENU Notas de credito a factura"), True)
            g.Button7.PerformClick()
            g.chkinventarios.Checked = False : g.chkcontabilidad.Checked = False
            g.Button5.PerformClick()
        End Using
        g.Close()
        Dim anterior = Mdlprincipal.usuario
        Dim m As New mdimenu
        Try
            Mdlprincipal.usuario = "MENULIM"
            Using d As New Dialogos()
                m.Show()
            End Using
            Assert.True(m.MnuVentas.Available)
            Assert.True(m.MnuCompras.Available)
            Assert.False(m.MnuInventarios.Available)
            Assert.False(m.MnuContabilidad.Available)
            Assert.True(m.NotasDeCreditoAFacturaToolStripMenuItem.Enabled)
            Assert.False(m.ToolStripMenuItem18.Enabled)
            Assert.False(m.ManteinimientoToolStripMenuItem.Enabled)
            Assert.False(m.OptionsToolStripMenuItem.Enabled Or m.NewToolStripMenuItem.Enabled)
        Finally
            Mdlprincipal.usuario = anterior
            m.Dispose()
            Entorno.Sql("GALLELIX", "delete from usuarios where usuario='MENULIM'")
            Entorno.Sql("GALLELIX", "delete from restricciones_por_usuario where usuario='MENULIM'")
        End Try
        Assert.True(Entorno.Menu().ToolStripMenuItem18.Enabled)
    End Sub

    ' On a company database of its own: an empty bodegas gets 1 and 99 and the first is
    ' saved as the company's warehouse; a service-only company (CONINVENTARIO 0) relabels the
    ' inventory menu and hides the stock items; FACELECTRO sets the e-invoicing flag.
    <Fact>
    Public Sub BodegaInicialYEmpresaDeServicios()
        BasesPropias()
        Entorno.Sql("GXMENU001", "delete from bodegas")
        Entorno.Sql("GXMENU001", "update numeracion set numero=0 where documento='CONINVENTARIO'")
        Entorno.Sql("GXMENU001", "update numeracion set numero=1 where documento='FACELECTRO'")
        Dim guardado = Tuple.Create(Mdlprincipal.NombreCONEXION, Mdlprincipal.EMPRESAACTUAL, Mdlprincipal.CODIGOBODEGA, Mdlprincipal.DESCRIPCIONBODEGA, Mdlprincipal.FACELETRONICA, Mdlprincipal.asientocosto)
        Dim m As New mdimenu
        Try
            Mdlprincipal.NombreCONEXION = "Provider=MSDataShape;DSN=GXMENU001;uid=;pwd="
            Mdlprincipal.EMPRESAACTUAL = "EMPRESA MENU"
            ' No warehouse saved yet for this company: a state no screen sets back.
            SaveSetting("GALLELIX", "BODEGAEMPRESA MENU", "CODIGO", "")
            m.CrearBodega()
            Assert.Equal("BODEGA PRINCIPAL|GASTOS", CStr(Entorno.Sql("GXMENU001", "select group_concat(descripcion order by codigo+0 separator '|') from bodegas where codigo in ('1','99')")))
            Assert.Equal("1", GetSetting("GALLELIX", "BODEGAEMPRESA MENU", "CODIGO"))
            Mdlprincipal.CODIGOBODEGA = ""
            m.CrearBodega()
            Assert.Equal("1", Mdlprincipal.CODIGOBODEGA)
            Assert.Equal(2L, CLng(Entorno.Sql("GXMENU001", "select count(*) from bodegas")))
            m.VerSiesInvoServicios()
            Assert.Equal("Items", m.MnuInventarios.Text)
            Assert.False(m.KardexToolStripMenuItem.Available)
            Assert.False(m.TomaFisicaDeInventariosToolStripMenuItem.Available)
            Assert.Equal(0, Mdlprincipal.asientocosto)
            Assert.Equal(1, Mdlprincipal.FACELETRONICA)
        Finally
            Mdlprincipal.NombreCONEXION = guardado.Item1 : Mdlprincipal.EMPRESAACTUAL = guardado.Item2
            Mdlprincipal.CODIGOBODEGA = guardado.Item3 : Mdlprincipal.DESCRIPCIONBODEGA = guardado.Item4
            Mdlprincipal.FACELETRONICA = guardado.Item5 : Mdlprincipal.asientocosto = guardado.Item6
            m.Dispose()
        End Try
    End Sub

    ' The update check downloads datos.txt by FTP (a local pyftpdlib server), writes
    ' directorio.txt; an installed revision needs nothing; a new one is offered and, accepted,
    ' starts MMdescarga.exe and ends the program.
    <Fact>
    Public Sub ActualizarSistemaDescargaPorFtpYArrancaElDescargador()
        Entorno.Menu()
        Dim raiz = Path.Combine(Path.GetTempPath(), "ftp-menu-" & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(Path.Combine(raiz, "gallelix"))
        File.WriteAllText(Path.Combine(raiz, "gallelix", "datos.txt"), "REV-MENU-7" & vbLf & "-" & vbLf & "Mejoras de prueba" & vbLf & "-" & vbLf & "ftp://127.0.0.1/gallelix/rev7" & vbLf)
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim puerto = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim servidor = Process.Start(New ProcessStartInfo("/usr/bin/python3", $"-m pyftpdlib -i 127.0.0.1 -p {puerto} -d ""{raiz}"" -u gallelix -P clave") With {.UseShellExecute = False, .RedirectStandardError = True})
        Try
            Dialogos.Esperar(Function()
                                 Try
                                     Using c As New Net.Sockets.TcpClient("127.0.0.1", puerto)
                                         Return True
                                     End Using
                                 Catch
                                     Return False
                                 End Try
                             End Function)
            Dim ajustes As New Dictionary(Of String, String) From {{"MENU_FTP", $"ftp://127.0.0.1:{puerto}/"}}
            PonerFtp(ajustes("MENU_FTP"))
            MkDir("c:\GALLELIX\actualizaciones\REV-MENU-7")
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                Entorno.Menu().ActualizarSistemaToolStripMenuItem.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("No hay actualizaciones pendientes"))
            End Using
            Assert.Equal("ftp://127.0.0.1/gallelix/rev7", File.ReadAllText("c:\GALLELIX\directorio.txt"))
            RmDir("c:\GALLELIX\actualizaciones\REV-MENU-7")
            Dim desde = Largo()
            Dim visto = EnHijo(NameOf(ActualizacionAceptada), ajustes)
            Assert.Contains("Existe una actualizacion pendiente del REV-MENU-7 con la descripcion ( Mejoras de prueba )", visto)
            Assert.DoesNotContain("SIGUE", visto)
            Llamada(desde, "MMdescarga.exe|")
        Finally
            servidor.Kill()
            Directory.Delete(raiz, True)
        End Try
    End Sub

    Private Shared Sub PonerFtp(direccion As String)
        GALLELIX.My.MySettings.Default("DireccionFTP") = direccion
        GALLELIX.My.MySettings.Default("UsuarioFTP") = "gallelix"
        GALLELIX.My.MySettings.Default("ClaveFTP") = "clave"
    End Sub

    <HijoDelMenu>
    Public Sub ActualizacionAceptada()
        Dim m = Entorno.Menu()
        PonerFtp(Environment.GetEnvironmentVariable("MENU_FTP"))
        ClicEnHijo(m.ActualizarSistemaToolStripMenuItem, NameOf(ActualizacionAceptada))
    End Sub
End Class

' A test that runs only in a child test process (MenuTests.EnHijo, LoginTests.Hijo): the job ends the
' program with End.
Public Class HijoDelMenuAttribute
    Inherits FactAttribute
    Public Sub New()
        If Environment.GetEnvironmentVariable("MENU_HIJO") Is Nothing Then Skip = "corre en un proceso hijo"
    End Sub
End Class
