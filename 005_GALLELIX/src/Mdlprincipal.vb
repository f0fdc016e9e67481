Imports ADODB


''' <summary>
''' Module fields are shared app-wide; each String stays Nothing until assigned, so check before
''' use.
''' </summary>
Module Mdlprincipal

    ''' <summary>
    ''' The As String clause types all four names.
    ''' </summary>
    Public ODBCUID, ODBCCLAVE, UNIDADoRED, FORMATF As String
    Public tipobase, CLAVECOMPROBACION As String  'ASIGNA EL TIPO DE BASE DE DATOS QUE TRABAJARA EL MODULO ACTUAL
    Public sigfech As String
    Public NombreCONEXION As String
    Public NombreBD As String
    Public contraseñabd As String
    Public CodigoSeleccionado As String
    Public DescripcionSeleccionado As String
    Public usuario As String
    Public cadenaucase As String
    Public Const NOMBREINFACO As String = "GALLELIX"
    Public cadenamid, condiciif As String
    Public NombreBDUSUARIOS, NombreCONEXIONUSUARIO As String
    Public NOMBREODBC As String
    Public CONTRASEÑABDCON, CONTRASEÑABDKAR, CONTRASEÑABDROL, CONTRASEÑABDUSUARIO, CONTRASEÑABDEMPRESA, CONTRASEÑABDCONFIGURA As String
    Public clavebd As String
    Public NombreBDCON, NombreBDKAR, NombreBDROL, NombreBDREPORTES As String
    Public DIRECTORIOACTUAL, EMPRESAACTUAL, DIRECCIONACTUAL, TELEFONOACTUAL, RESPONSABLEACTUAL, COMPUTADORACTUAL As String
    Public TIPOUSUARIO As String
    Public CODIGOBODEGA, DESCRIPCIONBODEGA As String
    Public FACELETRONICA, asientocosto, tipodeambiente As Integer
    Public IndicaImpresion As Integer
    Public numerodedocumentoCompr, tipodedocumentoCompr As String
    Public tablaventanc, crearproveedPantalla, menu_actual As String
    Public tipoversion As String
    Public versionestudiantil As Integer
    Public maxregistros As Long
    Public mensajeversionestudiantil, nombredeempresa As String
    Public VARIABLEPDFMMFIRMAE, VARIABLEPDFZALVOTIXE As String

    ''' <summary>
    ''' Initialiser called by MdlEmpresaSelecc_Load (not the entry point). Sets what no other code
    ''' assigns, for the SQL branch: DSN NOMBREODBC holds companies and users, NOMBREODBC &
    ''' directorio each company.
    ''' </summary>
    Public Sub Main()
        TipoBase = "SQL"
        sigfech = "'"
        FORMATF = "yyyy-MM-dd"
        cadenamid = "SUBSTRING"
        cadenaucase = "UPPER"
        UNIDADoRED = GetSetting(NOMBREINFACO, "DATOSBASICOS", "UNIDADORED", "C:")
        NOMBREODBC = GetSetting(NOMBREINFACO, "DATOSBASICOS", "NOMBREODBC", "GALLELIX")
        ODBCUID = ""
        ODBCCLAVE = ""
        NombreCONEXION = "Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE
        NombreCONEXIONUSUARIO = NombreCONEXION
        NombreBDUSUARIOS = ""
        contraseñabd = ""
        CONTRASEÑABDCON = ""
        CONTRASEÑABDKAR = ""
        CONTRASEÑABDROL = ""
        CONTRASEÑABDUSUARIO = ""
        CONTRASEÑABDEMPRESA = ""
        CONTRASEÑABDCONFIGURA = ""
        clavebd = ""
        tipodeambiente = Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "AMBIENTE", "1"))
        tipoversion = "COMPLETA"
        versionestudiantil = 0
        ' versión completa (no estudiantil): sin tope de clientes/proveedores
        maxregistros = Long.MaxValue
        mensajeversionestudiantil = ""
        nombredeempresa = NOMBREINFACO
        VARIABLEPDFMMFIRMAE = NOMBREODBC
        VARIABLEPDFZALVOTIXE = NOMBREODBC
        RemoveHandler Application.Idle, AddressOf SoltarMensajes
        AddHandler Application.Idle, AddressOf SoltarMensajes
    End Sub

    ''' <summary>
    ''' Mono's MsgBox leaves its window, undisposed, owned by the form that was active. Finalized
    ''' with that form (at exit, or when the form is collected) it lays the form out after the
    ''' form's fonts were freed: a fatal "GDI+ status: InvalidParameter". So a shown message window
    ''' is let go of by its owner as soon as it is hidden.
    ''' </summary>
    Private Sub SoltarMensajes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            For Each o As Form In f.OwnedForms
                RemoveHandler o.VisibleChanged, AddressOf SoltarMensajes
                If o.Visible Then AddHandler o.VisibleChanged, AddressOf SoltarMensajes Else o.Owner = Nothing
            Next
        Next
    End Sub

    ''' <summary>
    ''' A command whose ? placeholders take the given values in order.
    ''' </summary>
    Public Function ComandoConParametros(ByVal cn As ADODB.Connection, ByVal sql As String, ByVal ParamArray valores() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandText = sql
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        For Each valor As Object In valores
            If TypeOf valor Is String OrElse TypeOf valor Is Date OrElse valor Is Nothing OrElse IsDBNull(valor) Then
                ' fechas como texto ISO, que ambas bases leen
                Dim texto As String = If(valor Is Nothing OrElse IsDBNull(valor), "", If(TypeOf valor Is Date, Format(valor, "yyyy-MM-dd HH:mm:ss"), CStr(valor)))
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, texto.Length), texto))
            Else
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 8, CDbl(valor)))
            End If
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Notes this computer in PCSENRED (the list the chat offers). Runs before Main, so it reads the
    ''' DSN from the registry itself; a failure leaves login untouched.
    ''' </summary>
    Public Sub RegistrarNombrePC()
        On Error Resume Next
        Dim pc As String = Mid(My.Computer.Name, 1, 50)
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open("Provider=MSDataShape;DSN=" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "NOMBREODBC", "GALLELIX") & ";uid=;pwd=")
        ComandoConParametros(cn, "delete from pcsenred where pc=?", pc).Execute()
        ComandoConParametros(cn, "insert into pcsenred(pc,usuario,fecha,hora) values(?,?,?,?)", pc, GetSetting(NOMBREINFACO, "USUARIO", "ACTUAL", ""), Now.Date, Format(Now, "HH:mm:ss")).Execute()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Stored form of a password (usuarios.clave): letters turn 13 places and digits 5 within their
    ''' own group, then the text is reversed. Case is kept, so UCase(EncriptarClave(p)) equals
    ''' EncriptarClave(UCase(p)), and an empty password stays empty.
    ''' </summary>
    Public Function EncriptarClave(ByVal clave As String) As String
        Dim resultado As String = ""
        For Each c As Char In If(clave, "")
            Select Case c
                Case "A"c To "Z"c
                    c = Chr((Asc(c) - 65 + 13) Mod 26 + 65)
                Case "a"c To "z"c
                    c = Chr((Asc(c) - 97 + 13) Mod 26 + 97)
                Case "0"c To "9"c
                    c = Chr((Asc(c) - 48 + 5) Mod 10 + 48)
            End Select
            resultado = c & resultado
        Next
        Return resultado
    End Function

    ''' <summary>
    ''' One row in table auditoria (users database): date, time, computer, company directory,
    ''' document, action, module and user. Called from error handlers and before login, so it never
    ''' raises.
    ''' </summary>
    Public Sub RegistrarAuditoria(ByVal documento As String, ByVal accion As String, ByVal modulo As String, ByVal usuarioaudita As String)
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
        Else
            cn.Open(NombreCONEXIONUSUARIO)
        End If
        ComandoConParametros(cn, "insert into auditoria(fecha,hora,pc,directorio,documento,accion,modulo,usuario) values(?,?,?,?,?,?,?,?)", _
            Now.Date, Format(Now, "HH:mm:ss"), Mid(My.Computer.Name, 1, 50), If(DIRECTORIOACTUAL, ""), If(documento, ""), If(accion, ""), If(modulo, ""), If(usuarioaudita, "")).Execute()
        cn.Close()
    End Sub

    ''' <summary>
    ''' 1 when this user's cash register of the current company is already closed for the date (a
    ''' cierredia row, written by the cash closing), else 0.
    ''' </summary>
    Public Function VerificarCierreDeCaja(ByVal fecha As Date) As Integer
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDCaja.MDB;Jet OLEDB:Database Password=DB_PASSWORD;")
        Else
            cn.Open(NombreCONEXION)
        End If
        Dim rs As New ADODB.Recordset
        rs.Open(ComandoConParametros(cn, "select * from cierredia where usuario=? and fecha=? and directorio=?", usuario, fecha.Date, DIRECTORIOACTUAL))
        VerificarCierreDeCaja = IIf(rs.EOF, 0, 1)
        rs.Close()
        cn.Close()
    End Function

    ' Tipo de documento de PUNTOEMISION -> clave DATOSBASICOS que guarda su serie.
    Public Function ClavesPuntoEmision() As String(,)
        Return {{"FAC", "FPUNTOVENTA"}, {"NV", "FPUNTOVENTANV"}, {"NE", "FPUNTOVENTANE"}, {"NC", "FPUNTOVENTANC"},
            {"NDCLI", "FPUNTOVENTAND"}, {"GUIAR", "FGUIAR"}, {"RET", "CNUMEROSERIERET" & DIRECTORIOACTUAL}, {"LCOMPRA", "LCOMPRAPUNTOEMISION" & DIRECTORIOACTUAL}}
    End Function

    ''' <summary>
    ''' With DATOSBASICOS/"CARGAR PUNTO EMISIONBD" on, the emission-point series that numbering
    ''' reads from the registry are taken from table PUNTOEMISION of the current company (first
    ''' series of each document type); otherwise the registry keeps its own.
    ''' </summary>
    Public Sub Establecerpuntoemisionbase()
        If Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CARGAR PUNTO EMISIONBD", "0")) = 0 Then Exit Sub
        Dim claves(,) As String = ClavesPuntoEmision()
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        For i As Integer = 0 To claves.GetUpperBound(0)
            Dim rs As New ADODB.Recordset
            rs.Open(ComandoConParametros(cn, "select punto_de_venta from puntoemision where tipo=? order by punto_de_venta", claves(i, 0)))
            If Not rs.EOF Then SaveSetting(NOMBREINFACO, "DATOSBASICOS", claves(i, 1), Trim(rs.Fields("punto_de_venta").Value))
            rs.Close()
        Next
        cn.Close()
    End Sub

    ''' <summary>
    ''' Schema upgrade after login, tolerant of columns that already exist (same style as
    ''' MdlEmpresaSelecc.crearcamponombrecomercial): usuarios.ajustes, written by user maintenance.
    ''' </summary>
    Public Sub CrearCampos()
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
            cn.Execute("alter table usuarios add column ajustes bit")
        Else
            cn.Open(NombreCONEXIONUSUARIO)
            cn.Execute("alter table usuarios add ajustes int default 0")
        End If
        cn.Close()
    End Sub

    ''' <summary>
    ''' Copies the company's own configuration (table configuracion of its database) into the
    ''' registry section DATOSBASICOS that the forms read.
    ''' </summary>
    Public Sub EstablecerDatosBasicosEnRegistroSistema(ByVal directorio As String)
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\" & directorio & "\BDCONFIGURA.MDB;" & CONTRASEÑABDCONFIGURA)
        Else
            cn.Open(NombreCONEXION)
        End If
        Dim rs As New ADODB.Recordset
        rs.Open("select * from configuracion", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("costeoinventario").Value) Then SaveSetting(NOMBREINFACO, "DATOSBASICOS", "COSTEO DEL INVENTARIO", Trim(rs.Fields("costeoinventario").Value))
        End If
        rs.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Print layouts are kept per company in the registry section "FORMATO <doc>" & directorio; the
    ''' one of the company just opened becomes the current "FORMATO <doc>".
    ''' </summary>
    Private Sub EstablecerFormato(ByVal documento As String, ByVal directorio As String)
        Dim valores(,) As String = GetAllSettings(NOMBREINFACO, "FORMATO " & documento & directorio)
        If valores Is Nothing Then Exit Sub
        For i As Integer = 0 To valores.GetUpperBound(0)
            SaveSetting(NOMBREINFACO, "FORMATO " & documento, valores(i, 0), valores(i, 1))
        Next
    End Sub

    Public Sub EstablecerFormatoFact(ByVal directorio As String)
        EstablecerFormato("FACTURA", directorio)
    End Sub

    Public Sub EstablecerFormatoNV(ByVal directorio As String)
        EstablecerFormato("NOTAVENTA", directorio)
    End Sub

    Public Sub EstablecerFormatoNC(ByVal directorio As String)
        EstablecerFormato("NOTACREDITO", directorio)
    End Sub

    Public Sub EstablecerFormatoRetencion(ByVal directorio As String)
        EstablecerFormato("RETENCION", directorio)
    End Sub

    ' ==== procedimientos generales ====

    ''' <summary>
    ''' Fills the current row of a line grid from a product row: code, description, the price or
    ''' cost named by campoValor, stock, VAT mark, first unit and its conversion (1 when it has
    ''' none); then the quantity column is current.
    ''' </summary>
    Public Sub LlenarFilaProducto(ByVal g As AxMSFlexGridLib.AxMSFlexGrid, ByVal rs As ADODB.Recordset, ByVal campoValor As String)
        g.TextMatrix(g.Row, 1) = rs.Fields("codigo").Value & ""
        g.TextMatrix(g.Row, 2) = Trim(rs.Fields("descripcion").Value & "")
        g.TextMatrix(g.Row, 4) = Val(rs.Fields(campoValor).Value & "")
        g.TextMatrix(g.Row, 6) = Val(rs.Fields("stock").Value & "")
        g.TextMatrix(g.Row, 7) = Trim(rs.Fields("conosiniva").Value & "")
        g.TextMatrix(g.Row, 8) = rs.Fields("eti1").Value & ""
        g.TextMatrix(g.Row, 9) = IIf(Val(rs.Fields("unid1").Value & "") <= 0, 1, Val(rs.Fields("unid1").Value & ""))
        g.Col = 3
    End Sub

    ''' <summary>
    ''' Supr in a line grid (sale, purchase, notes): on an empty cell it removes the row while
    ''' another one is left, otherwise it clears the cell; stock (6) and VAT mark (7) stay. True when
    ''' the grid changed.
    ''' </summary>
    Public Function SuprimirEnGrilla(ByVal g As AxMSFlexGridLib.AxMSFlexGrid) As Boolean
        If g.Col = 6 Or g.Col = 7 Then Return False
        If Trim(g.Text) = "" And g.Rows > 2 Then
            g.RemoveItem(g.Row)
        Else
            g.Text = ""
        End If
        Return True
    End Function

    ''' <summary>
    ''' Keys of the line grid of FrmVentaNC and FrmVentaND (their handler was missing): F1 lists the
    ''' lines of the chosen document still open (work table productosFactura, built by
    ''' CargarProductosdeFactura) and fills the current row with warehouse, code, description, price,
    ''' open quantity, VAT flag, unit and conversion; Enter goes to the next row, adding one after a
    ''' row with a quantity (in the current warehouse, as the sale grid); Supr clears the cell, or
    ''' removes the row when the cell is already empty. True when the form must recompute its totals.
    ''' </summary>
    Public Function TeclaGrillaProductosFactura(ByVal g As AxMSFlexGridLib.AxMSFlexGrid, ByVal tecla As Integer) As Boolean
        If tecla = 112 Then
            PresentarLista("select codigo,descripcion from productosFactura order by descripcion", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                Dim cn As New ADODB.Connection
                cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                cn.Open(NombreCONEXION & NombreBD & contraseñabd)
                Dim rs As ADODB.Recordset = ComandoConParametros(cn, "select * from productosFactura where codigo=?", CodigoSeleccionado).Execute()
                If rs.EOF = False Then
                    g.TextMatrix(g.Row, 0) = rs.Fields("cbodega").Value & ""
                    LlenarFilaProducto(g, rs, "precio")
                End If
                rs.Close()
                cn.Close()
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                TeclaGrillaProductosFactura = True
            End If
        End If
        If tecla = 46 AndAlso SuprimirEnGrilla(g) Then TeclaGrillaProductosFactura = True
        If tecla = 13 And g.TextMatrix(g.Row, 3) <> "" Then
            If g.Row = g.Rows - 1 Then g.Rows = g.Rows + 1
            g.Row = g.Row + 1
            g.Col = 1
            If g.TextMatrix(g.Row, 0) = "" Then g.TextMatrix(g.Row, 0) = CODIGOBODEGA
        End If
    End Function

    Public Function AbrirMdl(ByVal cn As ADODB.Connection, ByVal sql As String, ByVal ParamArray valores() As Object) As ADODB.Recordset
        Dim rs As New ADODB.Recordset
        rs.Open(ComandoConParametros(cn, sql, valores), , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Return rs
    End Function

    Public Sub EjecutarMdl(ByVal cn As ADODB.Connection, ByVal sql As String, ByVal ParamArray valores() As Object)
        ComandoConParametros(cn, sql, valores).Execute()
    End Sub

    Public Function ConectarMdl(ByVal cadena As String) As ADODB.Connection
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(cadena)
        Return cn
    End Function

    ' primer campo de la primera fila, "" si no hay filas o es nulo
    ' 1 when the query returns a row, else 0; closes the connection.
    Private Function ExisteMdl(ByVal cn As ADODB.Connection, ByVal sql As String, ByVal ParamArray valores() As Object) As Integer
        Dim rs As ADODB.Recordset = AbrirMdl(cn, sql, valores)
        ExisteMdl = If(rs.EOF, 0, 1)
        rs.Close()
        cn.Close()
    End Function
    Private Function ValorMdl(ByVal cn As ADODB.Connection, ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Dim rs As ADODB.Recordset = AbrirMdl(cn, sql, valores)
        ValorMdl = ""
        If rs.EOF = False Then
            If Not IsDBNull(rs.Fields(0).Value) Then ValorMdl = rs.Fields(0).Value
        End If
        rs.Close()
    End Function

    Private Function NumeroMdl(ByVal valor As Object) As Double
        If valor Is Nothing OrElse IsDBNull(valor) OrElse CStr(valor) = "" Then Return 0
        Return CDbl(valor)
    End Function

    Private Function NombreMes(ByVal mes As Integer) As String
        NombreMes = Choose(mes, "ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE")
    End Function

    ' ==== listas F1 (los ? de sql toman valores) ====
    Public Sub PresentarLista(ByVal sql As String, ByVal encabezado As String, ByVal basedatos As String, ByVal clave As String, ByVal ParamArray valores() As Object)
        Dim cn As ADODB.Connection
        ' frmherrUsrNuevo pasa la cadena completa (NombreCONEXION & ...USUARIOS.MDB; o NombreCONEXIONUSUARIO)
        If InStr(1, basedatos, "PROVIDER=", vbTextCompare) > 0 Or InStr(1, basedatos, "DSN=", vbTextCompare) > 0 Then
            cn = ConectarMdl(basedatos & clave)
        Else
            cn = ConectarMdl(NombreCONEXION & basedatos & clave)
        End If
        Dim rs As ADODB.Recordset = AbrirMdl(cn, sql, valores)
        CodigoSeleccionado = ""
        DescripcionSeleccionado = ""
        With FrmListaGrilla
            .text1.Text = ""
            .g.FormatString = encabezado
            .g1.FormatString = encabezado
            .g.Rows = 1
            .g1.Rows = 1
            While rs.EOF = False
                .g.Rows = .g.Rows + 1
                .g.TextMatrix(.g.Rows - 1, 0) = rs.Fields(0).Value & ""
                .g.TextMatrix(.g.Rows - 1, 1) = rs.Fields(1).Value & ""
                .g1.Rows = .g.Rows
                .g1.TextMatrix(.g1.Rows - 1, 0) = rs.Fields(0).Value & ""
                .g1.TextMatrix(.g1.Rows - 1, 1) = rs.Fields(1).Value & ""
                rs.MoveNext()
            End While
            rs.Close()
            cn.Close()
            If .g1.Rows > 1 Then .g1.Row = 1
            .ShowDialog()
        End With
    End Sub

    ' la tabla usuarios esta en USUARIOS.MDB / NombreCONEXIONUSUARIO, no en la base que pasa el llamador
    Public Sub PresentarLista_usuarios(ByVal sql As String, ByVal encabezado As String, ByVal basedatos As String, ByVal clave As String)
        If TipoBase = "ACCESS" Then
            PresentarLista(sql, encabezado, NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;", CONTRASEÑABDUSUARIO)
        Else
            PresentarLista(sql, encabezado, NombreCONEXIONUSUARIO, CONTRASEÑABDUSUARIO)
        End If
    End Sub

    Public Sub Limpiar_Textos(ByVal frm As Control)
        For Each c As Control In frm.Controls
            If TypeOf c Is TextBox Then c.Text = ""
            If c.HasChildren Then Limpiar_Textos(c)
        Next
    End Sub

    ' ==== valor en letras (cheques) ====
    Public Function Transformar(ByVal valor As Double) As String
        Dim entero As Long = Fix(Math.Round(Math.Abs(valor), 2))
        Dim centavos As Long = Math.Round((Math.Round(Math.Abs(valor), 2) - entero) * 100)
        Transformar = Trim(Letras(entero)) & " CON " & Format(centavos, "00") & "/100 DOLARES"
    End Function

    Private Function Letras(ByVal n As Long) As String
        Dim unidades() As String = {"CERO", "UN", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE", "DIEZ", "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE", "DIECISEIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE", "VEINTE", "VEINTIUN", "VEINTIDOS", "VEINTITRES", "VEINTICUATRO", "VEINTICINCO", "VEINTISEIS", "VEINTISIETE", "VEINTIOCHO", "VEINTINUEVE"}
        Dim decenas() As String = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
        Dim centenas() As String = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}
        If n < 30 Then Return unidades(n)
        If n < 100 Then Return decenas(n \ 10) & If(n Mod 10 = 0, "", " Y " & unidades(n Mod 10))
        If n = 100 Then Return "CIEN"
        If n < 1000 Then Return centenas(n \ 100) & If(n Mod 100 = 0, "", " " & Letras(n Mod 100))
        If n < 2000 Then Return "MIL" & If(n Mod 1000 = 0, "", " " & Letras(n Mod 1000))
        If n < 1000000 Then Return Letras(n \ 1000) & " MIL" & If(n Mod 1000 = 0, "", " " & Letras(n Mod 1000))
        If n < 2000000 Then Return "UN MILLON" & If(n Mod 1000000 = 0, "", " " & Letras(n Mod 1000000))
        Return Letras(n \ 1000000) & " MILLONES" & If(n Mod 1000000 = 0, "", " " & Letras(n Mod 1000000))
    End Function

    ' ==== contabilidad ====
    ' Saldo del mes de cada cuenta de movimiento (suma de transacciones: debe +, haber -),
    ' luego las cuentas de resumen y el saldo final.
    Public Sub ActualizarLaContabilidad(ByVal anio As Integer, ByVal mes As Integer)
        Dim campo As String = NombreMes(mes)
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        cn.Execute("update cuentas set " & campo & "=0")
        Dim rs As ADODB.Recordset = AbrirMdl(cn, "select cuenta,sum(valor) as total from transacciones where month(fechareferencia)=? and year(fechareferencia)=? group by cuenta", mes, anio)
        While rs.EOF = False
            EjecutarMdl(cn, "update cuentas set " & campo & "=? where cuenta=? and tipo='M'", Math.Round(NumeroMdl(rs.Fields("total").Value), 2), rs.Fields("cuenta").Value & "")
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
        PasarDatosANivelSuperior("cuentas", mes, "where tipo='R'")
        cn = ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        cn.Execute("update cuentas set saldosfinal=saldoinicial+ENERO+FEBRERO+MARZO+ABRIL+MAYO+JUNIO+JULIO+AGOSTO+SEPTIEMBRE+OCTUBRE+NOVIEMBRE+DICIEMBRE")
        cn.Close()
    End Sub

    Public Sub PasarDatosANivelSuperiorPORMESIndices(ByVal mes As Integer, ByVal filtro As String)
        PasarDatosANivelSuperior("RINDICES", mes, filtro)
    End Sub

    ' Cada cuenta de resumen (las que elige el filtro) toma la suma del mes de sus cuentas de
    ' movimiento descendientes (codigo que empieza con el suyo y un punto).
    Private Sub PasarDatosANivelSuperior(ByVal tabla As String, ByVal mes As Integer, ByVal filtro As String)
        Dim campo As String = NombreMes(mes)
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim rs As New ADODB.Recordset
        rs.Open("select cuenta from " & tabla & " " & filtro, cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        While rs.EOF = False
            Dim total As Object = ValorMdl(cn, "select sum(" & campo & ") from " & tabla & " where tipo='M' and cuenta like ?", rs.Fields("cuenta").Value & ".%")
            EjecutarMdl(cn, "update " & tabla & " set " & campo & "=? where cuenta=?", Math.Round(NumeroMdl(total), 2), rs.Fields("cuenta").Value & "")
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
    End Sub

    ' Cuentas sin codigo NIIF toman su propio codigo antes del reporte del plan de cuentas.
    Public Sub actualizarcuentanifs()
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        cn.Execute("update cuentas set cuentanif=cuenta where cuentanif is null or cuentanif=''")
        cn.Close()
    End Sub

    Public Function VerAsientoCompraVenta(ByVal prefijo As String, ByVal documento As String) As Long
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        VerAsientoCompraVenta = NumeroMdl(ValorMdl(cn, "select max(diario) from transacciones where referencia=?", prefijo & documento))
        cn.Close()
    End Function

    ' Descuadre del diario: suma de debe (+) y haber (-).
    Public Function VerAsientoCuadre(ByVal diario As Long) As Double
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        VerAsientoCuadre = Math.Round(NumeroMdl(ValorMdl(cn, "select sum(valor) from transacciones where diario=?", diario)), 2)
        cn.Close()
    End Function

    ' Como FrmVentaNuevo.verificardescuadre1centavoarreglarventa, por numero de diario.
    Public Sub ActualizaAsientodescuadre1centavoVenta(ByVal diario As Long)
        Dim diferencia As Double = VerAsientoCuadre(diario)
        If diferencia = 0 Or Math.Abs(diferencia) > 0.03 Then Exit Sub
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim rs As ADODB.Recordset
        If diferencia > 0 Then
            rs = AbrirMdl(cn, "select numeracion from transacciones where diario=? and valor<0 order by valor desc", diario)
        Else
            rs = AbrirMdl(cn, "select numeracion from transacciones where diario=? and valor>0 order by valor asc", diario)
        End If
        If rs.EOF = False Then
            Dim fila As Object = rs.Fields("numeracion").Value
            rs.Close()
            EjecutarMdl(cn, "update transacciones set valor=valor-? where numeracion=?", diferencia, fila)
        Else
            rs.Close()
        End If
        cn.Close()
    End Sub

    ' Costo de las lineas del producto en el documento (cantidad x costo guardado en el detalle).
    Public Function CalcularCostoProductos(ByVal numero As String, ByVal tabladetalle As String, ByVal codigo As String) As Double
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        CalcularCostoProductos = NumeroMdl(ValorMdl(cn, "select sum(cantidad*costo) from " & tabladetalle & " where refegreso=? and codigo=?", numero, codigo))
        cn.Close()
    End Function

    ' Cuenta de inventario del producto; sin ella, la de la bodega actual.
    Public Function CuentaContableItem(ByVal codigo As String) As String
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        CuentaContableItem = Trim(ValorMdl(cn, "select codigocuenta from productos where codigo=? and cbodega=?", codigo, CODIGOBODEGA & "") & "")
        cn.Close()
        If CuentaContableItem = "" Then CuentaContableItem = cuentacontableBodega(CODIGOBODEGA)
    End Function

    Public Function cuentacontableBodega(ByVal bodega As String) As String
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        cuentacontableBodega = Trim(ValorMdl(cn, "select ctacontable from bodegas where codigo=?", bodega & "") & "")
        cn.Close()
    End Function

    Public Function VerificarCuentaContable(ByVal cuenta As String) As Integer
        Return ExisteMdl(ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON), "select cuenta from cuentas where cuenta=?", cuenta)
    End Function

    ' Copia en la base de roles las claves de rol que FrmHerrParam acaba de guardar.
    Public Sub GuardarDatosBasicosROLESEnBD(ByVal directorio As String)
        Dim claves() As String = {"CTAAPORTEPATRONAL", "FRESERVAPORPAGAR", "ROLXIIIPORPAGAR", "ROLXIVPORPAGAR", "ROLVACACIONESPORPAGAR", "FRESERVA", "SUELDOSPORPAGAR", "ROLSUELDOS", "ROLHEXTRAS", "ROLXIII", "ROLXIV", "ROLCOMISION", "ROLVACACIONES", "ROLAPORTEPERSONAL", "ROLIMPUESTORENTA", "ROLANTICIPOS", "ROLMESPAGOXIII", "ROLMESPAGOXIV"}
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDROL & CONTRASEÑABDROL)
        For Each clave As String In claves
            EjecutarMdl(cn, "delete from datosbasicosrol where clave=?", clave)
            EjecutarMdl(cn, "insert into datosbasicosrol(clave,valor) values(?,?)", clave, GetSetting(NOMBREINFACO, "DATOSBASICOS", clave, ""))
        Next
        cn.Close()
    End Sub

    ' ==== caja, numeracion, bloqueos ====
    ' Un movimiento nuevo reemplaza al anterior del mismo documento: los previos quedan ELIMINADO.
    Public Sub RegistrarCaja(ByVal directorio As String, ByVal fecha As Date, ByVal hora As String, ByVal referencia As Object, ByVal tipo As String, ByVal ingreso As Double, ByVal egreso As Double, ByVal estado As String, ByVal efectivo As Double, ByVal cheque As Double)
        Dim cn As ADODB.Connection
        If TipoBase = "ACCESS" Then
            cn = ConectarMdl(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDCaja.MDB;Jet OLEDB:Database Password=DB_PASSWORD;")
        Else
            cn = ConectarMdl(NombreCONEXION)
        End If
        EjecutarMdl(cn, "update caja set estado='ELIMINADO' where referencia=? and tipo=? and directorio=? and estado<>'CERRADO'", CStr(referencia), tipo, directorio)
        EjecutarMdl(cn, "insert into caja(directorio,pc,empresa,usuario,fecha,hora,referencia,tipo,ingreso,egreso,estado,efectivo,cheque) values(?,?,?,?,?,?,?,?,?,?,?,?,?)",
                    directorio, Mid(My.Computer.Name, 1, 50), EMPRESAACTUAL & "", usuario & "", fecha, Val(hora), CStr(referencia), tipo, ingreso, egreso, estado, efectivo, cheque)
        cn.Close()
    End Sub

    ' Ceros a la izquierda hasta "longitud" digitos: 25 -> "0000025".
    Public Function EncerarPuntoemision(ByVal numero As Object, ByVal longitud As Integer) As String
        EncerarPuntoemision = Trim(CStr(numero)).PadLeft(longitud, "0"c)
    End Function

    Public Function EncerarCodigoProd(ByVal numero As Object, ByVal longitud As Integer) As String
        EncerarCodigoProd = EncerarPuntoemision(numero, longitud)
    End Function

    ' 1 = año cerrado (FrmContaCierrePeriodo).
    Public Function VerificarCierre(ByVal anio As Integer) As Integer
        Return ExisteMdl(ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON), "select anio from cierreperiodo where anio=?", anio)
    End Function

    ' 1 = mes bloqueado (FrmHerrBloquearMes).
    Public Function verificarmesaniobloqueo(ByVal mes As Integer, ByVal anio As Integer) As Integer
        Return ExisteMdl(ConectarMdl(NombreCONEXION & NombreBD & contraseñabd), "select mes from bloqueomes where mes=? and anio=?", mes, anio)
    End Function

    ' 1 = ventas bloqueadas hasta una fecha igual o posterior (FrmVentaBloquear).
    Public Function verbloqueoventa(ByVal fecha As Date) As Integer
        Return ExisteMdl(ConectarMdl(NombreCONEXION & NombreBD & contraseñabd), "select fecha from bloqueoventa where fecha>=?", DateValue(fecha))
    End Function

    ' 1 = el documento tiene nota de credito vigente (columna nfactura de la cabecera de la nota).
    Public Function VerificarNCDeCompras(ByVal tablanc As String, ByVal numerocompra As Long) As Integer
        Return ExisteMdl(ConectarMdl(NombreCONEXION & NombreBD & contraseñabd), "select refingreso from " & tablanc & " where nfactura=? and estado<>'ELIMINADO'", CStr(numerocompra))
    End Function

    Public Function VerificarNCDeVentas(ByVal tablanc As String, ByVal numeroventa As String) As Integer
        If Trim(tablanc) = "" Then Return 0
        Return ExisteMdl(ConectarMdl(NombreCONEXION & NombreBD & contraseñabd), "select refegreso from " & tablanc & " where nfactura=? and estado<>'ELIMINADO'", numeroventa)
    End Function

    ' Compra PROCESADO -> REGISTRO: saca del stock lo que entro y lo anota en el kardex.
    ' signo 1 (ProcesarCompra) hace lo contrario: REGISTRO -> PROCESADO, lo mete al stock.
    Public Sub RegistroCompra(ByVal numero As Long, ByVal fecha As Date, ByVal tablacab As String, ByVal tabladet As String, ByVal tipokardex As String, Optional ByVal signo As Integer = -1)
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        Dim cnk As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
        Dim numk As Long = NumeroMdl(ValorMdl(cnk, "select max(numero) from kardex")) + 1
        Dim rs As ADODB.Recordset = AbrirMdl(cn, "select * from " & tabladet & " where refingreso=?", numero)
        While rs.EOF = False
            Dim cantidad As Double = NumeroMdl(rs.Fields("cantidad").Value) * IIf(NumeroMdl(rs.Fields("unid").Value) = 0, 1, NumeroMdl(rs.Fields("unid").Value))
            Dim rp As ADODB.Recordset = AbrirMdl(cn, "select stock,precio from productos where codigo=? and cbodega=?", rs.Fields("codigo").Value & "", rs.Fields("bodegas").Value & "")
            If rp.EOF = False Then
                Dim stock As Double = NumeroMdl(rp.Fields("stock").Value)
                EjecutarMdl(cnk, "insert into kardex(numero,fecha,referencia,concepto,codigo,descripcion,bodega,hora,minuto,fechacreacion,saldoanterior,ingreso,egreso,saldo,costo,precio,compraoventa) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                            numk, DateValue(fecha), CStr(numero), IIf(signo > 0, "Compra ", "Compra a Registro ") & tipokardex, rs.Fields("codigo").Value & "", " ", rs.Fields("bodegas").Value & "", Now.Hour, Now.Minute, Now.Date, stock, IIf(signo > 0, cantidad, 0), IIf(signo > 0, 0, cantidad), stock + signo * cantidad, NumeroMdl(rs.Fields("costo").Value), NumeroMdl(rp.Fields("precio").Value), tipokardex)
                EjecutarMdl(cn, "update productos set stock=stock+? where codigo=? and cbodega=?", signo * cantidad, rs.Fields("codigo").Value & "", rs.Fields("bodegas").Value & "")
            End If
            rp.Close()
            rs.MoveNext()
        End While
        rs.Close()
        EjecutarMdl(cn, "update " & tablacab & " set estado=? where refingreso=?", IIf(signo > 0, "PROCESADO", "REGISTRO"), numero)
        cnk.Close()
        cn.Close()
    End Sub

    ' Compra REGISTRO o MODIFICADO -> PROCESADO («Procesar Documento»): cada linea entra al stock
    ' de su bodega con su fila de kardex (ingreso); RegistroCompra lo deshace.
    Public Sub ProcesarCompra(ByVal numero As Long, ByVal fecha As Date, ByVal tablacab As String, ByVal tabladet As String, ByVal tipokardex As String)
        RegistroCompra(numero, fecha, tablacab, tabladet, tipokardex, 1)
    End Sub

    ' Stock inicial de productos (BDINV) -> asiento inicial en el kardex (BDKAR), una vez por producto.
    Public Sub PasarKardexDeB1aB2()
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        Dim cnk As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
        Dim numk As Long = NumeroMdl(ValorMdl(cnk, "select max(numero) from kardex")) + 1
        Dim rs As New ADODB.Recordset
        rs.Open("select codigo,cbodega,descripcion,stockinicial,costo,precio from productos", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While rs.EOF = False
            EjecutarMdl(cnk, "delete from kardex where codigo=? and bodega=? and concepto='INVENTARIO INICIAL'", rs.Fields("codigo").Value & "", rs.Fields("cbodega").Value & "")
            If NumeroMdl(rs.Fields("stockinicial").Value) <> 0 Then
                EjecutarMdl(cnk, "insert into kardex(numero,fecha,referencia,concepto,codigo,descripcion,bodega,hora,minuto,fechacreacion,saldoanterior,ingreso,egreso,saldo,costo,precio,compraoventa) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                            numk, Now.Date, "0", "INVENTARIO INICIAL", rs.Fields("codigo").Value & "", Mid(rs.Fields("descripcion").Value & " ", 1, 60), rs.Fields("cbodega").Value & "", Now.Hour, Now.Minute, Now.Date, 0, NumeroMdl(rs.Fields("stockinicial").Value), 0, NumeroMdl(rs.Fields("stockinicial").Value), NumeroMdl(rs.Fields("costo").Value), NumeroMdl(rs.Fields("precio").Value), "INICIAL")
            End If
            rs.MoveNext()
        End While
        rs.Close()
        cnk.Close()
        cn.Close()
    End Sub

    ' Saldo de cada documento del proveedor (debe - paga), como lo dejan las demas escrituras de la cuenta.
    Public Sub ActualizarSaldoKardexProveedor(ByVal ruc As String)
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        ComandoConParametros(cn, "update proveedorcuenta set saldo=debe-paga where proveedor=?", ruc).Execute()
        cn.Close()
    End Sub

    Public Function numeroregistros(ByVal tabla As String) As Long
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        numeroregistros = NumeroMdl(ValorMdl(cn, "select count(*) from " & tabla))
        cn.Close()
    End Function

    ' Boton "Cambios": vuelve a aplicar a la empresa actual los cambios de estructura.
    Public Sub cambiosdeempresaenprogramacion()
        CrearCampos()
        MsgBox("Cambios aplicados a la empresa " & EMPRESAACTUAL, MsgBoxStyle.Information)
    End Sub

    ' ==== facturacion electronica / SRI ====
    Public Function ObtenerNumeroautorizacion(ByVal tipo As String) As String
        Dim punto As String = ""
        Select Case tipo
            Case "FAC" : punto = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTA", "001-001-")
            Case "NV" : punto = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANV", "001-001-")
            Case "NC" : punto = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANC", "001-001-")
            Case "ND" : punto = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTAND", "001-001-")
        End Select
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        ObtenerNumeroautorizacion = Trim(ValorMdl(cn, "select autorizacion from puntoemision where tipo=? and punto_de_venta=?", tipo, Trim(punto)) & "")
        cn.Close()
    End Function

    ' RUC de la empresa actual (tabla empresas) en DATOSBASICOS/RUC, como lo hace el ingreso.
    Public Sub establecerrucparafactelectronicaensavesetting()
        Dim cn As ADODB.Connection
        If TipoBase = "ACCESS" Then
            cn = ConectarMdl(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDEMPRESAS.MDB;" & CONTRASEÑABDEMPRESA)
        Else
            cn = ConectarMdl("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        End If
        Dim ruc As String = Trim(ValorMdl(cn, "select ruc from empresas where nombre=?", EMPRESAACTUAL & "") & "")
        cn.Close()
        If ruc <> "" Then SaveSetting(NOMBREINFACO, "DATOSBASICOS", "RUC", ruc)
    End Sub

    ' Siguiente clave de contingencia no usada (37 digitos entregados por el SRI); queda marcada.
    Public Function sacarclavecontingencia() As String
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        sacarclavecontingencia = Trim(ValorMdl(cn, "select clave from clavescontingencia where usada=0 order by clave") & "")
        If sacarclavecontingencia = "" Then
            MsgBox("No hay claves de contingencia disponibles", MsgBoxStyle.Critical)
        Else
            EjecutarMdl(cn, "update clavescontingencia set usada=1 where clave=?", sacarclavecontingencia)
        End If
        cn.Close()
    End Function

    ' Cedula (10) o RUC (13): provincia 01-24 o 30; tercer digito <6 persona natural (modulo 10),
    ' 6 entidad publica (modulo 11 sobre 8 digitos), 9 sociedad privada (modulo 11 sobre 9).
    ' 1 = valido, 0 = no.
    Public Function ValidaCIRuc(ByVal identificacion As String) As Integer
        Dim id As String = Trim(identificacion & "")
        If (Len(id) <> 10 And Len(id) <> 13) Or Not id Like New String("#"c, Len(id)) Then Return 0
        If Not VerificaCedula2(Mid(id, 1, 10)) Then Return 0
        If Len(id) = 13 Then
            If Mid(id, 3, 1) = "6" Then
                If Val(Mid(id, 10, 4)) = 0 Then Return 0
            ElseIf Val(Mid(id, 11, 3)) = 0 Then
                Return 0
            End If
        End If
        Return 1
    End Function

    Public Function VerificaCedula2(ByVal cedula As String) As Boolean
        Dim c As String = Trim(cedula & "")
        If Len(c) <> 10 Or Not c Like "##########" Then Return False
        Dim provincia As Integer = Val(Mid(c, 1, 2))
        If (provincia < 1 Or provincia > 24) And provincia <> 30 Then Return False
        Dim tercero As Integer = Val(Mid(c, 3, 1))
        Dim suma, i, p, verificador As Integer
        If tercero < 6 Then
            For i = 1 To 9
                p = Val(Mid(c, i, 1)) * If(i Mod 2 = 1, 2, 1)
                If p > 9 Then p -= 9
                suma += p
            Next
            verificador = (10 - suma Mod 10) Mod 10
            Return verificador = Val(Mid(c, 10, 1))
        ElseIf tercero = 6 Then
            Dim coef() As Integer = {3, 2, 7, 6, 5, 4, 3, 2}
            For i = 0 To 7
                suma += Val(Mid(c, i + 1, 1)) * coef(i)
            Next
            verificador = (11 - suma Mod 11) Mod 11
            Return verificador < 10 AndAlso verificador = Val(Mid(c, 9, 1))
        ElseIf tercero = 9 Then
            Dim coef() As Integer = {4, 3, 2, 7, 6, 5, 4, 3, 2}
            For i = 0 To 8
                suma += Val(Mid(c, i + 1, 1)) * coef(i)
            Next
            verificador = (11 - suma Mod 11) Mod 11
            Return verificador < 10 AndAlso verificador = Val(Mid(c, 10, 1))
        End If
        Return False
    End Function

    ' ==== impresion: como el resto del codigo, DIRECTACTUAL + PrParametros.exe con un switch ====
    Private Sub ImprimirConPrParametros(ByVal switch As String, ByVal argumentos As String)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe " & switch & " " & argumentos, AppWinStyle.NormalFocus)
    End Sub

    Public Sub ImprimirFacturas(ByVal numero As String, ByVal tipodoc As String)
        ImprimirConPrParametros("/IMPVENTA", numero & " " & tipodoc)
    End Sub

    Public Sub ImprimirNotaCreditos(ByVal numero As String, ByVal tipodoc As String)
        ImprimirConPrParametros("/IMPNCCLI", numero & " " & tipodoc)
    End Sub

    Public Sub ImprimirNotaDebitos(ByVal numero As Long, ByVal tipodoc As String)
        ImprimirConPrParametros("/IMPNCPROV", numero & " " & tipodoc)
    End Sub

    Public Sub ImpresionDeCompra(ByVal numero As Long, ByVal tipodoc As String)
        ImprimirConPrParametros("/IMPCOMPRA", numero & " " & tipodoc)
    End Sub

    ' REPRODMASVENDIDOS ya reconstruida por FrmVentaRep; IndicaImpresion = salida elegida en FrmImprimir.
    Public Sub PRODUCTOSMASVENDIDOS()
        ImprimirConPrParametros("/REPPRODMASVEND", CStr(IndicaImpresion))
    End Sub

    ' ==== correo: SMTP de DATOSBASICOS (HOST, PUERTO, EMAIL, CLAVE); sin HOST, el servidor de
    ' correo de esta maquina (localhost), y el puerto 25 sin PUERTO ====
    Private Sub EnviarCorreoMdl(ByVal para As String, ByVal asunto As String, ByVal cuerpo As String, ByVal copia As String, ByVal ParamArray adjuntos() As String)
        Dim remitente As String = Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "EMAIL", ""))
        Dim mensaje As New System.Net.Mail.MailMessage(remitente, para, asunto, cuerpo)
        If Trim(copia) <> "" Then mensaje.CC.Add(copia)
        For Each adjunto As String In adjuntos
            If Trim(adjunto) <> "" Then mensaje.Attachments.Add(New System.Net.Mail.Attachment(adjunto))
        Next
        Dim host As String = Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "HOST", ""))
        Dim puerto As Integer = Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "PUERTO", ""))
        Dim smtp As New System.Net.Mail.SmtpClient(If(host = "", "localhost", host), If(puerto = 0, 25, puerto))
        smtp.Credentials = New System.Net.NetworkCredential(remitente, GetSetting(NOMBREINFACO, "DATOSBASICOS", "CLAVE", ""))
        smtp.Send(mensaje)
        mensaje.Dispose()
    End Sub

    Public Sub enviaramailERRORSISTEMA(ByVal adjunto As String, ByVal asunto As String, ByVal para As String, ByVal copia As String, ByVal cuerpo As String, ByVal adjunto2 As String)
        ' The sale is already saved when support is told of its imbalance: a mail that can't go
        ' out must not undo it, the user is warned next.
        On Error Resume Next
        EnviarCorreoMdl(para, asunto & " - " & EMPRESAACTUAL, "Usuario: " & usuario & vbCrLf & "Empresa: " & EMPRESAACTUAL & vbCrLf & cuerpo, copia, adjunto, adjunto2)
    End Sub

    Public Sub enviaramailCONFIGURACIONSISTEMA(ByVal adjunto As String, ByVal asunto As String, ByVal para As String, ByVal copia As String, ByVal cuerpo As String, ByVal adjunto2 As String)
        EnviarCorreoMdl(para, asunto & " - " & EMPRESAACTUAL, "Usuario: " & usuario & vbCrLf & "Empresa: " & EMPRESAACTUAL & vbCrLf & cuerpo, copia, adjunto, adjunto2)
    End Sub

    ' Analisis de desfase: diarios cuyo debe y haber no cuadran.
    Public Sub enviaramailDESFASEINFORMACION(ByVal adjunto As String, ByVal asunto As String, ByVal para As String, ByVal copia As String, ByVal cuerpo As String)
        Dim texto As String = "Empresa: " & EMPRESAACTUAL & vbCrLf & "Diarios descuadrados:" & vbCrLf
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim rs As New ADODB.Recordset
        rs.Open("select diario,sum(valor) as total from transacciones group by diario having abs(sum(valor))>0.001 order by diario", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While rs.EOF = False
            texto = texto & "Diario " & rs.Fields("diario").Value & ": " & Format(rs.Fields("total").Value, "0.00") & vbCrLf
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
        EnviarCorreoMdl(para, If(Trim(asunto) = "", "DESFASE INFORMACION " & EMPRESAACTUAL, asunto), texto & cuerpo, copia, adjunto)
    End Sub

    ' Informe del dia a DATOSBASICOS/EMAIL: ventas, compras y caja.
    Public Sub INFORMEGERENCIAL()
        Dim hoy As Date = Now.Date
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        Dim ventas As Double = NumeroMdl(ValorMdl(cn, "select sum(ttotal) from egresocab where fecha=? and estado<>'ELIMINADO'", hoy))
        Dim compras As Double = NumeroMdl(ValorMdl(cn, "select sum(ttotal) from ingresocab where fecha=? and estado<>'ELIMINADO'", hoy))
        cn.Close()
        If TipoBase = "ACCESS" Then
            cn = ConectarMdl(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDCaja.MDB;Jet OLEDB:Database Password=DB_PASSWORD;")
        Else
            cn = ConectarMdl(NombreCONEXION)
        End If
        Dim ingresos As Double = NumeroMdl(ValorMdl(cn, "select sum(ingreso) from caja where fecha=? and directorio=? and estado<>'ELIMINADO'", hoy, DIRECTORIOACTUAL & ""))
        Dim egresos As Double = NumeroMdl(ValorMdl(cn, "select sum(egreso) from caja where fecha=? and directorio=? and estado<>'ELIMINADO'", hoy, DIRECTORIOACTUAL & ""))
        cn.Close()
        Dim texto As String = "INFORME GERENCIAL " & EMPRESAACTUAL & " " & Format(hoy, "dd/MM/yyyy") & vbCrLf &
            "Ventas: " & Format(ventas, "0.00") & vbCrLf & "Compras: " & Format(compras, "0.00") & vbCrLf &
            "Caja ingresos: " & Format(ingresos, "0.00") & vbCrLf & "Caja egresos: " & Format(egresos, "0.00") & vbCrLf
        EnviarCorreoMdl(Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "EMAIL", "")), "INFORME GERENCIAL " & EMPRESAACTUAL, texto, "")
    End Sub

    ' ==== archivos ====
    ' Mismo contrato que Form1.DescargaArchivo del actualizador (006).
    Public Function DescargaArchivo(ByVal Filename As String, ByVal NewFileName As String, ByVal UserNameFtp As String, ByVal PassFTP As String, ByVal URI As String) As Boolean
        Dim Req As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create(URI & "/" & Filename), System.Net.FtpWebRequest)
        Req.Credentials = New System.Net.NetworkCredential(UserNameFtp, PassFTP)
        Req.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
        Req.UseBinary = True
        Try
            Using Resp As System.Net.FtpWebResponse = DirectCast(Req.GetResponse, System.Net.FtpWebResponse), Sm As System.IO.Stream = Resp.GetResponseStream(), Fs As New System.IO.FileStream(NewFileName, IO.FileMode.Create)
                Sm.CopyTo(Fs)
            End Using
            Return True
        Catch Excep As Exception
            Return False
        End Try
    End Function

    ' Como FrmCompraNuevo1.leerdearchivotexto.
    Public Function LeerDeArchivoTexto(ByVal archivo As String) As String
        Return System.IO.File.ReadAllText(archivo)
    End Function
End Module
