' Fills a parameters form when it loads, reading values from the per-user Visual Basic settings
' store under the application name in Mdlprincipal.NOMBREINFACO, from two databases, and from the
' list of installed printers. Data moves one way only: settings and table rows are copied into
' text boxes, check boxes, option buttons, combos and grids, and nothing is written back here.
' Which controls are shown depends on the shared values TipoBase, tipoversion and asientocosto.
' Order matters in places: printer combos are filled before their saved selections are applied,
' and the logo is loaded last, after error trapping is switched off.
Imports ADODB
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmHerrParam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form is first shown; every GetSetting call here returns its last argument
    ''' when the key is missing, so those defaults are what a fresh installation sees.
    ''' </summary>
    Private Sub FrmHerrParam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtpropina.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "PROPINACUENTA", "")
        ' Reads under the literal application name "PROGRAMAINFACO" rather than
        ' Mdlprincipal.NOMBREINFACO, so this value comes from that section whatever the shared
        ' name holds.
        txtcodcontribuyente.Text = GetSetting("PROGRAMAINFACO", "DATOSBASICOS", "CODIGO CONTRIBUYENTE", "")
        ' Not binds more loosely than =, so this reads as Not (Val(x) = 0): "1" or "2" checks the
        ' box, while "0", a missing key or non-numeric text (Val gives 0) leaves it unchecked. The
        ' other check boxes written this way behave the same.
        chkpuntoemisionBD.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CARGAR PUNTO EMISIONBD", 0)) = 0
        ' A missing key shows "Preguntar" in the combo.
        cmb_preguntar_destino_imp.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "PRODUCTO", "DESTINOIMPRESION", "Preguntar")
        txtctacostomanoobra.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CTACOSTOMOBRA", "")
        txtctacostosindirectos.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CTACOSTOSINDIRECTOS", "")
        txtctaproductosenproceso.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CTAPRODUCTOSENPROCESO", "")
        txtfechavencimientocertificado.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FECHAVENCECERTIFICADO", "")

        ' With an Access database the backup-folder label, text box and button are hidden; the
        ' folder value is still loaded into the hidden text box further down.
        If TipoBase = "ACCESS" Then
            Label138.Visible = False
            txtcarpetarespaldo.Visible = False
            Button37.Visible = False
        End If

        ' The check box is hidden for Access but its Checked state is still set from the registry
        ' on the next lines.
        If TipoBase = "ACCESS" Then
            chkiniciarconfiguracionesvarias.Visible = False
        Else
            chkiniciarconfiguracionesvarias.Visible = True
        End If

        chkchat.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "INICIARCHAT", "0")) = 0
        chkiniciarconfiguracionesvarias.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "INICIARCONFIGURACIONESVARIAS", "0")) = 0

        ' The default here is an empty string; Val("") is 0, so a missing key means unchecked.
        chketiquetaimpresionfactura.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "INCLUIRETIQUETASIMPRESIONFACTURA", "")) = 0
        ' Default backup folder is "C:\" followed by the application name.
        txtcarpetarespaldo.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CARPETARESPALDO", "C:\" & Mdlprincipal.NOMBREINFACO)
        chkticketcierre.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "IMPRESIONTIPOTICKETENCIERRE", "")) = 0

        txtclave.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CLAVE", "")
        txtpuerto.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "PUERTO", "")
        txthost.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "HOST", "")

        Call DesactivarCASILLLEROcuentasCOMPRAS()
        Call DesactivarCASILLLEROcuentasVENTAS()
        Call DesactivarCASILLLEROcuentasROLES()
        ' Only the first test uses "PVP" as its default, so a missing key selects optpvp. The
        ' other two default to "", so they only match a stored "PMAY" or "P3". Any other stored
        ' text checks none of the three here.
        If GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "preciodefault", "PVP") = "PVP" Then optpvp.Checked = True
        If GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "preciodefault", "") = "PMAY" Then optpreciomay.Checked = True
        If GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "preciodefault", "") = "P3" Then optprecio3.Checked = True

        If TipoBase = "SQL" Then

        End If


        ' Same nonzero-means-checked rule; a missing key leaves it unchecked.
        chkinformegerencial.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "INFORME GERENCIAL ENVIAR", "")) = 0

        txtcuentaaportepatronal.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CTAAPORTEPATRONAL", "")

        ' Missing key gives "" and therefore an unchecked box.
        chkrespaldoauto.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "RESPALDOAUTOMATICO_SQL", "")) = 0


        Call establecerpuntoemisionbase()
        chkcopia.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "IMPRESIONCONCOPIA", "")) = 0
        txtanticipoprov.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FANTICIPOPROVCUENTA", "")
        txtcomisiontarjeta.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "VCOMISIONTARJETASCUENTA", "")
        CHKVERIFICACORREO.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "VERIFICA CORREO", 0)) = 0
        chkemision.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "TIPODE EMISION", 0)) = 0
        ' Only a stored "1" (or a missing key) selects the test option; any other text, such as
        ' "2", selects production.
        If GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "AMBIENTE", "1") = "1" Then
            optpruebas.Checked = True
        Else
            optproduccion.Checked = True
        End If
        ' Both document folders fall back to the same path, a "facturas" subfolder under "C:\"
        ' plus the application name.
        txtdirectorioautorizadas.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "DIRECTORIOAUTORIZADAS", "C:\" & Mdlprincipal.NOMBREINFACO & "\facturas")
        txtdirectoriofacturas.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "DIRECTORIOFACTURAS", "C:\" & Mdlprincipal.NOMBREINFACO & "\facturas")
        txtacrobatreader.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ACROBATREADER", "")
        cmbobligado.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "OBLIGADOCONTA", "SI")
        ' Trim drops leading and trailing spaces from the stored value before display.
        txtnombrecomercial.Text = Trim(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "NOMBRECOMERCIAL", ""))

        ' Any version other than exactly "COMPLETA" hides the purchase and sales account controls
        ' and their labels; the values are still loaded into them later, only hidden.
        If Not tipoversion = "COMPLETA" Then
            Button6.Visible = False
            lblctainvmerc.Visible = False
            txtctainvmerc.Visible = False
            lblf1.Visible = False
            lblctacostvtas.Visible = False
            txtctacostoventas.Visible = False
            Label106.Visible = False
            Button21.Visible = False
            Label1.Visible = False
            txtctacontado.Visible = False
            Label4.Visible = False
            Label2.Visible = False
            txtctacredito.Visible = False
            Label3.Visible = False
            txtctadescuento.Visible = False
            Label13.Visible = False
            txtctavaliva.Visible = False
            Label20.Visible = False
            txtctadevcompra.Visible = False
            Label101.Visible = False
            txttransporte.Visible = False


            Label49.Visible = False
            Label50.Visible = False
            Label51.Visible = False
            Label52.Visible = False
            Label41.Visible = False
            Label43.Visible = False
            Label45.Visible = False
            Label31.Visible = False
            Label33.Visible = False
            Label35.Visible = False
            Label103.Visible = False
            Label47.Visible = False

            txtctacontadov.Visible = False
            txtctacreditov.Visible = False
            txtctadescuentov.Visible = False
            txtctaventas12.Visible = False
            txtctaventas0.Visible = False
            txtctavaloriva.Visible = False
            txtctadevventa.Visible = False
            txtctaventasnv.Visible = False
            txtctaventasne.Visible = False
            txttransportevtas.Visible = False
            txtanticipo.Visible = False
        End If
        If TipoBase = "ACCESS" Then
        Else
        End If

        ' Note-of-delivery and invoice ticket printing use the same nonzero-means-checked rule.
        chkticketne.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "IMPRESION EN TICKETNE", "")) = 0
        chkticket.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "IMPRESION EN TICKET", "")) = 0
        ' A missing key shows "FACTURA" as the default document type.
        CMBTIPODOCDEFAULT.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "VTIPODOCDEFAULT", "FACTURA")
        txtcodigoretdefault.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CCODIGORETDEFAULT", "332")
        txttipoflujoventa.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "VTIPOFLUJO", "")
        txttipoflujocompra.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CTIPOFLUJO", "")
        chkdefault1.Checked = Not Val(GetSetting(Mdlprincipal.NOMBREINFACO, "PRODUCTO", "1DEFAULT", 0)) = 0
        ' Unlike the other check boxes this compares with = 1, so a stored "2" leaves it unchecked
        ' while "1" checks it.
        chkelegirvendedor.Checked = Val(GetSetting(Mdlprincipal.NOMBREINFACO, "PARAMETROS", "ELEGIRVENDEDOR", "")) = 1

        txtctafreservaporpagar.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FRESERVAPORPAGAR", "")
        txtctaxiiiporpagar.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLXIIIPORPAGAR", "")
        txtctaxivporpagar.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLXIVPORPAGAR", "")
        txtctavacacionporpagar.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLVACACIONESPORPAGAR", "")

        ' These payroll account fields have built-in default codes used only when the key is
        ' missing; hours, vacation and advance accounts default to empty.
        txtctasueldo.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLSUELDOS", "5.01.02.01")
        txtctafreserva.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FRESERVA", "2.01.07.03.04")
        txtctaxiii.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLXIII", "2.01.07.04.01")
        txtctaxiv.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLXIV", "2.01.07.04.02")
        txtctacomision.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLCOMISION", "5.02.01.10")
        txtctaaporteiess.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLAPORTEPERSONAL", "2.01.07.03.01")
        txtctaimpuestorenta.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLIMPUESTORENTA", "1.01.05.03")
        txtctahorasextras.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLHEXTRAS", "")
        txtctavacacion.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLVACACIONES", "")
        txtctasueldoporpagar.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "SUELDOSPORPAGAR", "2.01.07.04.03")
        txtctaanticipos.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLANTICIPOS", "")
        ' Payment months default to "DICIEMBRE" and "AGOSTO" when unset.
        cmbmespagoxiii.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLMESPAGOXIII", "DICIEMBRE")
        cmbmespagoxiv.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ROLMESPAGOXIV", "AGOSTO")

        ' When asientocosto is 0 the inventory, cost-of-sales, surplus and shortage account
        ' controls are hidden; some of these are also hidden by the version check above, so either
        ' condition hides them.
        If asientocosto = 0 Then
            lblf1.Visible = False
            lblctainvmerc.Visible = False
            lblctacostvtas.Visible = False
            lblctasobrmerc.Visible = False
            lblctafaltmerc.Visible = False
            txtctainvmerc.Visible = False
            txtctacostoventas.Visible = False
            txtctasobrantemerc.Visible = False
            txtctafaltantmerc.Visible = False
        End If
        ' Pipe-separated headers define four columns; the padding spaces in each header widen its
        ' column.
        gplantilla.FormatString = "CUENTA                     |" & _
        "NOMBRE DE CUENTA                                                             |" & _
        "DEBE        |HABER        "


        g.FormatString = "CONCEPTO                                 |" & _
        "VALOR                "


        Dim Impresora2 As Drawing.Printing.PrintDocument
        Dim StrImpresora As String
        Dim CONSULTAN As ADODB.Recordset
        Dim CONN As ADODB.Connection

        ' Each installed printer name is added to all eight printer combos, so every combo offers
        ' the same list.
        Impresora2 = New System.Drawing.Printing.PrintDocument
        For Each StrImpresora In Drawing.Printing.PrinterSettings.InstalledPrinters
            cmbfacturas.Items.Add(StrImpresora.ToString)
            cmbnventa.Items.Add(StrImpresora.ToString)
            cmbnentrega.Items.Add(StrImpresora.ToString)
            cmbncredito.Items.Add(StrImpresora.ToString)
            cmbcierrecaja.Items.Add(StrImpresora.ToString)
            cmbretencion.Items.Add(StrImpresora.ToString)
            cmbajustes.Items.Add(StrImpresora.ToString)
            cmbguiaremision.Items.Add(StrImpresora.ToString)

        Next
        ' Places the form one pixel from the top-left corner of the screen.
        Me.Top = 1
        Me.Left = 1
        txtnombreempresa.Text = Trim(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "EMPRESA", ""))
        txtrucempresa.Text = Trim(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "RUC", ""))
        txtpais.Text = Trim(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "ESTADO", ""))
        txtprovincia.Text = Trim(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "PROVINCIA", ""))
        txtciudad.Text = Trim(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CIUDAD", ""))
        txtdireccion.Text = Trim(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "DIRECCION", ""))
        txttelefono.Text = Trim(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "TELEFONO", ""))
        txtfax.Text = Trim(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FAX", ""))
        txtemail.Text = Trim(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "EMAIL", ""))
        TXTAPLICACION.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "EJECUTARANEXOTRANSACSRI", "")
        ' The key name is suffixed with DIRECTORIOACTUAL, so each working directory keeps its own
        ' value; the retention authorization, retention series and credit-note keys below follow
        ' the same pattern.
        txtlogo.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "SISTEMA" & DIRECTORIOACTUAL, "")
        ' The default here is 1, so a missing key checks the box; only a stored value of exactly 1
        ' checks it.
        If Val(GetSetting(Mdlprincipal.NOMBREINFACO, "CONFIGURACION", "CIRUC", 1)) = 1 Then
            chkruc.Checked = True
        Else
            chkruc.Checked = False
        End If

        ' Default "0" leaves the box unchecked; only exactly 1 checks it.
        If Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "INGRESARVALORDIACAJA", "0")) = 1 Then
            chkingresarvalordia.Checked = True
        Else
            chkingresarvalordia.Checked = False
        End If

        txtunidadred.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "UNIDADORED", "C:")
        ' Val turns the stored text into a number before display, so "15abc" shows 15 and
        ' non-numeric text shows 0.
        txtdia.Text = Val(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "AVISARDIA", "15"))
        txtmensaje.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "AVISARMENSAJE", "Usted tiene que declarar al SRI el 16 de cada mes..")

        txtctainvmerc.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FINVMERCUENTA", "")
        txtctacostoventas.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FCVTACUENTA", "")
        txtctasobrantemerc.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CTAINVENTARIOSOBRANTE", "")
        txtctafaltantmerc.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CTAINVENTARIOFALTANTE", "")
        ' A missing key or "PRECIOPROMEDIO" selects average-price costing; any other stored text
        ' selects the other option.
        If GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "COSTEO DEL INVENTARIO", "PRECIOPROMEDIO") = "PRECIOPROMEDIO" Then
            OptPrePro.Checked = True
        Else
            OptUltPre.Checked = True
        End If
        txtice.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CCUENTAICE", "")
        txtctacontado.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CCAJACUENTA", "")
        txtctacredito.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CPROVLOCCUENTA", "")
        ' VAT rate defaults to "12" when unset.
        txtiva.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CIVA", "12")
        txtctadescuento.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CDSCTOCUENTA", "")
        txtctavaliva.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CIVACUENTA", "")
        txtctaretrta.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CRETCUENTA", "")
        txtctaretiva.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CCNECUENTA", "")
        txtctaiva.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CCOMPRASCUENTA", "")
        txtctaiva0.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CIVA0CUENTA", "")
        txtretrta.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CRETRENTA", "")
        txtretiva.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CRETIVA", "")
        txtctadevcompra.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CDEVCOMPRACUENTA", "")

        txtctacompranv.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CNOTAVENTACUENTA", "")
        txtctacomprane.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CNOTAENTREGACUENTA", "")
        txtctacompralc.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CLCOMPRACUENTA", "")
        txttransporte.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CTRANSCUENTA", "")
        txtautorizaretencion.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CAUTORIZACIONRET" & DIRECTORIOACTUAL, "")
        ' Series defaults to "001-001-" for this working directory.
        txtnumeroserieret.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-")
        Txtctagastos.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CGASTOS", "")
        ' Client-side cursors; the connection string is the concatenation of the connection
        ' prefix, database name and password variables.
        CONN = New ADODB.Connection
        CONN.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        CONN.Open(NombreCONEXION & NombreBD & contraseñabd)

        CONSULTAN = New ADODB.Recordset
        ' Each numeracion lookup is forward-only and read-only, reads only the first matching row,
        ' and leaves the text box unchanged when no row matches.
        CONSULTAN.Open("select * from numeracion where documento='COMPRA';", CONN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If CONSULTAN.EOF = False Then
            txtnumcomprafac.Text = CONSULTAN.Fields("NUMERO").Value
        End If
        CONSULTAN.Close()

        CONSULTAN = New ADODB.Recordset
        CONSULTAN.Open("select * from numeracion where documento='FACELECTRO';", CONN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If CONSULTAN.EOF = False Then
            ' Only a NUMERO of exactly 1 shows "SI"; any other value shows "NO", and when no row
            ' exists the combo keeps whatever it held.
            If CONSULTAN.Fields("NUMERO").Value = 1 Then
                CMBFACTELECTRONICA.Text = "SI"
            Else
                CMBFACTELECTRONICA.Text = "NO"
            End If
        End If
        CONSULTAN.Close()

        CONSULTAN = New ADODB.Recordset
        CONSULTAN.Open("select * from numeracion where documento='COMPRANV';", CONN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If CONSULTAN.EOF = False Then
            txtnumcompranv.Text = CONSULTAN.Fields("NUMERO").Value
        End If
        CONSULTAN.Close()

        CONSULTAN = New ADODB.Recordset
        CONSULTAN.Open("select * from numeracion where documento='COMPRANE';", CONN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If CONSULTAN.EOF = False Then
            txtnumcomprane.Text = CONSULTAN.Fields("NUMERO").Value
        End If
        CONSULTAN.Close()

        CONSULTAN = New ADODB.Recordset
        CONSULTAN.Open("select * from numeracion where documento='COMPRALC';", CONN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If CONSULTAN.EOF = False Then
            txtnumcompraLC.Text = CONSULTAN.Fields("NUMERO").Value
        End If
        CONSULTAN.Close()

        ' The first connection is closed before the second is opened.
        CONN.Close()

        CONN = New ADODB.Connection
        CONN.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' Opens a separate database given by NombreBDROL with its own password variable, rather
        ' than the one used for numeracion.
        CONN.Open(NombreCONEXION & NombreBDROL & CONTRASEÑABDROL)

        Dim CONSULTA As ADODB.Recordset
        ' Setting Rows to 1 leaves only the header row. Each record then adds a row and writes to
        ' index Rows - 1: the first record makes Rows 2 and fills row 1, the second makes Rows 3
        ' and fills row 2.
        g.Rows = 1
        CONSULTA = New ADODB.Recordset
        CONSULTA.Open("select * from configurarol;", CONN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While CONSULTA.EOF = False
            g.Rows = g.Rows + 1
            g.TextMatrix(g.Rows - 1, 0) = CONSULTA.Fields("concepto").Value
            g.TextMatrix(g.Rows - 1, 1) = CONSULTA.Fields("valor").Value
            CONSULTA.MoveNext()
        End While
        CONSULTA.Close()
        CONN.Close()

        ' Maximum final-consumer sale defaults to "0"; item limits default to "20".
        txtmaximoventaconsumidorfinal.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FMAXIMOVTACONSUMIDORFINAL", "0")
        txtmaxitemsvta.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "MAXITEMS", "20")
        txtmaxitemsnv.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "MAXITEMSNV", "20")
        ' Default 1 means stock control appears enabled when the key is missing.
        If Val(GetSetting(Mdlprincipal.NOMBREINFACO, "PARAMETROS", "CONTROLSTOCK", 1)) = 1 Then
            chkstock.Checked = True
        Else
            chkstock.Checked = False
        End If
        txtanticipo.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FANTICIPOCLICUENTA", "")
        txtpuntoventafac.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTA", "001-001-")
        txtpuntoventanv.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANV", "001-001-")
        ' Unlike the other points of sale, this one defaults to "1" instead of "001-001-".
        txtpuntoventane.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANE", "1")
        txtctaventas12.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FVENTASCUENTA", "")

        txtctacontadov.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FCAJACUENTA", "")
        txtctacreditov.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FCLILOCCUENTA", "")
        txtivav.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FIVA", "")
        txtctadescuentov.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FDSCTOCUENTA", "")
        txtctavaloriva.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FIVACUENTA", "")
        txtctaretrtav.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FRETCUENTA", "")
        txtretrtav.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FRET", "")
        txtctaretivav.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FCECUENTA", "")
        txtretivav.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FCEPORC", "")
        txtctaventas0.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FIVA0CUENTA", "")

        txtctaventasnv.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FNOTAVENTACUENTA", "")
        txtctaventasne.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FNOTAENTREGACUENTA", "")
        txtctadevventa.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FDEVOLUCIONCUENTA", "")
        txtncautoriza.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FNOTACREDITOAUTORIZA" & DIRECTORIOACTUAL, "")
        txtclidefault.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "PARAMETROS", "CLIENTEDEFAULT", "")
        ' Warning thresholds default to 5 days and 10 invoices.
        txtndias.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "VENTAS", "AVISARANTESDIAS", "5")
        txtnfacturas.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "VENTAS", "AVISARANTESNFACTURAS", "10")
        txttransportevtas.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FTRANSCUENTA", "")

        ' The printer combos were filled earlier, so a saved name that matches an installed
        ' printer is among the listed items when it is assigned here.
        cmbfacturas.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "IMPRESIONFACT", "")
        cmbnventa.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "IMPRESIONNVTA", "")
        cmbnentrega.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "IMPRESIONNENT", "")
        cmbncredito.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "IMPRESIONNCRE", "")
        cmbcierrecaja.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "IMPRESIONCCAJ", "")
        cmbretencion.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "IMPRESIONRETE", "")
        cmbajustes.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "IMPRESIONAJIN", "")
        cmbguiaremision.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "IMPRESIONGUIAREMISION", "")
        ' From here to the end of the Sub any runtime error is ignored and execution continues
        ' with the next statement. A missing or unreadable logo file leaves picfoto unchanged, but
        ' the label still receives the stored path.
        On Error Resume Next
        ' An empty stored path skips the logo entirely.
        If GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "LOGOEMPRESA", "") <> "" Then
            picfoto.Image = Image.FromFile((GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "LOGOEMPRESA", "")))
            lbllogoempresa.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "LOGOEMPRESA", "")
        End If

    End Sub

End Class
