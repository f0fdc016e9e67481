Imports System.Reflection
Imports GALLELIX

' Payroll (Roles), Herramientas and the company dashboard, each opened from the menu the program
' shows after login (Entorno.Menu) against company DB GALLELIX001 and main DB GALLELIX.
Public Class HerramientasTests

    ' Types text into a control key by key.
    Private Shared Sub Escribir(c As Control, texto As String)
        For Each ch In texto
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyPressEventArgs(ch)})
        Next
    End Sub

    ' Rol de pagos → Categoria empleados: name and salary, Guardar.
    Private Shared Sub Categoria(descripcion As String, sueldo As String)
        Entorno.Menu().CategoriaEmpleadosToolStripMenuItem.PerformClick()
        Dim c = GALLELIX.My.MyProject.Forms.FrmRolCateg
        c.txtdescripcion.Text = descripcion : c.txtsueldo.Text = sueldo
        Using d As New Dialogos()
            c.Button1.PerformClick()
        End Using
        c.Close()
    End Sub

    ' Rol de pagos → Mantenimiento de empleados: the demo employee (Button7) under code codigo, of
    ' the category given (its salary) or else the demo's, Guardar.
    Private Shared Sub Empleado(codigo As String, Optional categoria As String = Nothing, Optional acumulaxiii As Boolean = False)
        Entorno.Menu().MantenimientoDeEmpleadosToolStripMenuItem.PerformClick()
        Dim e = GALLELIX.My.MyProject.Forms.FrmRolEmpNuevo
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            e.Button7.PerformClick()
            e.txtcodigo.Text = codigo
            If categoria IsNot Nothing Then e.cmbcategoria.SelectedItem = categoria
            e.chkacumulaxiii.Checked = acumulaxiii
            e.Button1.PerformClick()
        End Using
        e.Close()
    End Sub

    ' Rol de pagos → Generar rol for the month of mes (again if it exists); with eliminar, the
    ' month's payroll is deleted instead.
    Private Shared Sub Rol(mes As Date, Optional eliminar As Boolean = False)
        Entorno.Menu().ToolStripMenuItem8.PerformClick()
        Dim r = GALLELIX.My.MyProject.Forms.FrmRolGenerar
        r.dtmes.Value = mes
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            If eliminar Then r.Button3.PerformClick() Else r.Button1.PerformClick()
        End Using
        r.Close()
    End Sub

    <Fact>
    Public Sub Empleado_se_guarda_busca_actualiza_y_elimina()
        Dim m = Entorno.Menu()
        TIPOUSUARIO = "ADMINISTRADOR"
        Entorno.Empresa("delete from personal where codigo in ('901','902')")
        Entorno.Empresa("delete from rol where codigo in ('901','902')")
        Entorno.Sql("GALLELIX", "delete from usuarios where usuario='EMPUSR'")
        Categoria("CATEG H", "512.5")
        m.MantenimientoDeEmpleadosToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmRolEmpNuevo
        Try
            Assert.True(f.cmbcategoria.Items.Contains("CATEG H"))
            f.cmbcategoria.SelectedItem = "CATEG H"
            Assert.Equal("512.5", f.txtsueldo.Text)
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button7.PerformClick()
            End Using
            f.txtcodigo.Text = "901"
            Using d As New Dialogos()
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Empleado Registrado"))
            End Using
            Assert.Equal("PEREZ LOPEZ JUAN PABLO", Entorno.Empresa("select nombre from personal where codigo='901'"))
            Assert.Equal("2", Entorno.Empresa("select tipocedopas from personal where codigo='901'"))
            ' the next proposed code follows the highest numeric code
            Assert.Equal(CInt(Entorno.Empresa("select max(cast(codigo as int)) from personal")) + 1, CInt(f.txtcodigo.Text))
            ' F1 lists the employees by name and brings back the chosen one's code
            Using d As New Dialogos(Elegir("901"))
                Tecla(f.txtcodigo, Keys.F1)
            End Using
            Assert.Equal({"901", "PEREZ LOPEZ JUAN PABLO"}, {f.txtcodigo.Text, f.txtnombre.Text})
            ' a double-click on a row's name in the listing opens that row's employee; on the
            ' header, with no row selected, nothing
            f.Button4.PerformClick()
            f.TabControl1.SelectedIndex = 1
            Dim g = f.DataGridView1
            Dim fila = g.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(x.Cells(0).Value) = "901").Index
            g.CurrentCell = g.Rows(fila).Cells(2)
            Manejar(f, "DataGridView1_CellDoubleClick", g, New DataGridViewCellEventArgs(2, fila))
            Assert.Equal({"901", "Actualizar"}, {f.txtcodigo.Text, f.Button1.Text})
            g.ClearSelection()
            Manejar(f, "DataGridView1_CellDoubleClick", g, New DataGridViewCellEventArgs(2, -1))
            f.txtcodigo.Text = "901"
            Tecla(f.txtcodigo, Keys.Enter)
            Assert.Equal("Actualizar", f.Button1.Text)
            Assert.Equal("JUAN PABLO", f.txtnombres.Text)
            f.txtsueldo.Text = "700"
            Using d As New Dialogos()
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Actualizado"))
            End Using
            Assert.Equal(700.0, Entorno.Empresa("select sueldo from personal where codigo='901'"))
            ' an unchanged ID type stays a cedula
            Assert.Equal("2", Entorno.Empresa("select tipocedopas from personal where codigo='901'"))
            ' a plain user (made in Gestión de usuarios) views 901 without Guardar; Nuevo gives it back
            m.GestionToolStripMenuItem.PerformClick()
            Dim u = GALLELIX.My.MyProject.Forms.FrmHerrUsrNuevo
            u.OptUsr.Checked = True
            NuevoUsuario(u, "EMPUSR")
            u.Close()
            TIPOUSUARIO = CStr(Entorno.Sql("GALLELIX", "select tipo from usuarios where usuario='EMPUSR'"))
            f.txtcodigo.Text = "901"
            Tecla(f.txtcodigo, Keys.Enter)
            Assert.False(f.Button1.Enabled)
            f.Button4.PerformClick()
            Assert.True(f.Button1.Enabled)
            TIPOUSUARIO = "ADMINISTRADOR"
            ' delete: refused while payroll rows exist, until the month's payroll is deleted
            Rol(#1/1/2030#)
            f.txtcodigo.Text = "901"
            Tecla(f.txtcodigo, Keys.Enter)
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button3.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Imposible eliminar"))
            End Using
            Rol(#1/1/2030#, eliminar:=True)
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button3.PerformClick()
            End Using
            Assert.Equal(0L, Entorno.Empresa("select count(*) from personal where codigo='901'"))
            ' new: the next code
            f.Button4.PerformClick()
            Assert.Equal("Guardar", f.Button1.Text)
        Finally
            TIPOUSUARIO = "ADMINISTRADOR"
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Reportes_de_rol_pasan_fechas_empleado_y_mes_a_PrParametros()
        Dim m = Entorno.Menu()
        m.ReportesToolStripMenuItem2.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmRolReportes
        Try
            ' month presets parse "01/MM/yyyy" day-first, in the program's culture
            f.cmbmes.SelectedItem = "FEBRERO"
            Assert.Equal(New Date(Now.Year, 2, 1), f.DTDESDE.Value.Date)
            Assert.Equal(New Date(Now.Year, 3, 1).AddDays(-1), f.DTHASTA.Value.Date)
            f.DTDESDE.Value = #3/1/2025# : f.DTHASTA.Value = #3/31/2025#
            f.txtcodigo.Text = "904"
            Dim antes = Largo()
            f.Button1.PerformClick()
            Assert.Contains("gallelix/empresa/DIRECTACTUAL=001", Llamada(antes, "PrParametros.exe|/REPLPER"))
            f.Button4.PerformClick()
            Llamada(antes, "PrParametros.exe|/REPPRDE " & CStr(#3/1/2025#) & " " & CStr(#3/31/2025#) & " 904")
            f.Button5.PerformClick()
            Llamada(antes, "PrParametros.exe|/REPPRRS " & CStr(#3/1/2025#) & " " & CStr(#3/31/2025#) & " 904")
            For Each o In {f.OPTGENERAL, f.OPTINDIVIDUAL, f.OPTANTICIPOS, f.OPTPLANILLAS}
                o.Checked = True
                f.Button2.PerformClick()
            Next
            Dim b = Llamada(antes, "PrParametros.exe|/REPROLGENERAL")
            Assert.Contains("gallelix/roles/MESROL=3", b)
            Assert.Contains("gallelix/roles/AÑOROL=2025", b)
            Assert.Contains("gallelix/roles/CODIGOEMP=904", b)
            For Each r In {"/REPROLINDIVIDUAL", "/REPROLDESCUENTOS", "/REPROLPLANILLAS"}
                Llamada(antes, "PrParametros.exe|" & r)
            Next
            f.Button7.PerformClick()
            Assert.Contains("gallelix/roles/MESROL=3", Llamada(antes, "PrParametros.exe|/REPROLTIPOPAGO"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Horas_trabajadas_suman_los_pares_entrada_salida_y_llenan_rephoras()
        Dim m = Entorno.Menu()
        Entorno.Empresa("delete from personal where codigo='905'")
        Empleado("905")
        Entorno.Empresa("delete from personalregistroes where empleado='905'")
        ' Rol de pagos → Marcacion de personal: employee, day, time and kind of each mark
        m.MarcacionDePersonlToolStripMenuItem.PerformClick()
        Dim marca = GALLELIX.My.MyProject.Forms.FrmRolEmpMarca
        marca.dtfecha.Value = #3/4/2025#
        For Each r In {"08:00|ENTRADA", "12:30|SALIDA", "14:00|ENTRADA", "17:15|SALIDA"}
            marca.txtempleado.Text = "905"
            marca.txthora.Text = r.Split("|"c)(0) : marca.cmbtipo.Text = r.Split("|"c)(1)
            Using d As New Dialogos()
                marca.Button1.PerformClick()
            End Using
        Next
        Assert.Equal(4, marca.DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) CStr(r.Cells(0).Value) = "905"))
        marca.Close()
        m.ReportesToolStripMenuItem2.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmRolReportes
        Try
            f.DTDESDE.Value = #3/3/2025# : f.DTHASTA.Value = #3/4/2025#
            f.txtcodigo.Text = "905"
            Dim antes = Largo()
            f.Button6.PerformClick()
            Assert.Equal(3, f.GRILLA.Rows)
            Assert.Equal("04:30", f.GRILLA.get_TextMatrix(1, 5))
            Assert.Equal("07:45", f.lbltotalhoras.Text)
            Llamada(antes, "PrParametros.exe|/REPROLHORAS")
            Assert.Equal("03:15", Entorno.Empresa("select horas from rephoras where codigo='905' and entrada='14:00'"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Respaldo_vuelca_la_base_de_la_empresa_y_la_principal_y_arranca_respaldar()
        Dim m = Entorno.Menu()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "herr-respaldo-" & Guid.NewGuid().ToString("N"))
        Dim adicional = carpeta & "-adicional"
        Directory.CreateDirectory(carpeta) : Directory.CreateDirectory(adicional)
        Entorno.Empresa("delete from bodegas where codigo='HR1'")
        NuevaBodega("HR1", "BODEGA RESPALDADA", "1.01.01")
        Using d As New Dialogos()
            m.InformacionToolStripMenuItem.PerformClick()
        End Using
        Dim f = GALLELIX.My.MyProject.Forms.FrmHerrRespaldo
        Try
            ' the folder is chosen in the dialog; the backup lands inside it
            Using d As New Dialogos(Dialogos.Con(Sub(dlg)
                                                     f.FolderBrowserDialog1.SelectedPath = carpeta
                                                     Dialogos.Controles(dlg).OfType(Of Button)().First(Function(x) x.Text = "OK").PerformClick()
                                                 End Sub))
                f.Button37.PerformClick()
            End Using
            Assert.Equal(carpeta, f.txtcarpetarespaldo.Text)
            f.txtcarpetaadicional.Text = adicional
            Dim antes = Largo()
            Using d As New Dialogos()
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Respaldada informacion " & carpeta & "\RESPALDO001.bak"))
            End Using
            Assert.Contains("BODEGA RESPALDADA", File.ReadAllText(Path.Combine(carpeta, "RESPALDO001.bak")))
            Assert.Contains("BODEGA RESPALDADA", File.ReadAllText(Path.Combine(adicional, "RESPALDO001.bak")))
            Assert.Contains("CREATE TABLE `usuarios`", File.ReadAllText(Path.Combine(carpeta, "RESPALDO.bak")))
            Assert.Equal(CStr(DateValue(Now.Date)), GetSetting("GALLELIX", "DATOSBASICOS", "FECHARESPALDOS", ""))
            Dim b = Llamada(antes, "respaldar.exe|")
            Assert.Contains("infaco/respaldos/ARCHIVO=RESPALDO001.bak", b)
            Assert.Contains("infaco/respaldos/DIRECTORIO=" & carpeta & "\", b)
        Finally
            f.Close()
            Directory.Delete(carpeta, True) : Directory.Delete(adicional, True)
        End Try
    End Sub

    ' A backup that fails (its extra folder is missing) says so instead of "Respaldada informacion".
    <Fact>
    Public Sub Respaldo_que_falla_lo_dice()
        Dim m = Entorno.Menu()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "herr-respaldo-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        Using d As New Dialogos()
            m.InformacionToolStripMenuItem.PerformClick()
        End Using
        Dim f = GALLELIX.My.MyProject.Forms.FrmHerrRespaldo
        Try
            f.txtcarpetarespaldo.Text = carpeta
            f.txtcarpetaadicional.Text = carpeta & "-falta"
            Using d As New Dialogos()
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("No se pudo completar el respaldo"))
                Assert.DoesNotContain(d.Textos, Function(t) t.Contains("Respaldada informacion"))
            End Using
        Finally
            f.Close()
            Directory.Delete(carpeta, True)
        End Try
    End Sub

    ' Herramientas › Respaldar informacion first shows the system message, left unanswered:
    ' it closes itself after 2 s (Dialogos would close it only after 5 s), then the backup opens.
    <Fact>
    Public Sub Mensaje_del_sistema_se_cierra_solo_a_los_dos_segundos()
        Dim m = Entorno.Menu()
        Dim etiqueta = "", texto = "", visto As DateTime, cerrado As DateTime
        Using d As New Dialogos(Dialogos.Con(Sub(f)
                                                 Dim msj = DirectCast(f, FrmMensajes)
                                                 etiqueta = msj.LBLETIQUETA.Text : texto = msj.TXTMENSAJE.Text
                                                 visto = DateTime.Now
                                                 AddHandler msj.FormClosed, Sub() cerrado = DateTime.Now
                                             End Sub))
            m.InformacionToolStripMenuItem.PerformClick()
        End Using
        Dim r = GALLELIX.My.MyProject.Forms.FrmHerrRespaldo
        Try
            Assert.Equal("INFORMACION", etiqueta)
            Assert.Equal("Se recomienda respaldar por lo menos 1 vez a la semana la informacion", texto)
            Assert.InRange((cerrado - visto).TotalSeconds, 1.5, 4.5)
            Assert.True(r.Visible)
        Finally
            r.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Usuarios_se_crean_buscan_restringen_por_submenu_y_eliminan()
        Dim m = Entorno.Menu()
        TIPOUSUARIO = "ADMINISTRADOR"
        For Each u In {"HERRUSR1", "HERRUSR2"}
            Entorno.Sql("GALLELIX", "delete from usuarios where usuario=@p0", u)
            Entorno.Sql("GALLELIX", "delete from restricciones_por_usuario where usuario=@p0", u)
        Next
        m.GestionToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmHerrUsrNuevo
        Try
            ' save: short password and a mismatched confirmation are refused
            f.txtusuario.Text = "HERRUSR1" : f.txtclave.Text = "ab" : f.txtconfirmaclave.Text = "ab"
            Using d As New Dialogos()
                f.Button1.PerformClick()
                f.txtclave.Text = "abc" : f.txtconfirmaclave.Text = "abd"
                f.Button1.PerformClick()
                Assert.Equal({"minimo 3 caracteres", "No coincide la clave"}, d.Textos.Select(Function(t) If(t.Contains("minimo 3"), "minimo 3 caracteres", If(t.Contains("No coincide la clave"), "No coincide la clave", t))).ToArray())
            End Using
            f.txtconfirmaclave.Text = "abc" : f.OptSuperUsr.Checked = True
            Using d As New Dialogos()
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Usuario nuevo Creado"))
            End Using
            Assert.Equal("SUPERUSUARIO", Entorno.Sql("GALLELIX", "select tipo from usuarios where usuario='HERRUSR1'"))
            Assert.Equal(EncriptarClave("abc"), Entorno.Sql("GALLELIX", "select clave from usuarios where usuario='HERRUSR1'"))
            NuevoUsuario(f, "HERRUSR2")
            ' listing
            f.TabControl1.SelectedIndex = 1
            Assert.Contains("HERRUSR2", Enumerable.Range(1, f.G.Rows - 1).Select(Function(r) f.G.get_TextMatrix(r, 0)))
            f.TabControl1.SelectedIndex = 0
            ' F1 picks a user; Actualizar (Button5) saves its modules with Ventas unticked, and the
            ' form stays open; after Nuevo (all ticked) F1 shows them as saved
            Using d As New Dialogos(Elegir("HERRUSR1"))
                Tecla(f.txtusuario, Keys.F1)
            End Using
            Assert.Equal("Actualizar", f.Button1.Text)
            f.chkventas.Checked = False
            Using d As New Dialogos()
                f.Button5.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Restricciones Actualizado"))
            End Using
            Assert.True(f.Visible)
            Assert.Equal("0|-1", CStr(Entorno.Sql("GALLELIX", "select concat(ventas,'|',compras) from usuarios where usuario='HERRUSR1'")))
            f.Button4.PerformClick()
            Using d As New Dialogos(Elegir("HERRUSR1"))
                Tecla(f.txtusuario, Keys.F1)
            End Using
            Assert.False(f.chkventas.Checked)
            Assert.True(f.chkcompras.Checked)
            ' submenu restrictions: list the menu's items, allow only one, save, list again with just
            ' that one ticked (not «Comprobantes de ingreso / egreso», which begins as it does), then
            ' copy to HERRUSR2
            f.Button6.PerformClick()
            Dim item = f.chk_list_menus.Items.Cast(Of String)().First(Function(i) i.EndsWith("SUBMENU Comprobantes"))
            f.Button10.PerformClick()
            f.chk_list_menus.SetItemChecked(f.chk_list_menus.Items.IndexOf(item), True)
            Using d As New Dialogos()
                f.Button7.PerformClick()
            End Using
            Assert.Equal(item, Entorno.Sql("GALLELIX", "select menu from restricciones_por_usuario where usuario='HERRUSR1'"))
            Assert.Equal(Format(Now, "yyyy-MM-dd"), Entorno.Sql("GALLELIX", "select date_format(fecha,'%Y-%m-%d') from restricciones_por_usuario where usuario='HERRUSR1'"))
            f.Button6.PerformClick()
            Assert.Equal({item}, f.chk_list_menus.CheckedItems.Cast(Of String)().ToArray())
            Using d As New Dialogos(Elegir("HERRUSR2"))
                f.Button11.PerformClick()
            End Using
            Assert.Equal(item, Entorno.Sql("GALLELIX", "select menu from restricciones_por_usuario where usuario='HERRUSR2'"))
            Assert.Equal(Mdlprincipal.usuario, Entorno.Sql("GALLELIX", "select administrador from restricciones_por_usuario where usuario='HERRUSR2'"))
            ' delete: after the password check of the logged-in user
            Using d As New Dialogos(Dialogos.Con(Sub(c) DirectCast(c, FrmUsuarioClave).Button1.PerformClick()), Dialogos.Boton(DialogResult.Yes))
                f.Button3.PerformClick()
            End Using
            Assert.Equal(0L, Entorno.Sql("GALLELIX", "select count(*) from usuarios where usuario='HERRUSR1'"))
            f.Button4.PerformClick()
            Assert.Equal("Guardar", f.Button1.Text)
        Finally
            f.Close()
        End Try
    End Sub

    ' The Roles tab's accounts unlocked (Button33) with the user's own password.
    Private Shared Sub Desbloquear(f As FrmHerrParam)
        Using d As New Dialogos(Dialogos.Con(Sub(c) DirectCast(c, FrmUsuarioClave).Button1.PerformClick()))
            Pulsar(f.Button33)
        End Using
    End Sub

    <Fact>
    Public Sub Parametros_cargan_y_bloquean_las_cuentas_de_rol_hasta_la_clave()
        Entorno.Empresa("delete from personal where codigo='9HERR'")
        Categoria("CATEG HERR", "400")
        Empleado("9HERR", "CATEG HERR")
        Rol(#2/1/2031#)
        ' the salaries account saved in the Roles tab, unlocked with the user's password
        Dim f = Parametros()
        Desbloquear(f)
        f.txtctasueldo.Text = "5.01.02.09"
        Using d As New Dialogos()
            Pulsar(f.Button14)
        End Using
        f.Close()
        f = Parametros()
        Try
            Assert.Equal("5.01.02.09", f.txtctasueldo.Text)
            Assert.Contains("APORTE PATRONAL IESS", Enumerable.Range(1, f.g.Rows - 1).Select(Function(r) f.g.get_TextMatrix(r, 0)))
            Assert.False(f.txtctasueldo.Enabled)
            Assert.False(f.cmbmespagoxiii.Enabled)
            ' a wrong password keeps them locked; the user's own unlocks them
            Using d As New Dialogos(Dialogos.Con(Sub(c)
                                                     DirectCast(c, FrmUsuarioClave).txtclave.Text = "mala"
                                                     ' clicked once this answer returns, so the message it shows is answered too
                                                     c.BeginInvoke(New MethodInvoker(AddressOf DirectCast(c, FrmUsuarioClave).Button1.PerformClick))
                                                 End Sub))
                Pulsar(f.Button33)
                Assert.Contains(d.Textos, Function(t) t.Contains("Clave incorrecta"))
            End Using
            Assert.False(f.txtctasueldo.Enabled)
            Desbloquear(f)
            Assert.True(f.txtctasueldo.Enabled)
            Assert.True(f.cmbmespagoxiii.Enabled)
        Finally
            f.Close()
            Entorno.Empresa("delete from rol where fecha='2031-02-28'")
        End Try
    End Sub

    ' «Cargar Datos ejemplo Empresa» writes the demo company to the current company's row and
    ' makes it the current one; the demo authorization is declined. The company is put back.
    <Fact>
    Public Sub Datos_de_ejemplo_renombran_la_empresa_actual()
        Dim f = Parametros()
        Dim nombre = EMPRESAACTUAL
        Dim otras = Entorno.Empresa("select count(*) from puntoemision where coalesce(autorizacion,'')<>'1234567890'")
        Try
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.OK), Dialogos.Boton(DialogResult.No))
                Pulsar(f.Button24)
                Assert.Contains(d.Textos, Function(t) t.Contains("Datos de ejemplo para la Empresa Actualizado"))
            End Using
            Assert.Equal("EMPRESA EJEMPLO|0100000000001|CUENCA", CStr(Entorno.Sql("GALLELIX", "select concat(nombre,'|',ruc,'|',ciudad) from empresas where directorio='001'")))
            Assert.Equal("EMPRESA EJEMPLO", EMPRESAACTUAL)
            Assert.Equal(otras, Entorno.Empresa("select count(*) from puntoemision where coalesce(autorizacion,'')<>'1234567890'"))
        Finally
            f.Close()
            ' its name put back in the Empresa tab (Actualizar), which later saves of that tab keep
            f = Parametros()
            f.txtnombreempresa.Text = nombre
            Using d As New Dialogos()
                Pulsar(f.Button4)
            End Using
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Parametros_de_rol_guardan_los_valores_de_la_grilla_y_las_cuentas()
        Dim f = Parametros()
        Try
            Dim fila = Enumerable.Range(1, f.g.Rows - 1).First(Function(r) f.g.get_TextMatrix(r, 0) = "APORTE PATRONAL IESS")
            f.g.set_TextMatrix(fila, 1, "12.15")
            f.txtctaxiii.Text = "2.01.07.04.09"
            f.cmbmespagoxiv.Text = "SEPTIEMBRE"
            Using d As New Dialogos()
                Pulsar(f.Button14)
                Assert.Contains(d.Textos, Function(t) t.Contains("Datos Rol Actualizados"))
            End Using
            Assert.Equal(12.15, CDbl(Entorno.Empresa("select valor from configurarol where concepto='APORTE PATRONAL IESS'")))
            Assert.Equal("2.01.07.04.09", GetSetting("GALLELIX", "DATOSBASICOS", "ROLXIII", ""))
            Assert.Equal("SEPTIEMBRE", GetSetting("GALLELIX", "DATOSBASICOS", "ROLMESPAGOXIV", ""))
        Finally
            Entorno.Empresa("update configurarol set valor=11.15 where concepto='APORTE PATRONAL IESS'")
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Parametros_de_inventario_cambian_el_metodo_de_costeo_solo_si_se_confirma()
        Dim f = Parametros()
        Try
            ' the method in force, PRECIOPROMEDIO, saved in this tab first
            Entorno.Empresa("delete from metodoinventario")
            f.OptPrePro.Checked = True
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                Pulsar(f.Button11)
            End Using
            f.txtctasobrantemerc.Text = "4.03.01"
            f.OptUltPre.Checked = True
            Using d As New Dialogos(Dialogos.Boton(DialogResult.No))
                Pulsar(f.Button11)
                Assert.Contains(d.Textos, Function(t) t.Contains("metodo [PRECIOPROMEDIO]"))
            End Using
            Assert.Equal("PRECIOPROMEDIO", Entorno.Empresa("select tipo from metodoinventario"))
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                Pulsar(f.Button11)
                Assert.Contains(d.Textos, Function(t) t.Contains("Datos Inventario Actualizados"))
            End Using
            Assert.Equal("ULTIMOPRECIO", Entorno.Empresa("select tipo from metodoinventario"))
            Assert.Equal("ULTIMOPRECIO", Entorno.Empresa("select max(costeoinventario) from configuracion"))
            Assert.Equal("4.03.01", GetSetting("GALLELIX", "DATOSBASICOS", "CTAINVENTARIOSOBRANTE", ""))
        Finally
            f.OptPrePro.Checked = True
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                Pulsar(f.Button11)
            End Using
            f.Close()
            Entorno.Empresa("delete from metodoinventario")
        End Try
    End Sub

    <Fact>
    Public Sub Parametros_de_impresion_se_guardan_y_los_formatos_se_disenan_en_PrParametros()
        Dim f = Parametros()
        Try
            f.cmbfacturas.Text = "IMPRESORA HERR"
            f.chkticket.Checked = True
            Using d As New Dialogos()
                Pulsar(f.Button12)
            End Using
            Assert.Equal("IMPRESORA HERR", GetSetting("GALLELIX", "DATOSBASICOS", "IMPRESIONFACT", ""))
            Assert.Equal("-1", GetSetting("GALLELIX", "DATOSBASICOS", "IMPRESION EN TICKET", ""))
            f.chkticket.Checked = False
            Using d As New Dialogos()
                Pulsar(f.Button12)
            End Using
            Dim antes = Largo()
            For Each b In {f.Button16, f.Button17, f.Button19, f.Button20, f.Button36, f.Button21}
                Pulsar(b)
            Next
            For Each s In {"CONFFFAC", "CONFFNVE", "CONFFNCR", "CONFFRET", "CONFFGRE", "CB_CIMPCH"}
                Assert.Contains("gallelix/empresa/DIRECTACTUAL=001", Llamada(antes, "PrParametros.exe|/" & s))
            Next
            ' Windows settings and the audited query tool (F3 with its key)
            Pulsar(f.Button46) : Pulsar(f.Button47) : Pulsar(f.Button48)
            Llamada(antes, "RunDll32.exe|shell32.dll,Control_RunDLL timedate.cpl")
            Llamada(antes, "Rundll32.exe|shell32.dll,Control_RunDLL Intl.cpl,,0")
            Llamada(antes, "Rundll32|Shell32.dll,SHHelpShortcuts_RunDLL PrintersFolder")
            Using d As New Dialogos(Dialogos.Escribir("111"), Dialogos.Escribir("123456"))
                Tecla(f, Keys.F3)
                Tecla(f, Keys.F3)
            End Using
            Llamada(antes, "PrParametros.exe|/CONSULTAS")
            Assert.Single(File.ReadAllText("programas.log").Substring(CInt(antes)).Split({vbLf & vbLf}, StringSplitOptions.None).Where(Function(b) b.TrimStart().StartsWith("PrParametros.exe|/CONSULTAS")))
            ' the key is the installation's setting: another key set there replaces the default one
            GALLELIX.My.MySettings.Default("ClaveConsultas") = "clave herr"
            antes = Largo()
            Using d As New Dialogos(Dialogos.Escribir("123456"), Dialogos.Escribir("clave herr"))
                Tecla(f, Keys.F3)
                Tecla(f, Keys.F3)
            End Using
            Llamada(antes, "PrParametros.exe|/CONSULTAS")
            Assert.Single(File.ReadAllText("programas.log").Substring(CInt(antes)).Split({vbLf & vbLf}, StringSplitOptions.None).Where(Function(b) b.TrimStart().StartsWith("PrParametros.exe|/CONSULTAS")))
        Finally
            GALLELIX.My.MySettings.Default.Reload()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Facturacion_electronica_avisa_al_desactivarla_con_documentos_emitidos()
        Dim f = Parametros()
        Dim compra As Long
        Try
            f.CMBFACTELECTRONICA.Text = "SI"
            f.txtfechavencimientocertificado.Text = "31/12/2030"
            Using d As New Dialogos()
                Pulsar(f.Button13)
            End Using
            Assert.Equal(1, CInt(Entorno.Empresa("select numero from numeracion where documento='FACELECTRO'")))
            ' a purchase with withholding saved meanwhile queues the withholding's e-document
            f.Close()
            compra = ComprasTests.CompraGuardada("000455", #2/2/2032#, 30)
            f = Parametros()
            f.CMBFACTELECTRONICA.Text = "NO"
            Using d As New Dialogos(Dialogos.Boton(DialogResult.No))
                Pulsar(f.Button13)
                Assert.Contains(d.Textos, Function(t) t.Contains("Ya se han generado documentos electronicos"))
            End Using
            Assert.Equal(1, CInt(Entorno.Empresa("select numero from numeracion where documento='FACELECTRO'")))
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                Pulsar(f.Button13)
            End Using
            Assert.Equal(0, CInt(Entorno.Empresa("select numero from numeracion where documento='FACELECTRO'")))
            Assert.Equal(0, FACELETRONICA)
        Finally
            Entorno.Empresa("update numeracion set numero=0 where documento='FACELECTRO'")
            Entorno.Empresa("delete from documentos_electronicos where tipo_documento='RETENCION' and numero_documento=(select numeroretencion from ingresocab where refingreso=@p0)", compra)
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Plantilla_contable_se_arma_en_la_grilla_se_guarda_abre_y_elimina()
        Entorno.Empresa("delete from plantilla where nombre='PLANT HERR'")
        Dim f = Parametros()
        Try
            Pulsar(f.Button23)
            f.txtnombreplantilla.Text = "PLANT HERR" : f.txtconceptoplantilla.Text = "COBRO HERR"
            For Each linea In {({"1.01.01.01", "2", "25.5"}), ({"4.01.01", "3", "25.5"})}
                f.gplantilla.Col = 0
                Using d As New Dialogos(Elegir(linea(0)))
                    Tecla(f.gplantilla, Keys.F4)
                End Using
                f.gplantilla.Col = CInt(linea(1))
                Escribir(f.gplantilla, linea(2))
                If linea(0) = "1.01.01.01" Then Tecla(f.gplantilla, Keys.Enter)
            Next
            Assert.Equal("VENTAS TARIFA 12%", f.gplantilla.get_TextMatrix(2, 1))
            Using d As New Dialogos()
                f.btregistra.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Registrado"))
            End Using
            Assert.Equal(25.5, CDbl(Entorno.Empresa("select haber from plantilla where nombre='PLANT HERR' and cuenta='4.01.01'")))
            Assert.Equal(0.0, CDbl(Entorno.Empresa("select haber from plantilla where nombre='PLANT HERR' and cuenta='1.01.01.01'")))
            Using d As New Dialogos(Elegir("PLANT HERR"))
                Tecla(f.txtnombreplantilla, Keys.F4)
            End Using
            Assert.Equal("Actualizar", f.btregistra.Text)
            Assert.Equal(3, f.gplantilla.Rows)
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.btelimina.PerformClick()
            End Using
            Assert.Equal(0L, Entorno.Empresa("select count(*) from plantilla where nombre='PLANT HERR'"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Compras_y_ventas_toman_el_tipo_de_flujo_y_la_cuenta_elegidos()
        Dim f = Parametros()
        Try
            Dim cuenta = f.txttransportevtas.Text
            Using d As New Dialogos(Elegir("95010201"))
                Tecla(f.txttipoflujocompra, Keys.F7)
            End Using
            Manejar(f, "txttransportevtas_GotFocus", f.txttransportevtas, EventArgs.Empty)
            Using d As New Dialogos(Elegir("95010101"))
                Tecla(f.txttipoflujoventa, Keys.F7)
            End Using
            Manejar(f, "txttransportevtas_GotFocus", f.txttransportevtas, EventArgs.Empty)
            ' a flow type picked with F7 does not land in the next account box
            Assert.Equal(cuenta, f.txttransportevtas.Text)
            Assert.Equal("95010201", f.txttipoflujocompra.Text)
            Assert.Equal("95010101", f.txttipoflujoventa.Text)
            ' an account picked from the F1 list lands in the next account box that gets focus
            Using d As New Dialogos(Elegir("4.01.05"))
                Tecla(f, Keys.F1)
            End Using
            Manejar(f, "txttransportevtas_GotFocus", f.txttransportevtas, EventArgs.Empty)
            Assert.Equal("4.01.05", f.txttransportevtas.Text)
            ' the pick is used once
            Dim antes = f.txttransporte.Text
            Manejar(f, "txttransporte_GotFocus", f.txttransporte, EventArgs.Empty)
            Assert.Equal(antes, f.txttransporte.Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Exportar_saldos_de_proveedores_resta_los_abonos_de_cada_compra()
        Const Ruc = "1790099999001"
        Entorno.Empresa("delete from proveedores where ruc=@p0", Ruc)
        Entorno.Empresa("delete from proveedorcuenta where proveedor=@p0", Ruc)
        Entorno.Empresa("delete from ingresocab where proveedor=@p0", Ruc)
        NuevoProveedor(Ruc, "PROVEEDOR HERR")
        ComprasTests.Pagar(ComprasTests.CompraGuardada("009901", #3/4/2032#, 30, Ruc), #3/5/2032#, "5", Ruc)
        File.Delete("C:\GALLELIX\SALDOSPROVEEDORESEXPORTA.XLS")
        Entorno.Menu().ToolStripMenuItem31.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmHerrExpDatos
        Try
            f.Button1.PerformClick()
        Finally
            f.Close()
        End Try
        Dim ss As Xml.Linq.XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim filas = Xml.Linq.XDocument.Load("C:\GALLELIX\SALDOSPROVEEDORESEXPORTA.XLS").Descendants(ss + "Row").
            Where(Function(r) r.Elements(ss + "Cell").Any(Function(c) c.Value = Ruc)).
            Select(Function(r) r.Elements(ss + "Cell").ToDictionary(Function(c) CInt(c.Attribute(ss + "Index")), Function(c) c.Value)).ToList()
        ' one row for the purchase (credit 10.74 - 5 paid), one zero row each for the empty NV and LC
        ' ledgers
        Assert.Equal(3, filas.Count)
        Assert.Equal({"001-001-009901", "5.74"}, {filas(0)(9), filas(0)(10)})
        Assert.Equal({"00", "0"}, {filas(1)(9), filas(1)(10)})
    End Sub

    ' The month's sales: one voided, and one of 102 units of the 100 counted, saved with Control
    ' de stock off (Parámetros, Ventas tab), which leaves the product's stock negative. A product
    ' costing 2.35 and sold at 4.10 puts cents in the stock values.
    <Fact>
    Public Sub Vision_rapida_cuenta_el_inventario_y_compara_compras_con_ventas_del_mes()
        Entorno.Empresa("delete from egresocab where year(fecha)=2031 and month(fecha)=3")
        Entorno.Empresa("delete from ingresocab where facturaproveedor='001-001-000931'")
        Entorno.Empresa("delete from lcompracab where facturaproveedor='001-001-000932'")
        Dim compra = ComprasTests.CompraGuardada("000931", #3/12/2031#, 30)
        If CLng(Entorno.Empresa("select count(*) from proveedores where ruc='1710034065'")) = 0 Then NuevoProveedor("1710034065", "PROVEEDOR LIQUIDACION")
        ComprasTests.CompraGuardada("000932", #3/13/2031#, 30, "1710034065", tipodoc:="LCOMPRA")
        VentasTests.Anular(VentasTests.FacturaA(fecha:=#3/11/2031#))
        VentasTests.ParametrosDeVentas(Sub(p) p.chkstock.Checked = False)
        If CLng(Entorno.Empresa("select count(*) from productos where codigo='VR1'")) = 0 Then NuevoProducto("VR1", "PRODUCTO VISION", 2.35, 4.1, 3)
        Dim f = GALLELIX.My.MyProject.Forms.FrmVisionRapidaEmpresa
        Try
            VentasTests.FacturaA(fecha:=#3/10/2031#, cantidad:="102")
            Entorno.Menu().ToolStripMenuItem35.PerformClick()
            f.Button1.PerformClick()
            Assert.Equal(CStr(Entorno.Empresa("select count(*) from productos where stock<0 and cbodega<>'99'")), f.lbl_items_stock_negativo.Text)
            Assert.Equal("Existe items con stock negativo.", f.lbl_items_stock_negativo_ayuda.Text)
            Assert.Equal(CStr(Entorno.Empresa("select count(*) from productos where (precio<=costo or preciom<=costo or precio3<=costo) and cbodega<>'99'")), f.lbl_items_mal_definidos.Text)
            Assert.Equal(Format(CDbl(Entorno.Empresa("select sum(stock*costo) from productos where conosiniva='*' and cbodega<>'99'")), "0.00"), f.lbl_costo_inventario.Text)
            Assert.Equal(Format(CDbl(Entorno.Empresa("select sum(stock*precio) from productos where conosiniva='*' and cbodega<>'99'")), "0.00"), f.lbl_pvp_inventario.Text)
            Assert.Equal(Format(CDbl(Entorno.Empresa("select sum(stock*(precio-costo)) from productos where conosiniva='*' and cbodega<>'99'")), "0.00"), f.lbl_utilidad_inventario.Text)
            f.Button2.PerformClick()
            f.DateTimePicker1.Value = #3/15/2031#
            Assert.Equal({"1142.40", "11.20", "1131.20", "11.20", "22.40"}, {f.lbl_ventas_facturas.Text, f.lbl_compras_facturas.Text, f.lbl_diferencia_facturas.Text, f.lbl_lc_compras.Text, f.lbl_total_compras.Text})
        Finally
            f.Close()
            VentasTests.ParametrosDeVentas(Sub(p) p.chkstock.Checked = True)
            Entorno.Empresa("delete from ingresocab where refingreso=@p0", compra)
            Entorno.Empresa("delete from lcompracab where facturaproveedor='001-001-000932'")
        End Try
    End Sub

    <Fact>
    Public Sub Provincias_se_agregan_con_Insert_y_se_borran_con_Supr()
        Entorno.Empresa("delete from provincias where codigo in ('H98','H99')")
        Entorno.Menu().ProvinciasToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProvincias
        Try
            ' a grid keeps its last row (MSFlexGrid refuses to remove it): one more province stays
            Using d As New Dialogos(Dialogos.Escribir("H98"), Dialogos.Escribir("OTRA HERR"))
                Tecla(f.GRILLA, Keys.Insert)
            End Using
            Using d As New Dialogos(Dialogos.Escribir("H99"), Dialogos.Escribir("PROVINCIA HERR"))
                Tecla(f.GRILLA, Keys.Insert)
                Assert.Contains(d.Textos, Function(t) t.Contains("Registro Ingresado"))
            End Using
            Assert.Equal("PROVINCIA HERR", Entorno.Empresa("select nombre from provincias where codigo='H99'"))
            Assert.Equal("H99", f.GRILLA.get_TextMatrix(f.GRILLA.Rows - 1, 0))
            f.GRILLA.Row = f.GRILLA.Rows - 1 : f.GRILLA.Col = 1
            Dim filas = f.GRILLA.Rows
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                Tecla(f.GRILLA, Keys.Delete)
            End Using
            Assert.Equal(0L, Entorno.Empresa("select count(*) from provincias where codigo='H99'"))
            Assert.Equal(filas - 1, f.GRILLA.Rows)
        Finally
            f.Close()
            Entorno.Empresa("delete from provincias where codigo='H98'")
        End Try
    End Sub

    ' FrmReporteCrea has no caller in the program: opened directly.
    <Fact>
    Public Sub Reporte_personalizado_se_guarda_prueba_abre_y_elimina()
        Entorno.Menu()
        TIPOUSUARIO = "ADMINISTRADOR"
        Entorno.Empresa("delete from generareporte where nombrereporte='REP HERR'")
        Entorno.Empresa("drop table if exists rptherr")
        Dim f As New FrmReporteCrea()
        f.Show()
        Try
            f.Button4.PerformClick()
            f.txtreporte.Text = "REP HERR" : f.txttituloreporte.Text = "BODEGAS HERR" : f.cmbmodulo.Text = "INVENTARIOS"
            f.txtselect1.Text = "create table RPTHERR as select codigo,descripcion from bodegas"
            f.txttablareporte.Text = "TBLHERR"
            Using d As New Dialogos()
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("tiene que comenzar con las letras RPT"))
            End Using
            f.txttablareporte.Text = "RPTHERR"
            f.chkaexcel.Checked = True
            Using d As New Dialogos()
                f.Button6.PerformClick()
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Registro guardado"))
            End Using
            Assert.Equal(Entorno.Empresa("select count(*) from bodegas"), Entorno.Empresa("select count(*) from rptherr"))
            Assert.Equal("BODEGAS HERR", Entorno.Empresa("select tituloreporte from generareporte where nombrereporte='REP HERR'"))
            f.txtreporte.Text = "REP HERR"
            Tecla(f.txtreporte, Keys.Enter)
            Assert.Equal("Actualizar", f.Button1.Text)
            Assert.True(f.chkaexcel.Checked)
            Assert.Equal("RPTHERR", f.txttablareporte.Text)
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button3.PerformClick()
            End Using
            Assert.Equal(0L, Entorno.Empresa("select count(*) from generareporte where nombrereporte='REP HERR'"))
        Finally
            f.Close()
            Entorno.Empresa("drop table if exists rptherr")
        End Try
    End Sub

    ' A python3 http.server on 127.0.0.1 serving carpeta; returns the process and its base address.
    Private Shared Function Servidor(carpeta As String, ByRef base As String) As Process
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim puerto = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim p = Process.Start(New ProcessStartInfo("python3", $"-m http.server {puerto} --bind 127.0.0.1 --directory ""{carpeta}""") With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        base = $"http://127.0.0.1:{puerto}/"
        Dim listo = Dialogos.Esperar(Function()
                                         Try
                                             Using c As New Net.Sockets.TcpClient("127.0.0.1", puerto)
                                                 Return True
                                             End Using
                                         Catch
                                             Return False
                                         End Try
                                     End Function)
        Assert.True(listo, "http.server no arranco")
        Return p
    End Function

    <Fact>
    Public Sub Street_view_y_ruta_piden_a_la_direccion_web_configurada()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "herr-web-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        Using b As New Drawing.Bitmap(4, 3)
            b.Save(Path.Combine(carpeta, "calle.png"), Drawing.Imaging.ImageFormat.Png)
        End Using
        File.WriteAllText(Path.Combine(carpeta, "ruta.xml"), "<DirectionsResponse><status>OK</status><route><summary>AV HERR</summary><copyrights>C</copyrights><waypoint_index>0</waypoint_index><leg>" &
            "<step><start_location><lat>-2.9</lat><lng>-79.0</lng></start_location><duration><value>60</value><text>1 min</text></duration><distance><text>0.5 km</text></distance><html_instructions>Norte</html_instructions></step>" &
            "<step><start_location><lat>-2.8</lat><lng>-78.9</lng></start_location><duration><value>120</value><text>2 min</text></duration><distance><text>1 km</text></distance><html_instructions>Este</html_instructions></step>" &
            "<duration><value>180</value></duration><distance><value>1500</value></distance></leg></route></DirectionsResponse>")
        File.WriteAllText(Path.Combine(carpeta, "rechazo.xml"), "<DirectionsResponse><status>REQUEST_DENIED</status></DirectionsResponse>")
        Dim base As String = Nothing
        Dim web = Servidor(carpeta, base)
        Try
            GALLELIX.My.MySettings.Default("DireccionStreetView") = base & "calle.png?"
            GALLELIX.My.MySettings.Default("DireccionRuta") = base & "ruta.xml?"
            Entorno.Menu().EliminarToolStripMenuItem.PerformClick()
            Dim f = GALLELIX.My.MyProject.Forms.FrmGoogleStreet
            Try
                f.txtDireccion.Text = "AV LOJA 1"
                f.Button1.PerformClick()
                Assert.NotNull(f.PictureBox1.Image)
                Assert.Equal(4, f.PictureBox1.Image.Width)
                Assert.StartsWith(base & "calle.png?size=" & f.nupAncho.Value & "x" & f.nupAlto.Value & "&location=AV+LOJA+1&heading=" & f.HShorizontal.Value, f.txtURL.Text)
            Finally
                f.Close()
            End Try
            ' Ventas › Clientes › Ruta google: two addresses, Calcular ruta; then a service that refuses
            Entorno.Menu().RutaGoogleToolStripMenuItem.PerformClick()
            Dim g = GALLELIX.My.MyProject.Forms.FrmGoogleRuta
            g.txtorigen.Text = "AV LOJA" : g.txtdestino.Text = "AV SOLANO"
            g.Button1.PerformClick()
            Assert.Equal({"-2.9, -79.0   1 min   0.5 km   Norte", "-2.8, -78.9   2 min   1 km   Este"}, g.lstpuntos.Items.Cast(Of String)().ToArray())
            Assert.Equal("Distancia total: 1500 m   Duracion total: 180 s", g.lblresultado.Text)
            GALLELIX.My.MySettings.Default("DireccionRuta") = base & "rechazo.xml?"
            g.Button1.PerformClick()
            Assert.Empty(g.lstpuntos.Items)
            Assert.Equal("Estado: REQUEST_DENIED", g.lblresultado.Text)
            g.Close()
            GALLELIX.My.MySettings.Default("DireccionRuta") = base & "ruta.xml?"
            Dim r As New Ruta()
            Dim puntos = r.CalcularRuta("AV LOJA", "AV SOLANO", Ruta.TipoTransporte.Andando, Ruta.RestriccionesVias.Sin_Peajes, New ArrayList From {"PARQUE CALDERON"}, True)
            Assert.Equal("OK", r.Status)
            Assert.Equal({"-2.9", "-79.0", "1 min", "0.5 km", "Norte", "-2.8", "-78.9", "2 min", "1 km", "Este"}, puntos)
            Assert.Equal("1500", r.DistanciaTotal(0))
            Assert.Contains("&origin=AV+LOJA&destination=AV+SOLANO&waypoints=optimize:true|PARQUE+CALDERON|&mode=walking&avoid=tolls", r.PeticionHTTP)
        Finally
            web.Kill()
            web.WaitForExit()
            Directory.Delete(carpeta, True)
        End Try
    End Sub

    ' FrmChat has no caller in the checkout: opened directly. It refuses to close, so it is disposed.
    <Fact>
    Public Sub Chat_envia_a_otra_pc_y_recibe_lo_que_le_escriben()
        Entorno.Menu()
        Entorno.Sql("GALLELIX", "delete from pcsenred where pc='PC-HERR'")
        ' Another PC on the network and what it writes: no screen of this one writes them.
        Entorno.Sql("GALLELIX", "insert into pcsenred(pc,usuario) values('PC-HERR','USUARIO')")
        Entorno.Sql("GALLELIX", "delete from mensajes where destino in ('PC-HERR',@p0)", My.Computer.Name)
        Dim f As New FrmChat()
        f.Show()
        Try
            Assert.Contains("PC-HERR", f.combo1.Items.Cast(Of Object)().Select(Function(i) CStr(i)))
            f.combo1.Text = "PC-HERR"
            f.txtorigen.Text = "HOLA HERR"
            Tecla(f.txtorigen, Keys.Enter)
            Assert.Equal("HOLA HERR", Entorno.Sql("GALLELIX", "select mensaje from mensajes where destino='PC-HERR' and origen=@p0", My.Computer.Name))
            Assert.Contains("HOLA HERR", f.txthistorial.Text)
            Entorno.Sql("GALLELIX", "insert into mensajes(origen,destino,mensaje) values('PC-HERR',@p0,'RESPUESTA HERR')", My.Computer.Name)
            Manejar(f, "Timer3_Tick", f.Timer3, EventArgs.Empty)
            Assert.Contains("MENSAJE DE:PC-HERR", f.txtdestino.Text)
            Assert.Contains("RESPUESTA HERR", f.txthistorial.Text)
            Assert.Equal(0L, Entorno.Sql("GALLELIX", "select count(*) from mensajes where destino=@p0", My.Computer.Name))
            ' two messages within one poll: both are shown
            Entorno.Sql("GALLELIX", "insert into mensajes(origen,destino,mensaje) values('PC-HERR',@p0,'PRIMERO HERR'),('PC-HERR',@p0,'SEGUNDO HERR')", My.Computer.Name)
            Manejar(f, "Timer3_Tick", f.Timer3, EventArgs.Empty)
            Assert.Contains("PRIMERO HERR", f.txthistorial.Text)
            Assert.Contains("SEGUNDO HERR", f.txthistorial.Text)
            Assert.Equal(0L, Entorno.Sql("GALLELIX", "select count(*) from mensajes where destino=@p0", My.Computer.Name))
        Finally
            f.Dispose()
            Entorno.Sql("GALLELIX", "delete from mensajes where destino='PC-HERR'")
        End Try
    End Sub

    ' The menu handler that would open FrmHerrReporteCrear is not wired: opened directly.
    <Fact>
    Public Sub Consulta_de_prueba_llena_la_grilla()
        Dim primera = VentasTests.FacturaA()
        Dim segunda = VentasTests.FacturaA(cantidad:="2")
        Dim f As New FrmHerrReporteCrear()
        f.Show()
        Try
            ' the default query shows its columns under the form's labels
            f.Button1.PerformClick()
            Assert.Equal({"REF", "RUC", "NOMBRE"}, {f.MyDataGridView.Columns(0).HeaderText, f.MyDataGridView.Columns(3).HeaderText, f.MyDataGridView.Columns(4).HeaderText})
            f.txtselect.Text = "select refegreso,fecha,estado,cliente,descripcion,ttotal from egresocab where refegreso in ('" & primera & "','" & segunda & "') order by refegreso"
            f.Button1.PerformClick()
            Assert.Equal(segunda, CStr(f.MyDataGridView.Rows(1).Cells(0).Value))
            ' the fixed labels name the default query's columns only: this one keeps its own
            Assert.Equal({"refegreso", "cliente", "descripcion"}, {f.MyDataGridView.Columns(0).HeaderText, f.MyDataGridView.Columns(3).HeaderText, f.MyDataGridView.Columns(4).HeaderText})
            ' preview and print need an installed printer (Mono asks CUPS): none on this machine
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Acerca_de_muestra_la_empresa_se_desvanece_y_alterna_la_imagen()
        Entorno.Menu().PrintToolStripButton.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmAcercade
        Try
            Assert.Equal(nombredeempresa, f.lblempresa.Text)
            Assert.Contains(My.Computer.Info.OSFullName, f.lblcompuinfo.Text)
            Dim visible = f.PictureBox2.Visible
            f.Button3.PerformClick()
            Assert.NotEqual(visible, f.PictureBox2.Visible)
            f.Timer1.Enabled = False
            f.Opacity = 1
            Manejar(f, "Timer1_Tick", f.Timer1, EventArgs.Empty)
            Assert.Equal(0.92, f.Opacity, 2)
        Finally
            f.Close()
        End Try
    End Sub

    ' About › «Pasos Iniciales» makes base_prueba with the table Contactos when missing, then
    ' shows the help window; pressed twice, so the second finds the database and keeps its data.
    <Fact>
    Public Sub Pasos_iniciales_crea_la_base_de_prueba_y_abre_la_ayuda()
        Entorno.Menu().PrintToolStripButton.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmAcercade
        Try
            Entorno.Sql("GALLELIX", "drop database if exists base_prueba")
            For vez = 1 To 2
                Using d As New Dialogos()
                    f.Button2.PerformClick()
                    Assert.Equal({"Pasos Iniciales"}, d.Textos)
                End Using
                If vez = 1 Then Entorno.Sql("base_prueba", "insert into contactos (nombre, apellido) values ('ANA', 'PEREZ')")
            Next
            Assert.Equal("Nombre,Apellido,Email", Entorno.Sql("GALLELIX", "select group_concat(column_name order by ordinal_position) from information_schema.columns where table_schema='base_prueba' and table_name='contactos'").ToString())
            Assert.Equal(1L, CLng(Entorno.Sql("base_prueba", "select count(*) from contactos")))
        Finally
            f.Close()
        End Try
    End Sub

    ' FrmHerrFacturaFormato has no caller: opened directly; the arrows move the number box.
    <Fact>
    Public Sub Regla_de_formato_mueve_el_numero_con_las_flechas()
        Dim f As New FrmHerrFacturaFormato()
        f.Show()
        Try
            Dim arriba = f.txtnumero.Top
            Tecla(f, Keys.Down) : Tecla(f, Keys.Down) : Tecla(f, Keys.Up)
            Assert.Equal(arriba + 1, f.txtnumero.Top)
        Finally
            f.Close()
        End Try
    End Sub

    ' Enter in the menu's search box lists the hits in FrmBusquedaGlobal; a double-click opens the record.
    <Fact>
    Public Sub Busqueda_global_copia_el_codigo_y_abre_la_pantalla_del_registro()
        Dim m = Entorno.Menu()
        Entorno.Empresa("delete from proveedores where ruc='1790099999001'")
        NuevoProveedor("1790099999001", "PROVEEDOR BUSQUEDA ZQX")
        m.TextBox1.Text = "BUSQUEDA ZQX"
        Manejar(m, "TextBox1_KeyDown", m.TextBox1, New KeyEventArgs(Keys.Enter))
        Dim f = GALLELIX.My.MyProject.Forms.FrmBusquedaGlobal
        Assert.True(f.Visible)
        Assert.Equal(2, f.grilla.Rows)
        Assert.Equal("PROVEEDORES", f.grilla.get_TextMatrix(1, 0))
        Assert.Equal("1790099999001", f.grilla.get_TextMatrix(1, 1))
        f.grilla.Row = 1
        Using d As New Dialogos()
            Manejar(f, "grilla_DblClick", f.grilla, EventArgs.Empty)
            Assert.Contains(d.Textos, Function(t) t.Contains("Copiado a portapapeles"))
        End Using
        Dim p = GALLELIX.My.MyProject.Forms.FrmProvNuevo
        Try
            Assert.True(p.Visible)
            Assert.Same(m, p.MdiParent)
            Assert.Equal("1790099999001", Clipboard.GetText())
            Assert.False(f.Visible)
        Finally
            p.Close()
        End Try
    End Sub

    ' Jobs that end the program (End) run in a child test process (the method named, of this class
    ' or the one given, marked <HerrHijo>; dato reaches it in HERR_DATO); this one waits for it and
    ' reads what it left. The dll is named by CodeBase: under shadow copying Location is a copy with
    ' no runner beside it. A child that ends by End prints no summary; one that failed, was skipped
    ' or never started does.
    Friend Shared Sub EnHijo(metodo As String, Optional clase As Type = Nothing, Optional dato As String = "")
        Dim consola = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe")
        Dim hijo As New ProcessStartInfo("mono", $"""{consola}"" ""{New Uri(GetType(HerramientasTests).Assembly.CodeBase).LocalPath}"" -method {If(clase, GetType(HerramientasTests)).FullName}.{metodo} -parallel none -noshadow") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        hijo.EnvironmentVariables("HERR_HIJO") = metodo
        hijo.EnvironmentVariables("HERR_DATO") = dato
        Using p = Process.Start(hijo)
            Dim salida = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Assert.True(p.ExitCode = 0 AndAlso Not salida.Contains("TEST EXECUTION SUMMARY"), salida)
        End Using
    End Sub

    <Fact>
    Public Sub Parametros_de_inicio_se_guardan_y_el_sistema_se_cierra()
        Try
            ' the next login's automatic backup dumps the company being opened, under its file name
            Dim copia = Path.GetFullPath("C:\GALLELIX\BDRespaldo001" & Format(Now.Date, "dddd") & ".bak")
            File.Delete(copia)
            EnHijo(NameOf(InicioHijo))
            Assert.Equal("21", GetSetting("GALLELIX", "DATOSBASICOS", "AVISARDIA", ""))
            Assert.Equal("-1", GetSetting("GALLELIX", "DATOSBASICOS", "RESPALDOAUTOMATICO_SQL", ""))
            Assert.Equal("0", GetSetting("GALLELIX", "CONFIGURACION", "CIRUC", ""))
            EnHijo(NameOf(ChatHijo))
            Assert.Contains("CREATE TABLE `cuentas`", File.ReadAllText(copia))
        Finally
            SaveSetting("GALLELIX", "DATOSBASICOS", "INICIARCHAT", "0")
            SaveSetting("GALLELIX", "DATOSBASICOS", "RESPALDOAUTOMATICO_SQL", "0")
            SaveSetting("GALLELIX", "CONFIGURACION", "CIRUC", "1")
        End Try
    End Sub

    <HerrHijo>
    Public Sub InicioHijo()
        Entorno.Inicio(Sub(f)
                           f.txtdia.Text = "21"
                           f.chkrespaldoauto.Checked = True
                           f.txtcarpetarespaldo.Text = "C:\GALLELIX"
                           f.chkruc.Checked = False
                           f.chkchat.Checked = True
                       End Sub)
    End Sub

    ' Gestión de usuarios (open as f): a new user with password abc, Guardar.
    Private Shared Sub NuevoUsuario(f As FrmHerrUsrNuevo, nombre As String)
        f.txtusuario.Text = nombre : f.txtclave.Text = "abc" : f.txtconfirmaclave.Text = "abc"
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
    End Sub

    ' An employee of a category made in Categoria empleados (salary 480, accumulating XIII) gets the
    ' payroll rows Generar rol computes for March and April 2011 and January 2012, by the settings'
    ' formulas (reserve fund and XIII a twelfth, holidays a 24th, contributions 9.45% and 11.15%,
    ' XIV a twelfth of the basic wage 450); the annual report sums 2011's.
    <Fact>
    Public Sub Rol_anual_a_Excel_suma_por_empleado_los_valores_del_anio()
        Dim m = Entorno.Menu()
        Entorno.Empresa("delete from personal where codigo='906'")
        Categoria("CATEG ANUAL", "480")
        Empleado("906", "CATEG ANUAL", True)
        For Each mes In {#3/1/2011#, #4/1/2011#, #1/1/2012#}
            Rol(mes)
        Next
        File.Delete("C:\GALLELIX\ROLANUAL2011.XLS")
        m.ReportesToolStripMenuItem2.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmRolReportes
        Try
            f.DTDESDE.Value = #6/15/2011#
            f.Button8.PerformClick()
        Finally
            f.Close()
            Entorno.Empresa("delete from rol where year(fecha) in (2011,2012)")
        End Try
        Dim ss As Xml.Linq.XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim fila = Xml.Linq.XDocument.Load("C:\GALLELIX\ROLANUAL2011.XLS").Descendants(ss + "Row").Single(Function(r) r.Elements(ss + "Cell").Any(Function(c) c.Value = "906"))
        ' C..M: salary, overtime 50%+100%, commissions, holidays, reserve fund paid+pending, C..F, XIII, XIV, IESS, income tax, employer
        Assert.Equal({"906", "PEREZ LOPEZ JUAN PABLO", "960", "0", "0", "40", "80", "1000", "80", "75", "90.72", "0", "107.04"}, fila.Elements(ss + "Cell").Select(Function(c) c.Value).ToArray())
    End Sub

    ' Runs accion while a python3 aiosmtpd server listens on 127.0.0.1:25, the mail server of this
    ' machine the program sends to when none is set, and returns the message the server printed.
    Friend Shared Function Correo(accion As Action) As String
        Dim salida As New Text.StringBuilder
        Dim p = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l 127.0.0.1:25") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler p.OutputDataReceived, Sub(s, e)
                                             SyncLock salida
                                                 salida.AppendLine(e.Data)
                                             End SyncLock
                                         End Sub
        p.BeginOutputReadLine()
        Try
            Assert.True(Dialogos.Esperar(Function()
                                             Try
                                                 Using c As New Net.Sockets.TcpClient("127.0.0.1", 25)
                                                     Return True
                                                 End Using
                                             Catch
                                                 Return False
                                             End Try
                                         End Function), "aiosmtpd no arranco")
            accion()
            Dialogos.Esperar(Function() salida.ToString().Contains("END MESSAGE"))
            SyncLock salida
                Return salida.ToString()
            End SyncLock
        Finally
            p.Kill()
            p.Close()
        End Try
    End Function

    ' Parámetros' mail button boton, answered Yes, with the company's e-mail saved as the sender
    ' (Empresa tab, Actualizar) and no mail server set: with none on port 25 it shows the error and
    ' the screen stays open; with one (Correo) it shows listo and the mail, returned, arrives.
    Private Shared Function Enviar(f As FrmHerrParam, boton As Button, listo As String) As String
        f.txtemail.Text = "gerencia@empresa.example"
        Using d As New Dialogos()
            Pulsar(f.Button4)
        End Using
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Pulsar(boton)
            Assert.Contains(d.Textos, Function(t) t.Contains("could not be sent"))
        End Using
        Assert.True(f.Visible)
        Return Correo(Sub()
                          Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                              Pulsar(boton)
                              Assert.Contains(d.Textos, Function(t) t.Contains(listo))
                          End Using
                      End Sub)
    End Function

    <Fact>
    Public Sub Informe_gerencial_guarda_enviar_al_salir_y_se_envia_al_mail_si_se_confirma()
        Dim previo = GetSetting("GALLELIX", "DATOSBASICOS", "INFORME GERENCIAL ENVIAR", "0")
        Dim f = Parametros()
        Try
            f.chkinformegerencial.Checked = True
            ' answered No: the preference is stored all the same and no mail goes out
            Using d As New Dialogos(Dialogos.Boton(DialogResult.No))
                Pulsar(f.Button25)
                Assert.DoesNotContain(d.Textos, Function(t) t.Contains("Listo informe"))
            End Using
            Assert.Equal("-1", GetSetting("GALLELIX", "DATOSBASICOS", "INFORME GERENCIAL ENVIAR", ""))
            Dim mensaje = Enviar(f, f.Button25, "Listo informe enviado al mail")
            Assert.Contains("Subject: INFORME GERENCIAL " & EMPRESAACTUAL, mensaje)
            Assert.Contains("To: gerencia@empresa.example", mensaje)
            Assert.Contains("Caja egresos: ", mensaje)
        Finally
            f.Close()
            SaveSetting("GALLELIX", "DATOSBASICOS", "INFORME GERENCIAL ENVIAR", previo)
        End Try
    End Sub

    ' An unbalanced entry: a sale saved while the sales VAT account is one the chart lacks (the
    ' sale warns and stays saved without its VAT line), beside a sale's balanced one.
    <Fact>
    Public Sub Analisis_de_desfase_envia_a_soporte_solo_los_diarios_descuadrados()
        Dim cuadrado = Entorno.Empresa("select diario from transacciones where referencia=@p0", "CV-" & VentasTests.FacturaA())
        VentasTests.ParametrosDeVentas(Sub(p) p.txtctavaloriva.Text = "9.99.99")
        Dim descuadrado = Entorno.Empresa("select diario from transacciones where referencia=@p0", "CV-" & VentasTests.FacturaA())
        Entorno.CuentasDeVentas()
        Dim f = Parametros()
        Try
            Dim mensaje = Enviar(f, f.Button26, "Listo enviado al mail soporte")
            Assert.Contains("To: soporte@soporte-tecnico.example", mensaje)
            Assert.Contains("Subject: DESFASE INFORMACION " & EMPRESAACTUAL, mensaje)
            Assert.Matches("Diario " & descuadrado & ": 1[.,]20", mensaje)
            Assert.DoesNotContain("Diario " & cuadrado & ":", mensaje)
        Finally
            f.Close()
        End Try
    End Sub

    ' Each pick runs in a fresh opening of the window: the code disposes FolderBrowserDialog1 after
    ' each use, and Mono then shows no dialog for it again (it answers OK at once).
    <Fact>
    Public Sub Respaldo_toma_las_carpetas_elegidas_en_el_dialogo_y_cancelar_no_cambia_nada()
        Dim m = Entorno.Menu()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "herr-carpeta-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        ' opens the window from the menu and clicks boton, answering the folder browser by pressing
        ' its button texto after choosing ruta (when given)
        Dim usar = Function(boton As Func(Of FrmHerrRespaldo, Button), texto As String, ruta As String) As FrmHerrRespaldo
                       Using d As New Dialogos()
                           m.InformacionToolStripMenuItem.PerformClick()
                       End Using
                       Dim f = GALLELIX.My.MyProject.Forms.FrmHerrRespaldo
                       Using d As New Dialogos(Dialogos.Con(Sub(dlg)
                                                                If ruta IsNot Nothing Then f.FolderBrowserDialog1.SelectedPath = ruta
                                                                Dialogos.Controles(dlg).OfType(Of Button)().First(Function(b) b.Text = texto).PerformClick()
                                                            End Sub))
                           boton(f).PerformClick()
                           Assert.Equal(1, d.Textos.Count)
                       End Using
                       Return f
                   End Function
        Try
            Dim f = usar(Function(x) x.Button37, "OK", carpeta)
            Assert.Equal(carpeta, f.txtcarpetarespaldo.Text)
            f.Close()
            f = usar(Function(x) x.Button3, "OK", carpeta)
            Assert.Equal(carpeta, f.txtcarpetaadicional.Text)
            f.Close()
            f = usar(Function(x) x.Button3, "Cancel", Path.GetTempPath())
            Assert.Equal(GetSetting("GALLELIX", "DATOSBASICOS", "CARPETARESPALDOADICIONAL", "C:\GALLELIX"), f.txtcarpetaadicional.Text)
            f.Close()
        Finally
            Directory.Delete(carpeta)
        End Try
    End Sub

    ' The next start after the Inicio tab asked for the chat: the chat opens with the menu.
    <HerrHijo>
    Public Sub ChatHijo()
        Dim m = Entorno.Menu()
        Assert.True(Application.OpenForms.OfType(Of FrmChat)().Any(Function(c) c.Visible), "no se abrio el chat")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            m.SalirDelSistemaToolStripMenuItem.PerformClick()
        End Using
    End Sub

    ' FrmHerrParam's Compras and Ventas "Actualizar" keep every value their tab shows: each box,
    ' choice and check is shown again when the screen is opened anew. The first values are put
    ' back the same way.
    <Fact>
    Public Sub Actualizar_de_compras_y_ventas_guarda_cada_valor_de_su_ficha()
        Dim valores = Function(f As FrmHerrParam) Dialogos.Controles(f.TabPage4).Concat(Dialogos.Controles(f.TabPage5)).Where(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox OrElse TypeOf c Is CheckBox OrElse TypeOf c Is RadioButton).ToDictionary(Function(c) c.Name, Function(c) If(TypeOf c Is CheckBox, CStr(DirectCast(c, CheckBox).Checked), If(TypeOf c Is RadioButton, CStr(DirectCast(c, RadioButton).Checked), c.Text)))
        Dim guardar = Sub(f As FrmHerrParam, nuevos As Dictionary(Of String, String))
                          For Each c In Dialogos.Controles(f.TabPage4).Concat(Dialogos.Controles(f.TabPage5)).Where(Function(x) nuevos.ContainsKey(x.Name))
                              If TypeOf c Is CheckBox Then DirectCast(c, CheckBox).Checked = CBool(nuevos(c.Name)) Else If TypeOf c Is RadioButton Then DirectCast(c, RadioButton).Checked = CBool(nuevos(c.Name)) Else c.Text = nuevos(c.Name)
                          Next
                          Using d As New Dialogos()
                              Pulsar(f.Button1)
                              Pulsar(f.Button3)
                              Assert.Contains(d.Textos, Function(t) t.Contains("Datos de Compras Actualizados"))
                              Assert.Contains(d.Textos, Function(t) t.Contains("Datos de Ventas Actualizados"))
                          End Using
                          f.Close()
                      End Sub
        Dim primeros = valores(Parametros())
        ' Not of these: the hidden withholding authorization (the numbering screen's); the price
        ' options go as one.
        Dim otros = primeros.Where(Function(v) v.Key <> "txtautorizaretencion" AndAlso Not v.Key.StartsWith("opt")).ToDictionary(Function(v) v.Key, Function(v) If(v.Value = "True" OrElse v.Value = "False", CStr(Not CBool(v.Value)), CStr(700 + primeros.Keys.ToList().IndexOf(v.Key))))
        otros("CMBTIPODOCDEFAULT") = "NVENTA" : otros("cmb_preguntar_destino_imp") = "Pdf" : otros("optpreciomay") = "True"
        Try
            guardar(GALLELIX.My.MyProject.Forms.FrmHerrParam, otros)
            Dim vistos = valores(Parametros())
            For Each v In otros
                Assert.Equal(v.Key & "=" & v.Value, v.Key & "=" & vistos(v.Key))
            Next
        Finally
            guardar(Parametros(), primeros.Where(Function(v) v.Key <> "txtautorizaretencion").ToDictionary(Function(v) v.Key, Function(v) v.Value))
        End Try
    End Sub
End Class

' A test that runs only in the child process HerramientasTests.EnHijo starts for it.
Public Class HerrHijoAttribute
    Inherits FactAttribute
    Public Sub New(<Runtime.CompilerServices.CallerMemberName> Optional metodo As String = "")
        If Environment.GetEnvironmentVariable("HERR_HIJO") <> metodo Then Skip = "corre en el proceso hijo que abre HerramientasTests.EnHijo"
    End Sub
End Class
