' Closes one user's cash register for a chosen date and checks it against the cash the user
' counted. The close button does its work on one connection. It stops if a closing row already
' exists for the user, date and directory. Otherwise it sums income and expense by movement type,
' compares the overall balance with the typed amount, marks the day's movements CERRADO and
' appends a CierreDia row. It then logs an audit entry, launches the report twice and ends the
' application. A second button inserts a missing VENTA movement into Caja for each egresocab
' reference of the date.
Imports ADODB
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports

Public Class FrmCajaCierre
    ''' <summary>
    ''' Totals filled by the close routine. An aggregate SUM always returns one row, so each run
    ''' overwrites them, and a NULL sum (no matching rows) becomes 0.
    ''' </summary>
    Dim TOTALSISTEMA As Double
    Dim totalventas As Double
    Dim TOTALNVENTAS As Double
    Dim TOTALNOTAENTREGA As Double
    Dim TOTALCOMPRAS As Double
    Dim totalgastos As Double
    Dim TOTALCOBROS As Double
    Dim TOTALCOBROSNE As Double
    Dim TOTALPAGOS As Double
    Dim TOTALDIA As Double

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a '...' literal in the concatenated SQL; for
    ''' example d'oro becomes d''oro.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Pins the form to the top-left corner and sets the date to today with no time part, so the
    ''' date literal built from it names a whole day.
    ''' </summary>
    Private Sub FrmCajaCierre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        dtfecha.Value = Now.Date

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cnn As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim tingr As Double
        Dim tegre As Double

        ' vbOKOnly is 0, so this is a plain Yes/No prompt; answering No leaves everything
        ' untouched.
        If MsgBox("Se procedera a realizar el cierre de caja, Continuar", vbYesNo + vbOKOnly, "Información") = vbNo Then
            Exit Sub
        End If

        ' Val returns 0 for empty or non-numeric text, so such input is rejected here along with
        ' zero and negative amounts.
        If Val(txtvalor.Text) <= 0 Then
            MsgBox("Ingrese un valor", vbInformation + vbOKOnly, "Error")
            txtvalor.Focus()
            Exit Sub
        End If
        cnn = New ADODB.Connection
        Try
        cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' For Access, the connection prefix is joined with a drive or share and a folder to reach
        ' BDCaja.MDB; otherwise NombreCONEXION is used whole as the connection string.
        If TipoBase = "ACCESS" Then
            cnn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDCaja.MDB;Jet OLEDB:Database Password=DB_PASSWORD;")
        Else
            cnn.Open(NombreCONEXION)
        End If
        rs = New ADODB.Recordset
        ' The date is wrapped in sigfech on both sides and formatted with FORMATF. The insert at
        ' the end writes these same user, date and directory fields, so once a close succeeds, any
        ' later attempt stops here.
        rs.Open("select * from cierredia where usuario='" & SqlTexto(usuario) & "' and fecha=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & " and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            rs.Close()
            cnn.Close()
            MsgBox("Ya se ha cerrado la caja, imposible continuar", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If
        rs.Close()
        rs = New ADODB.Recordset
        ' Each per-type query filters the same user, date and directory, skips ELIMINADO rows and
        ' reads only one movement type.
        rs.Open("select sum(INGRESO) AS ting from Caja where usuario='" & SqlTexto(usuario) & "' and TIPO='VENTA' AND fecha=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & " and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "' and estado<>'ELIMINADO'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            totalventas = IIf(IsDBNull(rs.Fields("TING").Value), 0, rs.Fields("TING").Value)
        End If
        rs.Close()
        rs = New ADODB.Recordset
        rs.Open("select sum(INGRESO) AS ting from Caja where usuario='" & SqlTexto(usuario) & "' and TIPO='INGDIA' AND fecha=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & " and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "' and estado<>'ELIMINADO'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            TOTALDIA = IIf(IsDBNull(rs.Fields("TING").Value), 0, rs.Fields("TING").Value)

        End If
        rs.Close()
        rs = New ADODB.Recordset
        rs.Open("select sum(INGRESO) AS ting from Caja where usuario='" & SqlTexto(usuario) & "' and TIPO='N.VENTA' AND fecha=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & " and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "' and estado<>'ELIMINADO'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            TOTALNVENTAS = IIf(IsDBNull(rs.Fields("TING").Value), 0, rs.Fields("TING").Value)

        End If
        rs.Close()
        rs = New ADODB.Recordset
        rs.Open("select sum(INGRESO) AS ting from Caja where usuario='" & SqlTexto(usuario) & "' and TIPO='N.ENTREGA' AND fecha=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & " and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "' and estado<>'ELIMINADO'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            TOTALNOTAENTREGA = IIf(IsDBNull(rs.Fields("TING").Value), 0, rs.Fields("TING").Value)

        End If
        rs.Close()
        rs = New ADODB.Recordset
        rs.Open("select sum(INGRESO) AS ting from Caja where usuario='" & SqlTexto(usuario) & "' and TIPO='C.ING.' AND fecha=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & " and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "' and estado<>'ELIMINADO'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            TOTALCOBROS = IIf(IsDBNull(rs.Fields("TING").Value), 0, rs.Fields("TING").Value)
        End If
        rs.Close()
        rs = New ADODB.Recordset
        rs.Open("select sum(INGRESO) AS ting from Caja where usuario='" & SqlTexto(usuario) & "' and TIPO='COBRO.NE' AND fecha=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & " and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "' and estado<>'ELIMINADO'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            TOTALCOBROSNE = IIf(IsDBNull(rs.Fields("TING").Value), 0, rs.Fields("TING").Value)
        End If
        rs.Close()
        rs = New ADODB.Recordset
        rs.Open("select sum(EGRESO) AS ting from Caja where usuario='" & SqlTexto(usuario) & "' and TIPO='COMPRA' AND fecha=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & " and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "' and estado<>'ELIMINADO'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            TOTALCOMPRAS = IIf(IsDBNull(rs.Fields("TING").Value), 0, rs.Fields("TING").Value)
            TOTALCOMPRAS = 0
        End If
        rs.Close()
        rs = New ADODB.Recordset
        ' Payments combine two type codes, C.EGR. and C.EGR.C, in one sum.
        rs.Open("select sum(egreso) AS tegr from Caja where usuario='" & SqlTexto(usuario) & "' and (TIPO='C.EGR.' or TIPO='C.EGR.C') AND fecha=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & " and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "' and estado<>'ELIMINADO'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            TOTALPAGOS = IIf(IsDBNull(rs.Fields("tegr").Value), 0, rs.Fields("tegr").Value)
        End If
        rs.Close()
        rs = New ADODB.Recordset
        rs.Open("select sum(egreso) AS tegr from Caja where usuario='" & SqlTexto(usuario) & "' and TIPO='GASTO' AND fecha=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & " and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "' and estado<>'ELIMINADO'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            totalgastos = IIf(IsDBNull(rs.Fields("tegr").Value), 0, rs.Fields("tegr").Value)
            totalgastos = 0
        End If
        rs.Close()
        rs = New ADODB.Recordset
        ' The balance check and the stored totals use sums over every movement type, not the
        ' per-type figures above. For example, 500 in and 120 out give 380.
        rs.Open("select sum(INGRESO) AS ting,sum(EGRESO) AS tegr from Caja where usuario='" & SqlTexto(usuario) & "' and fecha=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & " and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "' and estado<>'ELIMINADO'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            tingr = IIf(IsDBNull(rs.Fields("TING").Value), 0, rs.Fields("TING").Value)
            tegre = IIf(IsDBNull(rs.Fields("TEGR").Value), 0, rs.Fields("TEGR").Value)
            ' A negative balance stops the close before anything is written.
            If (tingr - tegre) < 0 Then
                MsgBox("Saldo Negativo en caja, Imposible Continuar", vbOKOnly + vbInformation, "Información")
                rs.Close()
                cnn.Close()
                Exit Sub
            End If
            ' Val reads only a leading number with a period as the decimal separator, so the
            ' counted amount must be typed in that form to match; the balance is compared in cents
            ' (100.80 - 42.96 gives 57.839999999999996 as a Double).
            If Math.Round(tingr - tegre, 2) <> Val(txtvalor.Text) Then
                ' A mismatch only asks. Choosing Yes closes anyway, and both the system totals and
                ' the counted amount are stored, so the difference stays on record.
                If MsgBox("No cuadra la caja, Desea Continuar", vbYesNo + vbInformation, "Información") = vbNo Then
                    rs.Close()
                    cnn.Close()
                    Exit Sub
                End If
            End If
        End If
        rs.Close()
        ' Every non-deleted movement of that user, date and directory becomes CERRADO. This runs
        ' before the closing row is added.
        cnn.Execute("update caja set estado='CERRADO' WHERE usuario='" & SqlTexto(usuario) & "' and ESTADO<>'ELIMINADO' AND FECHA=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & " and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "'")

        rs = New ADODB.Recordset
        ' The top-1 recordset is opened only so it can be updated through AddNew; no existing row
        ' is changed.
        rs.Open("select top 1 * from CierreDia", cnn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        ' The machine name is cut to 30 characters.
        rs.Fields("pc").Value = Mid(My.Computer.Name, 1, 30)
        rs.Fields("directorio").Value = DIRECTORIOACTUAL
        rs.Fields("fecha").Value = DateValue(dtfecha.Value)
        ' Only the hour number is stored; a close at 14:35 records 14.
        rs.Fields("hora").Value = Now.Hour
        rs.Fields("totalingresos").Value = tingr
        rs.Fields("totalegresos").Value = tegre
        rs.Fields("totalcontadodinero").Value = Val(txtvalor.Text)
        rs.Fields("usuario").Value = usuario
        rs.Update()
        rs.Close()
        cnn.Close()
        Finally
            ' State is a bit mask, so the And test closes the connection only if it is still open.
            ' This covers exceptions and avoids a second Close after the explicit ones.
            If (cnn.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then cnn.Close()
        End Try
        ' Reached only when the Try block finishes without an exception or an early Exit Sub.
        TOTALSISTEMA = tingr - tegre
        MsgBox("Se ha cerrado con exito la caja del día" & vbCrLf & _
        "Se imprimira dos copias del cierre de caja..", vbOKOnly + vbInformation, "Información")

        RegistrarAuditoria("", "CIERRE DE CAJA", "VENTAS", usuario)
        'IMPIRMIR LAS DOS COPIAS DE CAJA DATOS ENCONTRADOS
        ImprimirCierre()
        ' One launch per printed copy. Shell is called with Wait set to False, so the second
        ' launch does not wait for the first.
        ImprimirCierre()
        ' The End statement that follows terminates the whole application, not just this form.
        Me.Close()
        End


    End Sub
    Sub ImprimirCierre()
        ' Stores the current directory in the registry settings under NOMBREINFACO before the
        ' report program starts.
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' The arguments are separated by spaces and not quoted. They are the switch, then the date
        ' converted to text by the current culture, then the user.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CIERRECAJ " & dtfecha.Value & " " & usuario, AppWinStyle.NormalFocus, False)
    End Sub
    ''' <summary>
    ''' Fills the panel with a diagonal dark-red to light-coral gradient sized to the form's width
    ''' and height, not the panel's.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        With Me
            Dim x As Integer = 0
            Dim y As Integer = 0
            Dim w As Integer = .Width
            Dim h As Integer = .Height
            Dim c1 As Color = Color.DarkRed
            Dim c2 As Color = Color.LightCoral
            Dim lgb1 As New System.Drawing.Drawing2D.LinearGradientBrush( _
            New Point(x, y), _
            New Point(x + w, y), _
            c1, c2)
            Dim lgb As New System.Drawing.Drawing2D.LinearGradientBrush( _
            New Point(x, y), _
            New Point(x + w, y + h), _
            c1, c2)
            e.Graphics.FillRectangle(lgb, x, y, w, h)
            lgb.Dispose()
            lgb1.Dispose()
        End With

    End Sub
    ''' <summary>
    ''' Always opens NombreCONEXION directly with no Access branch. Its date test uses
    ''' convert(varchar,fecha,112), which yields yyyymmdd text, compared with the same format built
    ''' here.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim cnn As ADODB.Connection
        Dim rsc As ADODB.Recordset
        Dim rsve As ADODB.Recordset


        If MsgBox("Revision de cierre de caja vs ventas, Continuar", vbYesNo + vbOKOnly, "Información") = vbNo Then
            Exit Sub
        End If
        cnn = New ADODB.Connection
        cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnn.Open(NombreCONEXION)

        rsc = New ADODB.Recordset
        ' Reads every non-deleted egresocab row of the date for all users, not only the current
        ' one.
        rsc.Open("select refegreso,contado,usuario from egresocab where estado<>'ELIMINADO' and convert(varchar,fecha,112)='" & Format(dtfecha.Value, "yyyyMMdd") & "'", cnn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not rsc.EOF
            rsve = New ADODB.Recordset
            ' A sale counts as present when a non-deleted VENTA row with the same referencia
            ' exists for that date and directory, whatever its user.
            rsve.Open("select * from Caja where TIPO='VENTA' AND referencia='" & SqlTexto(rsc.Fields("refegreso").Value) & "' and convert(varchar,fecha,112)='" & Format(dtfecha.Value, "yyyyMMdd") & "' and directorio='" & SqlTexto(DIRECTORIOACTUAL) & "' and estado<>'ELIMINADO'", cnn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            If rsve.EOF Then
                MsgBox("se añadira el registro de venta " & rsc.Fields("refegreso").Value & " con valor " & rsc.Fields("CONTADO").Value & " en la caja")
                ' The new row copies the user from egresocab and puts CONTADO into both ingreso
                ' and efectivo. For example, reference 1001 with CONTADO 25.50 becomes ingreso
                ' 25.50 and egreso 0. Its estado REGISTRO is not ELIMINADO, so the close routine's
                ' sums include it.
                rsve.AddNew()
                rsve.Fields("directorio").Value = DIRECTORIOACTUAL
                ' The machine name is cut to 50 characters here, against 30 in the closing row.
                rsve.Fields("pc").Value = Mid(My.Computer.Name, 1, 50)
                rsve.Fields("empresa").Value = EMPRESAACTUAL
                rsve.Fields("usuario").Value = rsc.Fields("usuario").Value
                rsve.Fields("fecha").Value = DateValue(dtfecha.Value)
                rsve.Fields("hora").Value = Now.Hour
                rsve.Fields("referencia").Value = rsc.Fields("refegreso").Value
                rsve.Fields("tipo").Value = "VENTA"
                rsve.Fields("ingreso").Value = rsc.Fields("CONTADO").Value
                rsve.Fields("egreso").Value = 0
                rsve.Fields("estado").Value = "REGISTRO"
                rsve.Fields("efectivo").Value = rsc.Fields("CONTADO").Value
                rsve.Fields("cheque").Value = 0
                rsve.Update()
            End If
            rsve.Close()
            rsc.MoveNext()
        Loop
        rsc.Close()
        cnn.Close()
        MsgBox("Listo")
    End Sub
End Class
