' Builds a daily cash report form. On load it defaults the date picker to today and fills the user
' combo box from the users database. One button stores the current directory and the chosen user
' as application settings, then launches an external parameters program with a report switch and
' the chosen date. Another button checks that the chosen day has a closing record, then writes an
' Excel workbook that sets that day's cash invoices beside the register's sale entries, adds
' delivery-note totals and a bottle-purchase total, and saves it.
Imports CrystalDecisions.Windows.Forms
Public Class FrmCajaRep

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub FrmCajaRep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        dtfecha.Value = Now.Date

        Dim cmb As New ADODB.Connection
        Dim rs As ADODB.Recordset

        ' A client-side cursor is set before opening, and it applies to every recordset read
        ' through this connection.
        cmb.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' For Access, the connection string is built from the drive or network prefix, the program
        ' folder, the users MDB file and the appended password text. Otherwise a separate user
        ' connection string is used.
        If TipoBase = "ACCESS" Then

            cmb.Open(NombreCONEXION + UNIDADoRED + "\" + NOMBREINFACO + "\" + "USUARIOS.MDB;" + CONTRASEÑABDUSUARIO)
        Else
            cmb.Open(NombreCONEXIONUSUARIO)


        End If


        rs = New ADODB.Recordset
        ' The recordset is read once, front to back, so a forward-only, read-only cursor is
        ' enough. Because it is ordered by name, the combo box lists users alphabetically.
        rs.Open("select usuario from usuarios Order by usuario", cmb, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While rs.EOF = False
            cmbusuarios.Items.Add(rs.Fields("usuario").Value)
            rs.MoveNext()
        Loop
        rs.Close()

        cmb.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Both settings are written before the launch below, so they are already in place when the
        ' other program starts.
        Call SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Call SaveSetting(NOMBREINFACO, "USUARIOS", "SELECCIONADO", cmbusuarios.Text)


        ' The date is appended using its default string conversion. With Wait set to False, Shell
        ' returns at once and does not block the form.
        Call Shell("c:\" + NOMBREINFACO + "\" + "PrParametros.exe /REPCAJA " + dtfecha.Value, AppWinStyle.NormalFocus, False, -1)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim xlslib, hjxls, hjCX As Object
        Dim cnFACtura As New ADODB.Connection
        Dim cnCAJA As New ADODB.Connection
        Dim rs, rstotalcontado As ADODB.Recordset
        Dim hp, hpFactura As Long

        cnFACtura.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnFACtura.Open(NombreCONEXION + NombreBD + contraseñabd)

        cnCAJA.CursorLocation = ADODB.CursorLocationEnum.adUseClient


        If TipoBase = "ACCESS" Then
            cnCAJA.Open(NombreCONEXION + UNIDADoRED + "\" + NOMBREINFACO + "\" + "BDCaja.MDB;" + "Jet OLEDB:Database Password=CAJA_DB_PASSWORD;")
        Else
            cnCAJA.Open(NombreCONEXION)

        End If

        rs = New ADODB.Recordset
        ' The date filter uses the FORMATF layout. An empty result means the day has no closing
        ' record, so both connections are closed and no workbook is created.
        rs.Open("SELECT * FROM CIERREDIA WHERE fecha = '" & Format(DateValue(dtfecha.Value), FORMATF) & "'", cnCAJA, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = True Then
            rs.Close()
            cnFACtura.Close()
            cnCAJA.Close()
            Call MsgBox("Este dia no esta cerrado imposible sacar reporte de caja")

        Else
            rs.Close()

            ' Excel is late-bound through CreateObject, which is why these variables are declared
            ' as Object.
            hjxls = CreateObject("Excel.Application")
            xlslib = hjxls.Workbooks.Add()


            hjCX = xlslib.Worksheets(1)

            hjCX.Range("A1").Value = "PC"
            hjCX.Range("B1").Value = "DIRECT"
            hjCX.Range("C1").Value = "TOTAL SISTEMA"
            hjCX.Range("D1").Value = "TOTAL CONTADO EN EFECTIVO"

            rs = New ADODB.Recordset
            ' The same query is opened again because the first recordset was closed after the
            ' check. Only the first closing row is written, to row 2.
            rs.Open("SELECT * FROM CIERREDIA WHERE fecha = '" & Format(DateValue(dtfecha.Value), FORMATF) & "'", cnCAJA, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            If rs.EOF = False Then
                hjCX.Range("A2").Value = rs.Fields("PC").Value
                hjCX.Range("B2").Value = rs.Fields("DIRECTORIO").Value
                ' The system total is income minus expenses, for example 500 - 120 = 380. It sits
                ' next to the cash that was actually counted.
                hjCX.Range("C2").Value = rs.Fields("TOTALINGRESOS").Value - rs.Fields("TOTALEGRESOS").Value
                hjCX.Range("D2").Value = rs.Fields("TOTALCONTADODINERO").Value

            End If
            rs.Close()

            hjCX.Range("A4").Value = "FACTURA "
            hjCX.Range("B4").Value = "FECHA"
            hjCX.Range("C4").Value = "CLIENTE "
            hjCX.Range("D4").Value = "CONTADO"
            hjCX.Range("E4").Value = "REFERENCIA"
            hjCX.Range("F4").Value = "FECHA"
            hjCX.Range("G4").Value = "HORA"
            hjCX.Range("H4").Value = "INGRESO"
            hjCX.Range("J4").Value = "TOTAL N.ENTREGA EN FECHA"
            hjCX.Range("K4").Value = "FUERA FECHA"

            ' hp is the current sheet row. The headers are on row 4, so the first data row is 5.
            hp = 4


            rs = New ADODB.Recordset
            ' CREDITO = 0 selects the day's cash invoices that are not marked as deleted, ordered
            ' by invoice reference.
            rs.Open("SELECT REFEGRESO,FECHA,CLIENTE,CONTADO FROM EGRESOCAB WHERE FECHA = '" & Format(DateValue(dtfecha.Value), FORMATF) & "' AND CREDITO = 0 AND ESTADO <> 'ELIMINADO' ORDER BY REFEGRESO", cnFACtura, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            Do While rs.EOF = False
                hp = hp + 1
                hjCX.Range("A" & hp).Value = rs.Fields("REFEGRESO").Value
                hjCX.Range("B" & hp).Value = rs.Fields("FECHA").Value
                hjCX.Range("C" & hp).Value = "'" & rs.Fields("CLIENTE").Value
                hjCX.Range("D" & hp).Value = rs.Fields("CONTADO").Value


                rstotalcontado = New ADODB.Recordset

                ' Quotes in the invoice number are doubled so the value stays inside the SQL
                ' literal, and & "" turns a Null field into text before Replace. This query sums
                ' delivery notes dated on the report day into column J, and the next one sums
                ' notes on other days into column K. SUM returns one row even when nothing
                ' matches, so a Null total can be written.
                rstotalcontado.Open("SELECT SUM(CONTADO)  AS TOTALCONTADO FROM NOTAENTREGACAB WHERE NUMEROFACTURA='" & Replace(rs.Fields("REFEGRESO").Value & "", "'", "''") & "' AND FECHA='" & Format(DateValue(dtfecha.Value), FORMATF) & "' and estado<>'ELIMINADO'", cnFACtura, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rstotalcontado.EOF = False Then
                    hjCX.Range("J" & hp).Value = rstotalcontado.Fields("TOTALCONTADO").Value
                End If
                rstotalcontado.Close()

                rstotalcontado = New ADODB.Recordset

                rstotalcontado.Open("SELECT SUM(CONTADO)  AS TOTALCONTADO  FROM NOTAENTREGACAB WHERE NUMEROFACTURA='" & Replace(rs.Fields("REFEGRESO").Value & "", "'", "''") & "' AND FECHA<>'" & Format(DateValue(dtfecha.Value), FORMATF) & "' and estado<>'ELIMINADO'", cnFACtura, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rstotalcontado.EOF = False Then
                    hjCX.Range("K" & hp).Value = rstotalcontado.Fields("TOTALCONTADO").Value
                End If
                rstotalcontado.Close()

                rs.MoveNext()

            Loop
            rs.Close()

            ' hpFactura keeps the last invoice row. hp then restarts at 4, so register entries
            ' fill columns E to H beside the invoices rather than below them. The two lists are
            ' sorted separately, so rows are not matched by reference.
            hpFactura = hp
            hp = 4

            rs = New ADODB.Recordset
            rs.Open("SELECT referencia, fecha, hora, ingreso FROM Caja WHERE tipo = 'VENTA' AND fecha = '" & Format(DateValue(dtfecha.Value), FORMATF) & "' AND ingreso <> 0 AND estado <> 'ELIMINADO' ORDER BY referencia", cnCAJA, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            Do While rs.EOF = False
                hp = hp + 1
                hjCX.Range("E" & hp).Value = rs.Fields("REFERENCIA").Value
                hjCX.Range("F" & hp).Value = rs.Fields("FECHA").Value
                hjCX.Range("G" & hp).Value = rs.Fields("HORA").Value
                hjCX.Range("H" & hp).Value = rs.Fields("INGRESO").Value

                rs.MoveNext()
            Loop
            rs.Close()

            rs = New ADODB.Recordset
            ' This sums the non-zero expense amounts of the day's COMPRAV entries that are not
            ' deleted.
            rs.Open("SELECT sum(egreso) as totalbotella FROM Caja WHERE tipo = 'COMPRAV' AND fecha = '" & Format(DateValue(dtfecha.Value), FORMATF) & "' AND egreso <> 0 AND estado <> 'ELIMINADO'", cnCAJA, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            If rs.EOF = False Then
                ' The bottle total goes four rows below the last row written, counted from the
                ' longer of the invoice and cash-entry lists.
                hp = Math.Max(hp, hpFactura) + 4
                hjCX.Range("A" & hp).Value = "TOTAL COMPR BOTELLA"
                hjCX.Range("B" & hp).Value = rs.Fields("totalbotella").Value

            End If
            rs.Close()

            cnFACtura.Close()
            cnCAJA.Close()

            ' Excel is made visible and handed to the user before saving. SaveAs then writes to a
            ' fixed file name inside the program folder on drive C.
            hjxls.Visible = True
            hjxls.UserControl = True

            xlslib.SaveAs("C:\" + NOMBREINFACO + "\REPORTEDIAVENTASVSCAJA.XLS")
        End If
    End Sub
End Class
