Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports MySqlConnector
Imports GALLELIX

' What GALLELIX's tests share, made once per run: the MariaDB stand-in (stubs/db/start.sh) with
' main DB GALLELIX and company DB GALLELIX001 (db/crear.sh), the outside programs' stand-in in the
' working folder (stubs/programas/instalar.sh), and a login through MdlEmpresaSelecc as the
' program does it, which leaves the menu open.
Public Module Entorno
    Public ReadOnly Puerto As String = If(Environment.GetEnvironmentVariable("DB_PORT"), "3307")
    Private preparado As Boolean

    Public Function Raiz(<CallerFilePath> Optional f As String = "") As String
        Return Path.GetFullPath(Path.Combine(Path.GetDirectoryName(f), "..", ".."))
    End Function

    Public Sub Bash(orden As String)
        Using p = Process.Start(New ProcessStartInfo("bash", "-c """ & orden.Replace("""", "\""") & """") With {.UseShellExecute = False, .WorkingDirectory = Raiz()})
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    Public Sub Preparar()
        If preparado Then Return
        Bash("bash stubs/db/start.sh && bash 005_GALLELIX/db/crear.sh && bash stubs/programas/instalar.sh '" & Environment.CurrentDirectory & "' >/dev/null")
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Environment.CurrentDirectory, "bin") & ":" & Environment.GetEnvironmentVariable("PATH"))
        preparado = True
    End Sub

    Public Function Sql(base As String, texto As String, ParamArray valores() As Object) As Object
        Preparar()
        Using cn As New MySqlConnection($"Server=127.0.0.1;Port={Puerto};User ID=root;Database={base}")
            cn.Open()
            Using cmd As New MySqlCommand(texto, cn)
                For i = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Function Empresa(texto As String, ParamArray valores() As Object) As Object
        Return Sql("GALLELIX001", texto, valores)
    End Function

    ' Logs in once as a new user would: the program itself creates company 001 ("NUEVA EMPRESA")
    ' and user USUARIO (all permissions, no password) on empty tables. Returns the menu it opens.
    Public Function Menu() As mdimenu
        If GALLELIX.My.MyProject.Forms.mdimenu.Visible Then Return GALLELIX.My.MyProject.Forms.mdimenu
        Preparar()
        SaveSetting("GALLELIX", "DATOSBASICOS", "NOMBREODBC", "GALLELIX")
        Using d As New Dialogos()
            Dim login As New MdlEmpresaSelecc
            login.Show()
            login.lstempresas.SelectedItem = CStr(Sql("GALLELIX", "select nombre from empresas where directorio='001'"))
            login.cmbusuarios.Text = "USUARIO"
            login.txtclave.Text = ""
            login.Button1.PerformClick()
        End Using
        Assert.True(GALLELIX.My.MyProject.Forms.mdimenu.Visible, "el ingreso no abrio el menu")
        Return GALLELIX.My.MyProject.Forms.mdimenu
    End Function

    ' Herramientas › Parámetros del sistema, opened from the menu.
    Public Function Parametros() As FrmHerrParam
        Dim m = Menu()
        Using d As New Dialogos()
            m.ParametrosDelSistemaToolStripMenuItem.PerformClick()
        End Using
        Return GALLELIX.My.MyProject.Forms.FrmHerrParam
    End Function

    ' Its electronic-invoicing tab's PDF reader (the stand-in's lector-pdf.exe), saved by Actualizar.
    Public Sub LectorPdf()
        Dim p = Parametros()
        p.txtacrobatreader.Text = Path.GetFullPath("bin/lector-pdf.exe")
        Using d As New Dialogos()
            Pulsar(p.Button13)
        End Using
        p.Close()
    End Sub

    ' Its electronic-invoicing tab switched on (certificate valid to 2030) or off, saved by
    ' Actualizar (Button13); switching off is confirmed.
    Public Sub FacturacionElectronica(si As Boolean)
        Dim p = Parametros()
        p.CMBFACTELECTRONICA.Text = If(si, "SI", "NO")
        If si Then p.txtfechavencimientocertificado.Text = "31/12/2030"
        Using d As New Dialogos(If(si, New Action(Of Form)() {}, {Dialogos.Boton(DialogResult.Yes)}))
            Pulsar(p.Button13)
        End Using
        p.Close()
    End Sub

    ' Its Inicio tab, filled by llenar, saved by Actualizar (Button10), which ends the program: for
    ' a child process.
    Public Sub Inicio(llenar As Action(Of FrmHerrParam))
        Dim f = Parametros()
        llenar(f)
        f.txtunidadred.Text = GetSetting("GALLELIX", "DATOSBASICOS", "UNIDADORED", "C:")
        Using d As New Dialogos()
            Pulsar(f.Button10)
        End Using
    End Sub

    ' Its Inicio tab's "Cambiar Numeración de Documentos": saves the SRI authorization of each
    ' document type at the series its documents use (keeping the type's numbering).
    Public Sub Autorizar(autorizacion As String, ParamArray tipos() As String)
        Dim p = Parametros()
        Using d As New Dialogos(Dialogos.Con(Sub(f)
                                                 Dim n = DirectCast(f, FrmHerrPuntoEmision)
                                                 For Each t In tipos
                                                     n.cmbtipo.Text = t
                                                     n.txtautorizacion.Text = autorizacion
                                                     n.Button1.PerformClick()
                                                 Next
                                                 n.Close()
                                             End Sub))
            Pulsar(p.Button7)
        End Using
        p.Close()
    End Sub

    ' Raises a control's KeyDown as a key press would.
    Public Sub Tecla(c As Control, k As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    ' Runs a form's private handler (events that can't be fired from here).
    Public Sub Manejar(f As Object, nombre As String, ParamArray args() As Object)
        f.GetType().GetMethod(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase).Invoke(f, args)
    End Sub

    ' Clicks a button as the user does: first shows the tab pages that hold it.
    Public Sub Pulsar(b As Button)
        Dim c As Control = b
        Do While c IsNot Nothing
            If TypeOf c Is TabPage Then DirectCast(c.Parent, TabControl).SelectedTab = DirectCast(c, TabPage)
            c = c.Parent
        Loop
        b.PerformClick()
    End Sub

    ' Length of programas.log now: a job's calls are read from there on.
    Public Function Largo() As Long
        Return If(File.Exists("programas.log"), File.ReadAllText("programas.log").Length, 0)
    End Function

    ' The outside program's call logged since the length antes (stand-in stubs/programas).
    Public Function Llamada(antes As Long, inicio As String) As String
        Dim bloque As String = Nothing
        Dialogos.Esperar(Function()
                             If Not File.Exists("programas.log") Then Return False
                             Dim texto = File.ReadAllText("programas.log")
                             ' The last piece may be a call still being written: only ended blocks count.
                             Dim bloques = texto.Substring(CInt(Math.Min(antes, texto.Length))).Split({vbLf & vbLf}, StringSplitOptions.None)
                             bloque = bloques.Take(bloques.Length - 1).FirstOrDefault(Function(b) b.TrimStart().StartsWith(inicio))
                             Return bloque IsNot Nothing
                         End Function, 20000)
        Assert.True(bloque IsNot Nothing, "no se llamo " & inicio)
        Return bloque
    End Function

    ' Bodegas → Nueva bodega: code, description and account, Guardar.
    Public Sub NuevaBodega(codigo As String, descripcion As String, cuenta As String)
        Menu().NewToolStripMenuItem.PerformClick()
        Dim b = GALLELIX.My.MyProject.Forms.FrmBodNuevo
        b.txtcodigo.Text = codigo : b.txtdescripcion.Text = descripcion : b.txtctacontable.Text = cuenta
        Using d As New Dialogos()
            b.Button1.PerformClick()
        End Using
        b.Close()
    End Sub

    ' Answers a FrmListaGrilla picker (PresentarLista) by taking the row whose code is codigo.
    Public Function Elegir(codigo As String) As Action(Of Form)
        Return Sub(f)
                   Dim l = DirectCast(f, FrmListaGrilla)
                   For r = 1 To l.g1.Rows - 1
                       If l.g1.get_TextMatrix(r, 0) = codigo Then l.g1.Row = r
                   Next
                   Tecla(l, Keys.Enter)
               End Sub
    End Function
    ' Herramientas › Parámetros, Ventas tab: VAT 12% and the sales accounts of the shipped chart
    ' (cash, sales, VAT, 0% sales, discount, transport, returns, customer advances, the income and
    ' VAT withholdings received), Actualizar.
    Public Sub CuentasDeVentas()
        Dim p = Parametros()
        p.txtivav.Text = "12" : p.txtctacontadov.Text = "1.01.01.01" : p.txtctaventas12.Text = "4.01.01" : p.txtctavaloriva.Text = "2.01.07.01.01"
        p.txtctaventas0.Text = "4.01.02" : p.txtctadescuentov.Text = "4.01.10" : p.txttransportevtas.Text = "4.01.05" : p.txtctadevventa.Text = "4.01.11" : p.txtanticipo.Text = "2.01.10.01"
        p.txtctaretrtav.Text = "1.01.05.02" : p.txtctaretivav.Text = "1.01.05.04"
        Using d As New Dialogos()
            Pulsar(p.Button3)
        End Using
        p.Close()
    End Sub

    ' Clientes › Manteinimiento: the RUC/CI (Enter shows the customer when on file), the name and
    ' the customers' account of the shipped chart, Guardar (Actualizar when on file).
    Public Sub NuevoCliente(ruc As String, nombre As String)
        Menu().ManteinimientoToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCliNuevo
        f.txtci.Text = ruc
        Tecla(f.txtci, Keys.Enter)
        f.txtnombre.Text = nombre
        f.txtcuentacontable.Text = "1.01.02.01"
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        f.Close()
    End Sub

    ' Productos › Mantenimiento: code, description, cost and price (VAT included), «Con IVA» unless
    ' told, Guardar. A stock is then counted in Toma física de inventarios, the code scanned unit
    ' by unit until the count shows it, and registered (F12): the stock becomes the count.
    Public Sub NuevoProducto(codigo As String, descripcion As String, costo As Double, precio As Double, stock As Integer, Optional conIva As Boolean = True)
        Menu().MantenimientoToolStripMenuItem.PerformClick()
        Dim p = GALLELIX.My.MyProject.Forms.FrmProdNuevo
        p.txtcodigo.Text = codigo : p.txtdescripcion.Text = descripcion : p.txtcosto.Text = CStr(costo) : p.txtprecio.Text = CStr(precio) : p.chkiva.Checked = conIva
        Using d As New Dialogos()
            p.Button1.PerformClick()
        End Using
        p.Close()
        If stock <= 0 Then Return
        Menu().TomaFisicaDeInventariosToolStripMenuItem.PerformClick()
        Dim t = GALLELIX.My.MyProject.Forms.FrmProdTomaFisica
        Using d As New Dialogos()
            ' one unit a click; a product the count can't find fails here instead of looping on
            Dim vez = 0
            Do
                t.txtcodigo.Text = codigo
                t.Button1.PerformClick()
                vez += 1
            Loop Until Val(t.g.get_TextMatrix(1, 6)) >= stock OrElse vez > stock + 2
            Assert.True(Val(t.g.get_TextMatrix(1, 6)) >= stock, "toma fisica de " & codigo & ": " & String.Join(" | ", d.Textos))
            Tecla(t, Keys.F12)
        End Using
        t.Close()
    End Sub

    ' Productos › Mantenimiento: the product of that code shown (Enter), the fields llenar types or
    ' picks (F1, the picture's file dialog: the dialogs answered by respuestas), Guardar.
    Public Sub CambiarProducto(codigo As String, llenar As Action(Of FrmProdNuevo), ParamArray respuestas() As Action(Of Form))
        Menu().MantenimientoToolStripMenuItem.PerformClick()
        Dim p = GALLELIX.My.MyProject.Forms.FrmProdNuevo
        p.txtcodigo.Text = codigo
        Tecla(p.txtcodigo, Keys.Enter)
        Using d As New Dialogos(respuestas)
            llenar(p)
        End Using
        Using d As New Dialogos()
            p.Button1.PerformClick()
        End Using
        p.Close()
    End Sub

    ' Proveedores → Mantenimiento: a new supplier with RUC (13 digits) or cédula and name, the
    ' address QUITO and the default supplier account the screen proposes, else 2.01.03.01; Guardar,
    ' its questions answered Yes.
    Public Sub NuevoProveedor(ruc As String, nombre As String)
        Menu().MantenimientoToolStripMenuItem2.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProvNuevo
        f.Button4.PerformClick()
        f.txtci1.Text = ruc : f.CMBTIPOID.Text = If(ruc.Length = 13, "RUC", "CEDULA")
        f.txtnombre1.Text = nombre : f.txtdireccion1.Text = "QUITO"
        If f.txtcuentacontable1.Text = "" Then f.txtcuentacontable1.Text = "2.01.03.01"
        Using d As New Dialogos(Enumerable.Repeat(Dialogos.Boton(DialogResult.Yes), 6).ToArray())
            f.Button1.PerformClick()
        End Using
        f.Close()
    End Sub

    ' Herramientas › Parámetros, Inventario tab: the inventory and production accounts of the
    ' shipped chart (merchandise, work in process, labour and indirect costs), Actualizar keeping
    ' the costing method.
    Public Sub CuentasDeInventario()
        Dim p = Parametros()
        p.txtctainvmerc.Text = "1.01.03.01" : p.txtctaproductosenproceso.Text = "1.01.03.02"
        p.txtctacostomanoobra.Text = "5.01.02.01" : p.txtctacostosindirectos.Text = "5.01.03"
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Pulsar(p.Button11)
        End Using
        p.Close()
    End Sub

    ' Its "Definicion de Plantillas Contables" tab: an entry template of the name and concept with
    ' the lines "cuenta|nombre|debe|haber" in its grid, Registrar.
    Public Sub PlantillaContable(nombre As String, concepto As String, ParamArray lineas() As String)
        Dim p = Parametros()
        p.txtnombreplantilla.Text = nombre : p.txtconceptoplantilla.Text = concepto
        Llenar(p.gplantilla, lineas)
        Using d As New Dialogos()
            Pulsar(p.btregistra)
        End Using
        p.Close()
    End Sub

    ' A grid's rows typed from lines of cells separated by "|".
    Public Sub Llenar(g As AxMSFlexGridLib.AxMSFlexGrid, lineas() As String)
        g.Rows = lineas.Length + 1
        For i = 0 To lineas.Length - 1
            Dim c = lineas(i).Split("|"c)
            For j = 0 To c.Length - 1
                g.set_TextMatrix(i + 1, j, c(j))
            Next
        Next
    End Sub

    ' Herramientas › Empresa › Crear: a new company of the name in the next directory or the one
    ' typed (its database made through PrParametros /CREAROBDC, waited for to its last view). Returns its directorio.
    Public Function NuevaEmpresa(nombre As String, Optional directorio As String = "") As String
        Menu().CrearToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmHerrEmpCrear
        If directorio <> "" Then f.txtdirectorio.Text = directorio
        directorio = f.txtdirectorio.Text
        Bash("mariadb --protocol=tcp -h 127.0.0.1 -P " & Puerto & " -u root -e 'drop database if exists GALLELIX" & directorio & "'")
        f.txtnombre.Text = nombre
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Empresa creada en el directorio " & directorio))
        End Using
        Assert.True(Dialogos.Esperar(Function() Sql("GALLELIX", "select count(*) from information_schema.tables where table_schema=@p0 and table_name='sysobjects'", "gallelix" & directorio) > 0, 60000), "no se creo la base de la empresa")
        f.Close()
        Return directorio
    End Function
End Module
