Imports System.Xml.Linq
Imports MySqlConnector
Imports GALLELIX

' GALLELIX's outside pieces through its own code: an Excel export (stubs/Excel), the delivery-note
' PDF (iTextSharp) and its viewer, PrParametros started from a report menu and a report form
' (stubs/programas, installed in the working directory by instalar.sh), and the management
' report mailed on exit to a local SMTP server on port 25 (python3-aiosmtpd). Company DB
' GALLELIX001 on the private MariaDB (stubs/db/start.sh, 005_GALLELIX/db/crear.sh). Paths like
' C:\GALLELIX\X run without MONO_IOMAP: they name a file of that literal name in the working
' directory.
Public Class FueraTests
    Private Const Ruc As String = "1790000001001"
    Private Shared desde As Long

    ' The session the login leaves (Entorno.Menu) and the customer the exports show.
    Private Shared Sub Sesion()
        Entorno.Menu()
        desde = If(File.Exists("programas.log"), New FileInfo("programas.log").Length, 0)
        Entorno.NuevoCliente(Ruc, "CLIENTE FUERA")
    End Sub

    ' The block programas.exe logged since Sesion for a call whose first line starts with inicio.
    Private Shared Function Llamada(inicio As String) As String
        Dim bloque As String = Nothing
        Dialogos.Esperar(Function()
                             If Not File.Exists("programas.log") Then Return False
                             ' The last piece may be a call still being written: only ended blocks count.
                             Dim bloques = Text.Encoding.UTF8.GetString(File.ReadAllBytes("programas.log").Skip(CInt(desde)).ToArray()).Split({vbLf & vbLf}, StringSplitOptions.None)
                             bloque = bloques.Take(bloques.Length - 1).LastOrDefault(Function(b) b.TrimStart().StartsWith(inicio))
                             Return bloque IsNot Nothing
                         End Function, 20000)
        Assert.NotNull(bloque)
        Return bloque
    End Function

    <Fact>
    Public Sub Exportar_clientes_a_Excel_escribe_sus_filas_con_las_columnas_de_texto()
        Sesion()
        File.Delete("C:\GALLELIX\LISTADOCLIENTESEXPORTA.XLS")
        Entorno.Menu().ToolStripMenuItem31.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmHerrExpDatos
        f.Button6.PerformClick()
        f.Close()
        Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim filas = XDocument.Load("C:\GALLELIX\LISTADOCLIENTESEXPORTA.XLS").Descendants(ss + "Row")
        ' the headers of row 4 stay above the customers
        Assert.Contains(filas, Function(r) r.Attribute(ss + "Index")?.Value = "4" AndAlso r.Elements(ss + "Cell").First().Value = "RUC ")
        Dim fila = filas.Single(Function(r) r.Elements(ss + "Cell").Any(Function(c) c.Value = Ruc))
        Dim celda = Function(i As Integer) fila.Elements(ss + "Cell").Single(Function(c) CInt(c.Attribute(ss + "Index")) = i).Element(ss + "Data")
        Assert.Equal("CLIENTE FUERA", celda(2).Value)
        ' columns A and I are formatted as text ("@"): the RUC and "00" stay text; J is a number
        Assert.Equal({"String", "String", "00", "Number"}, {celda(1).Attribute(ss + "Type").Value, celda(9).Attribute(ss + "Type").Value, celda(9).Value, celda(10).Attribute(ss + "Type").Value})
    End Sub

    <Fact>
    Public Sub Nota_de_entrega_en_PDF_lleva_las_lineas_y_se_abre_en_el_visor()
        Sesion()
        Dim nota = CStr(Val(VentasTests.FacturaA(Ruc, tipo:="NENTREGA", cantidad:="3")))
        ' The PDF viewer, in Parámetros (Actualizar of the electronic-invoicing tab).
        Entorno.LectorPdf()
        Dim pdf = "C:\GALLELIX\comprobantes\" & nota & ".pdf"
        File.Delete(pdf)
        Dim f As New frm_reporte_nentrega()
        f.lbl_nota_entrega.Text = nota
        f.Show()
        f.btn_imprimir.PerformClick()
        Dim texto As String
        Using p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            texto = p.StandardOutput.ReadToEnd()
        End Using
        Assert.Contains("NOTA DE ENTREGA #: " & nota, texto)
        Assert.Contains("CLIENTE FUERA", texto)
        Assert.Matches("3\s+VT1\s+PRODUCTO VENTAS\s+10\.00\s+30\.00", texto)
        Assert.Matches("Total:\s+33\.60", texto)
        Llamada("lector-pdf.exe|" & pdf)
    End Sub

    <Fact>
    Public Sub Menu_de_reporte_de_bodegas_arranca_PrParametros_con_el_directorio_de_la_empresa()
        Sesion()
        DIRECTORIOACTUAL = "007"
        Try
            Entorno.Menu().ReportesToolStripMenuItem3.PerformClick()
            Assert.Contains("gallelix/empresa/DIRECTACTUAL=007", Llamada("PrParametros.exe|/BOD"))
        Finally
            DIRECTORIOACTUAL = "001"
        End Try
    End Sub

    <Fact>
    Public Sub Reporte_de_caja_pasa_la_fecha_y_el_usuario_elegido_a_PrParametros()
        Sesion()
        Dim f As New FrmCajaRep()
        f.Show()
        f.dtfecha.Value = #1/15/2024#
        f.cmbusuarios.Text = "CAJERO2"
        f.Button1.PerformClick()
        f.Close()
        Dim bloque = Llamada("PrParametros.exe|/REPCAJA " & CStr(#1/15/2024#))
        Assert.Contains("gallelix/usuarios/SELECCIONADO=CAJERO2", bloque)
    End Sub

    ' Exiting ends the process (End), so the exit runs in a child test process while this one
    ' holds the mail server (HerramientasTests.Correo).
    <Fact>
    Public Sub Salir_con_el_informe_gerencial_activo_envia_el_correo()
        Dim consola = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe")
        Dim hijo As New ProcessStartInfo("mono", $"""{consola}"" ""{New Uri(GetType(FueraTests).Assembly.CodeBase).LocalPath}"" -method GALLELIX.Tests.FueraTests.Salida -parallel none -noshadow") With {.UseShellExecute = False}
        hijo.EnvironmentVariables("FUERA_SMTP") = "25"
        Dim correo = HerramientasTests.Correo(Sub()
                                                  Using p = Process.Start(hijo)
                                                      p.WaitForExit(120000)
                                                  End Using
                                              End Sub)
        Assert.Contains("Subject: INFORME GERENCIAL " & CStr(Entorno.Sql("GALLELIX", "select nombre from empresas where directorio='001'")), correo)
        Assert.Contains("To: gerencia@empresa.example", correo)
    End Sub

    <EnProcesoHijo>
    Public Sub Salida()
        Sesion()
        ' Parámetros: the company's e-mail (Empresa) and the management report sent on exit, not
        ' sent now; no mail server set.
        Dim p = Entorno.Parametros()
        p.txtemail.Text = "gerencia@empresa.example" : p.chkinformegerencial.Checked = True
        Using d As New Dialogos()
            Pulsar(p.Button4)
            Pulsar(p.Button25)
        End Using
        p.Close()
        SaveSetting("GALLELIX", "CONTROLAR FECHAS", Now.Date, "")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Entorno.Menu().ToolStripLabel3.PerformClick()
        End Using
    End Sub
End Class

' A test that runs only in the child process Salir_con_el_informe_gerencial_activo_envia_el_correo starts.
Public Class EnProcesoHijoAttribute
    Inherits FactAttribute
    Public Sub New()
        If Environment.GetEnvironmentVariable("FUERA_SMTP") Is Nothing Then Skip = "corre en el proceso hijo de Salir_con_el_informe_gerencial_activo_envia_el_correo"
    End Sub
End Class
