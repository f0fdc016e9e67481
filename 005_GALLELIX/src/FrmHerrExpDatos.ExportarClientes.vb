' Copies every row of the CLIENTES table into a new Excel workbook, driving Excel through
' late-bound COM and reading the table through ADO. Headers go in row 4 and client rows start in
' row 5, ordered by RUC. The FECHA, FACTURA and SALDO columns are filled with today's date, "00"
' and 0 rather than with table data. After the loop, Excel is shown to the user and the workbook
' is saved as an .XLS file.
Imports System
Imports System.Drawing.Printing

Partial Public Class FrmHerrExpDatos
    Inherits System.Windows.Forms.Form

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'Exportar tabla de CLIENTES
        Dim Numero As Double
        Dim contador As Long
        Dim Conexion As New ADODB.Connection
        Conexion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Conexion.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim App As Object
        App = CreateObject("Excel.Application")
        Dim Libro As Object
        Dim Hoja As Object
        Libro = App.Workbooks.Add
        Hoja = Libro.Worksheets(1)
        Hoja.Range("A4").Value = "RUC "
        Hoja.Range("B4").Value = "NOMBRE"
        Hoja.Range("C4").Value = "DIRECCION"
        Hoja.Range("D4").Value = "TELEFONO"
        Hoja.Range("E4").Value = "PROVINCIA"
        Hoja.Range("F4").Value = "CIUDAD"
        Hoja.Range("G4").Value = "EMAIL"
        Hoja.Range("H4").Value = "FECHA"
        Hoja.Range("I4").Value = "FACTURA"
        Hoja.Range("J4").Value = "SALDO"

        Hoja.Columns("A").Select()
        App.selection.NumberFormat = "@"
        Hoja.Columns("I").Select()
        App.selection.NumberFormat = "@"

        ' Data starts one row below the headers: the first client goes to row 5, the second to row
        ' 6.
        contador = 5
        Numero = 0

        Dim Rs As New ADODB.Recordset
        ' The rows are read once, in order, so a forward-only, read-only cursor is enough; with an
        ' empty table the loop never runs and only the headers remain.
        Rs.Open("select * from CLIENTES order by RUC", Conexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not Rs.EOF = True
            Hoja.Range("A" & contador).Value = Rs.Fields("RUC").Value
            Hoja.Range("B" & contador).Value = Rs.Fields("NOMBRE").Value
            Hoja.Range("C" & contador).Value = Rs.Fields("DIRECCION").Value
            Hoja.Range("D" & contador).Value = Rs.Fields("TELEFONO").Value
            Hoja.Range("E" & contador).Value = Rs.Fields("PROVINCIA").Value
            Hoja.Range("F" & contador).Value = Rs.Fields("CIUDAD").Value
            Hoja.Range("G" & contador).Value = Rs.Fields("EMAIL").Value
            Hoja.Range("H" & contador).Value = Now.Date
            Hoja.Range("I" & contador).Value = "00"
            Hoja.Range("J" & contador).Value = 0
            contador = contador + 1
            Rs.MoveNext()
        Loop
        Rs.Close()
        Conexion.Close()

        ' UserControl keeps Excel open for the user after this handler ends.
        App.Visible = True
        App.UserControl = True
        Libro.SaveAs("C:\" & NOMBREINFACO & "\LISTADOCLIENTESEXPORTA.XLS")

    End Sub
End Class
