Imports ADODB
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class mdimenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens its own connection to the users database, reads the row of the logged-in user and sets
    ''' the visibility of each of the eight top-level modules from one column of that row. Each
    ''' column must hold a value convertible to Boolean, and a Null there raises a cast error before
    ''' the remaining menus are set. When no row matches, every menu keeps the visibility it already
    ''' had.
    ''' </summary>
    Public Sub RestriccionesDeUsuario()

        Dim conex As New Connection
        ' The client-side cursor location is set before Open so that recordsets opened on this
        ' connection use it.
        conex.CursorLocation = CursorLocationEnum.adUseClient
        ' For Access, the connection text is joined as the NombreCONEXION prefix, then
        ' UNIDADoRED\NOMBREINFACO\USUARIOS.MDB;, then the password fragment. Any other TipoBase
        ' takes the complete string held in NombreCONEXIONUSUARIO instead.
        If TipoBase = "ACCESS" Then
            conex.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
        Else
            conex.Open(NombreCONEXIONUSUARIO)
        End If
        Dim Usua As New Recordset

        ' Replace doubles every single quote, so a name such as O'NEIL becomes O''NEIL and stays
        ' inside the SQL literal. A forward-only, read-only cursor is enough because only the
        ' first row is read.
        Usua.Open("select * from usuarios WHERE USUARIO='" & Replace(usuario, "'", "''") & "'", conex, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        ' Only the first matching row is used, and duplicate user names beyond it are ignored.
        If Usua.EOF = False Then
            MnuInventarios.Visible = Usua.Fields("MODULOINV").Value
            MnuCompras.Visible = Usua.Fields("COMPRAS").Value
            MnuVentas.Visible = Usua.Fields("ventas").Value
            MnuSri.Visible = Usua.Fields("sri").Value
            MnuConciliacion.Visible = Usua.Fields("conciliacion").Value
            MnuContabilidad.Visible = Usua.Fields("MODULOCON").Value
            MnuRol.Visible = Usua.Fields("roles").Value
            MnuHerramientas.Visible = Usua.Fields("herramientas").Value
        End If
        ' The recordset is closed before the connection it was opened on.
        Usua.Close()
        conex.Close()
    End Sub



    ''' <summary>
    ''' ShowDialog opens the registration form modally and outside the MDI frame, so the menu waits
    ''' until it is closed.
    ''' </summary>
    Private Sub RegistrarSistemaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNURegistrarSistema.Click
        FrmHerrRegistrar.ShowDialog()
    End Sub

    ''' <summary>
    ''' Setting MdiParent before Show makes the default form instance a child window of this frame.
    ''' A second click reuses that same default instance while it is still open, instead of creating
    ''' a new one.
    ''' </summary>
    Private Sub EmisionDeChequesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmisionDeChequesToolStripMenuItem.Click
        FrmCBChequeEmision.MdiParent = Me
        FrmCBChequeEmision.Show()
    End Sub

    ''' <summary>
    ''' Same MDI-child pattern as cheque issuing: parent first, then Show.
    ''' </summary>
    Private Sub AnularChequesEmitidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnularChequesEmitidosToolStripMenuItem.Click
        FrmCBChequeAnula.MdiParent = Me
        FrmCBChequeAnula.Show()
    End Sub

    Private Sub IngresarChequesRecibidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IngresarChequesRecibidosToolStripMenuItem.Click
        FrmCBChequerecibido.MdiParent = Me
        FrmCBChequerecibido.Show()
    End Sub

    Private Sub IngresarChequesDebitadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IngresarChequesDebitadosToolStripMenuItem.Click
        FrmCBChequedebitado.MdiParent = Me
        FrmCBChequedebitado.Show()
    End Sub

    Private Sub IngresarChequesAcreditadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IngresarChequesAcreditadosToolStripMenuItem.Click
        FrmCBChequeacreditado.MdiParent = Me
        FrmCBChequeacreditado.Show()
    End Sub

    Private Sub MantenimientoManualDeChequesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MantenimientoManualDeChequesToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Same MDI-child pattern, opening the bank debit/credit document entry.
    ''' </summary>
    Private Sub IngresarDocumentosDebitocreditoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IngresarDocumentosDebitocreditoToolStripMenuItem.Click
        FrmCBDocumento.MdiParent = Me
        FrmCBDocumento.Show()
    End Sub

    Private Sub MantenimientoDocumentosDebitocreditoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MantenimientoDocumentosDebitocreditoToolStripMenuItem.Click
        FrmCBDocumentosMant.MdiParent = Me
        FrmCBDocumentosMant.Show()
    End Sub

    Private Sub AsignarChequesADepositosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsignarChequesADepositosToolStripMenuItem.Click

    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FrmAcercade.MdiParent = Me
        FrmAcercade.Show()
    End Sub


    Private Sub PasosInicialesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FrmAyudaPasIni.MdiParent = Me
        FrmAyudaPasIni.Show()
    End Sub
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        FrmClixCobrarTarj.MdiParent = Me
        FrmClixCobrarTarj.Show()
    End Sub

    ''' <summary>
    ''' The audit row is written first. The two SaveSetting calls store the current company
    ''' directory and warehouse code under the NOMBREINFACO application key before the outside
    ''' program is launched, so both values are already in place when it starts.
    ''' </summary>
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click

        RegistrarAuditoria("", "GENERADOR DE CODIGOS DE BARRAS", "INVENTARIOS", usuario)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        SaveSetting(NOMBREINFACO, "BODEGAACTUAL", "CODIGO", CODIGOBODEGA)
        ' Shell returns at once and does not wait for the program. The path is always on drive C,
        ' whatever UNIDADoRED holds, and the /CODBARRAS switch is the only argument passed.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CODBARRAS", AppWinStyle.NormalFocus)


    End Sub

    Private Sub MnuVentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuVentas.Click

    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        FrmHerrAnalisisGlobal.MdiParent = Me
        FrmHerrAnalisisGlobal.Show()
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        FrmProdListImagenes.MdiParent = Me
        FrmProdListImagenes.Show()
    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        FrmCliAnticipos.MdiParent = Me
        FrmCliAnticipos.Show()
    End Sub

    Private Sub DescarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescarToolStripMenuItem.Click
        FrmDescargarArchivo.MdiParent = Me
        FrmDescargarArchivo.Show()
    End Sub

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        FrmRolVacaciones.MdiParent = Me
        FrmRolVacaciones.Show()
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        FrmContaAsiento.MdiParent = Me
        FrmContaAsiento.Show()
    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        FrmContaAsientoCierre.MdiParent = Me
        FrmContaAsientoCierre.Show()
    End Sub

    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click
        FrmCompraND.MdiParent = Me
        FrmCompraND.Show()
    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        FrmVentaND.MdiParent = Me
        FrmVentaND.Show()
    End Sub

    Private Sub ClientesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Loads a report file from a fixed path and points every table of its main database at one
    ''' ConnectionInfo. It then hands the document to the viewer on FrmReporte and shows that form,
    ''' which is not made an MDI child.
    ''' </summary>
    Private Sub CrystToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cryrepdoc As New ReportDocument
        Dim logoninfo As New TableLogOnInfo
        Dim logoninfos As New TableLogOnInfos
        Dim table As Table
        Dim tables As Tables

        Dim crconinfo As New ConnectionInfo

        cryrepdoc.Load("c:\reporte.rpt")

        With crconinfo
            .ServerName = "dbserver.example"
            .DatabaseName = "C:\" & NOMBREINFACO & "\001\bdinv.mdb"
            .UserID = ""
            .Password = "<DB_PASSWORD>"
        End With

        tables = cryrepdoc.Database.Tables()
        ' Log-on data is applied table by table: each table's LogOnInfo is fetched, given the
        ' shared ConnectionInfo and applied back. A table the loop does not reach keeps the
        ' connection stored in the report.
        For Each table In tables
            logoninfo = table.LogOnInfo
            logoninfo.ConnectionInfo = crconinfo
            table.ApplyLogOnInfo(logoninfo)
        Next

        'Por último, establecemos el informe como origen de datos
        'para el visor (suponiendo que ya tenemos un visor cargado 'en el formulario):

        FrmReporte.CrystalReportViewer1.ReportSource = cryrepdoc
        ' The viewer is refreshed after ReportSource is set, so it queries with the log-on data
        ' applied above.
        FrmReporte.CrystalReportViewer1.Refresh()

        FrmReporte.Show()
    End Sub


    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem20.Click
        FrmBancoTarjCred.MdiParent = Me
        FrmBancoTarjCred.Show()
    End Sub

    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click
        FrmCBChequeDepositadoBanco.MdiParent = Me
        FrmCBChequeDepositadoBanco.Show()
    End Sub

    Private Sub ToolStripMenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem22.Click
        FrmCBBancosConcilia.MdiParent = Me
        FrmCBBancosConcilia.Show()
    End Sub

    Private Sub ToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem23.Click
        FrmContaNotasAdi.MdiParent = Me
        FrmContaNotasAdi.Show()
    End Sub

    Private Sub NotasAdicionalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotasAdicionalesToolStripMenuItem.Click
        FrmContaNotasAdiRep.MdiParent = Me
        FrmContaNotasAdiRep.Show()
    End Sub

    Private Sub ToolStripMenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem24.Click
        FrmContaTipoFlujo.MdiParent = Me
        FrmContaTipoFlujo.Show()
    End Sub

    ''' <summary>
    ''' The accounts are updated first and the company directory is saved before the reports program
    ''' starts with /REPCTAS, so that program starts after both steps are done.
    ''' </summary>
    Private Sub ToolStripMenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        actualizarcuentanifs()
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCTAS", AppWinStyle.NormalFocus)
    End Sub

    Private Sub ToolStripMenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem26.Click
        FrmSRITipoPago.MdiParent = Me
        FrmSRITipoPago.Show()
    End Sub

    Private Sub CierreDeCajaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CierreDeCajaToolStripMenuItem.Click
        FrmCajaCierre.MdiParent = Me
        FrmCajaCierre.Show()
    End Sub

    Private Sub ReporteDiaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReporteDiaToolStripMenuItem1.Click
        FrmCajaRep.MdiParent = Me
        FrmCajaRep.Show()
    End Sub

    Private Sub ToolStripMenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem27.Click
        ' The warning is shown modally, so the audit form opens only after the user dismisses it.
        FrmMensajes.TXTMENSAJE.Text = "PRECAUCION: " & vbCrLf & vbCrLf & " Esta Herramienta es de uso exclusivo del Administrador, para revision Global de Informacion "
        FrmMensajes.ShowDialog()
        FrmAuditoria.MdiParent = Me
        FrmAuditoria.Show()
    End Sub

    Private Sub NuevaVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevaVentaToolStripMenuItem.Click
        ' Show followed by Hide loads the FrmBloqueo default instance, so its Load code runs,
        ' without leaving it on screen before the sale form opens.
        FrmBloqueo.Show()
        FrmBloqueo.Hide()
        FrmVentaNuevo.MdiParent = Me
        FrmVentaNuevo.Show()


    End Sub

    Private Sub NuevaCompraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevaCompraToolStripMenuItem.Click
        ' Same load-and-hide step as for a new sale, run before the purchase form opens.
        FrmBloqueo.Show()
        FrmBloqueo.Hide()
        FrmCompraNuevo1.MdiParent = Me
        FrmCompraNuevo1.Show()

    End Sub

    Private Sub RepaldarInformacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepaldarInformacionToolStripMenuItem.Click
        ' The reminder is modal, and the backup form opens only after it is closed.
        FrmMensajes.TXTMENSAJE.Text = "Se recomienda respaldar por lo menos 1 vez a la semana la informacion"
        FrmMensajes.ShowDialog()
        FrmHerrRespaldo.MdiParent = Me
        FrmHerrRespaldo.Show()
    End Sub

    Private Sub SalirDelSistemaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirDelSistemaToolStripMenuItem.Click
        ' With On Error Resume Next, an error in the audit, the registry reads or the report is
        ' skipped, and the exit still goes on to End.
        On Error Resume Next
        If MsgBox("Realmente desea salir?", MsgBoxStyle.YesNo, "Salir...") = MsgBoxResult.Yes Then

            RegistrarAuditoria("", "SALIR DEL SISTEMA", "INGRESO", usuario)


            ' The registry value is keyed by today's date as text, so it is empty only on the
            ' first exit of each day. On that exit the management report is sent when the INFORME
            ' GERENCIAL ENVIAR setting parses to a non-zero number: for example "1" gives Val 1
            ' and sends the report, while "" or "0" gives 0 and skips it.
            If GetSetting(NOMBREINFACO, "CONTROLAR FECHAS", Now.Date, "") = "" Then
                If Not Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "INFORME GERENCIAL ENVIAR", "")) = 0 Then
                    INFORMEGERENCIAL()
                End If
            End If
            ' Marking the day with "SI" makes later exits on the same date skip the report. End
            ' then stops the process at once, without raising form closing events.
            Call SaveSetting(NOMBREINFACO, "CONTROLAR FECHAS", Now.Date, "SI")
            End
        End If
    End Sub

    Private Sub StatusStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStrip.ItemClicked

    End Sub

    Private Sub ToolStripMenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem28.Click
        ' Same load-and-hide step for FrmBloqueo before the new product form opens.
        FrmBloqueo.Show()
        FrmBloqueo.Hide()
        FrmProdNuevo.MdiParent = Me
        FrmProdNuevo.Show()
    End Sub

    Private Sub DefinirCentrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirCentrosToolStripMenuItem.Click
    End Sub

    Private Sub FormulaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormulaciónToolStripMenuItem.Click
    End Sub

    Private Sub OrdenesDeProducciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrdenesDeProducciónToolStripMenuItem.Click
    End Sub

    Private Sub ProcesosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcesosToolStripMenuItem.Click
    End Sub

    Private Sub FinalizarOrdenesDeProducciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinalizarOrdenesDeProducciónToolStripMenuItem.Click
    End Sub

    Private Sub PdfToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub FacturacionElectronicaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem29.Click
        FrmProvAnticipos.MdiParent = Me
        FrmProvAnticipos.Show()

    End Sub

    Private Sub ToolStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked

    End Sub

    Private Sub SoporteMMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FrmSoporte.Show()
    End Sub

    Private Sub SoporteMMToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoporteMMToolStripMenuItem1.Click
        ' The support form is shown as a plain top-level window, not as an MDI child.
        FrmSoporte.Show()
    End Sub

    ''' <summary>
    ''' Checks for an update. It downloads datos.txt by FTP, reads the revision, notes and address
    ''' from it, and writes the address to directorio.txt. If no folder named after the revision
    ''' exists under actualizaciones, it offers to start the downloader and then ends the program.
    ''' </summary>
    Private Sub ActualizarSistemaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizarSistemaToolStripMenuItem.Click

        Dim consulta As Integer
        consulta = MsgBox("Esta operacion suele durar alrededor de cinco segundos, ¿ desea continuar? ", MsgBoxStyle.YesNo)
        If consulta = vbNo Then Exit Sub

        ' The folder is created only when it is missing, so the later download and existence
        ' checks always have a target directory.
        If System.IO.Directory.Exists("c:\" & NOMBREINFACO & "\actualizaciones\") = False Then MkDir("c:\" & NOMBREINFACO & "\actualizaciones\")

        Dim archivo As String = "datos.txt"

        ' This local usuario hides the class-level usuario for the rest of the method. Here it
        ' holds the FTP user name, not the logged-in user.
        Dim puerto As String, usuario As String, Clave As String
        Dim tema As String = "GALLELIX"
        ' The address is a plain concatenation of the DireccionFTP setting and "gallelix", so any
        ' separator has to be part of the stored setting.
        puerto = My.Settings.DireccionFTP & tema.ToLower
        usuario = My.Settings.UsuarioFTP
        Clave = My.Settings.ClaveFTP

        DescargaArchivo(archivo, "c:\" & NOMBREINFACO & "\actualizaciones\" & archivo, usuario, Clave, puerto)

        ' Whether DescargaArchivo succeeded is judged only by the file being on disk afterwards.
        ' When it is absent, the method reports that there are no updates and stops.
        If System.IO.File.Exists("c:\" & NOMBREINFACO & "\actualizaciones\datos.txt") = False Then
            MsgBox("No hay actualizaciones pendientes...", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim ARCHIVONUEVO As System.IO.StreamReader
        ARCHIVONUEVO = New System.IO.StreamReader("c:\" & NOMBREINFACO & "\actualizaciones\datos.txt")

        Dim lineaarchivo As String = ""
        Dim numerolinea As Long = 0

        Dim revision As String = ""
        Dim notas As String = ""
        Dim direc As String = ""

        Do
            lineaarchivo = ARCHIVONUEVO.ReadLine
            If Not lineaarchivo Is Nothing Then
                numerolinea = numerolinea + 1
                If numerolinea = 1 Then revision = lineaarchivo
                If numerolinea = 3 Then notas = lineaarchivo
                If numerolinea = 5 Then direc = lineaarchivo
            End If
        Loop Until lineaarchivo Is Nothing

        ARCHIVONUEVO.Close()

        'creando el archivo de texto de la direccion de ftp para el instalador de actualizaciones

        Dim fichtextoinfacols As String
        ' File.Create replaces any earlier directorio.txt. GetBytes never writes a byte-order
        ' mark, so the file holds exactly the UTF-8 bytes of the address line.
        fichtextoinfacols = "c:\" & NOMBREINFACO & "\directorio.txt"
        Dim fs As System.IO.FileStream = System.IO.File.Create(fichtextoinfacols)
        Dim info As Byte() = New System.Text.UTF8Encoding(True).GetBytes(direc)
        fs.Write(info, 0, info.Length)
        fs.Close()

        ' A folder named after the revision marks that revision as already present. When revision
        ' is "", the path is the actualizaciones folder itself, which was created above, so this
        ' branch also reports no updates.
        If System.IO.Directory.Exists("c:\" & NOMBREINFACO & "\actualizaciones\" & revision) = True Then
            MsgBox("No hay actualizaciones pendientes...", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim RESPUESTA As Integer
        RESPUESTA = MsgBox("Existe una actualizacion pendiente del " & revision & " con la descripcion ( " & notas & " ) ¿desea descargar los archivos para actualizar el sistema ahora? ", MsgBoxStyle.YesNo)
        ' Only after a Yes is the downloader launched, and End then closes the program so it does
        ' not keep running while files are replaced.
        If RESPUESTA = vbYes Then
            Shell("c:\" & NOMBREINFACO & "\MMdescarga.exe", AppWinStyle.NormalFocus)
            End
        End If

    End Sub

    Private Sub EliminarCierreDiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarCierreDiaToolStripMenuItem.Click
        FrmCajaCierreEliminar.MdiParent = Me
        FrmCajaCierreEliminar.Show()
    End Sub

    Private Sub ToolStripMenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem30.Click
        FrmTransportistas.MdiParent = Me
        FrmTransportistas.Show()
    End Sub

    Private Sub CrearToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FrmHerrReporteCrear.Show()
    End Sub

    Private Sub VisualizarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FrmHerrReporteVisualiza.Show()
    End Sub

    Private Sub PasosInicialesParaEmpezarConINFACOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasosInicialesParaEmpezarConINFACOToolStripMenuItem.Click
        FrmINFACOPasosiniciales.ShowDialog()
    End Sub

    Private Sub EnvioMasivoDeCorreoAClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnvioMasivoDeCorreoAClientesToolStripMenuItem.Click
        FrmCliEnviomasivocorreo.MdiParent = Me
        FrmCliEnviomasivocorreo.Show()

    End Sub

    Private Sub RegistroDeEventosDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistroDeEventosDeClientesToolStripMenuItem.Click
        FrmCliCRM.MdiParent = Me
        FrmCliCRM.Show()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clicking the box clears whatever text it held.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        TextBox1.Text = ""
    End Sub

End Class
