' Exports the sales detail for the chosen date range to a new Excel workbook, driven from a button
' on the sales report form. Excel is started through late-bound COM automation. Title, period and
' column headings are written first. Then an ADODB query joins sales lines to their document
' headers and customers, and writes one worksheet row per line. Finally Excel is handed to the
' user and the workbook is saved to disk.
Imports ADODB
Partial Public Class FrmVentaRep
    Inherits System.Windows.Forms.Form

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Dim c As Long
        Dim AppExcel As Object = CreateObject("Excel.Application")
        Dim Libro = AppExcel.Workbooks.Add

        Dim Hoja = Libro.Worksheets(1)
        Hoja.Range("D1").Value = GetSetting(NOMBREINFACO, "DATOSBASICOS", "EMPRESA", "")
        Hoja.Range("B1").Value = "VENTAS DETALLE ITEMS "

        Hoja.Range("B1").Font.size = 12
        Hoja.Range("B2").Value = "PERIODO DEL: " & dtdesde.Value & " AL " & dthasta.Value
        Hoja.Range("B2").Font.size = 12
        Hoja.Range("A4").Value = "FECHA "
        Hoja.Range("B4").Value = "NUMERO"
        Hoja.Range("C4").Value = "CLIENTE "
        Hoja.Range("D4").Value = "NOMBRE"
        Hoja.Range("E4").Value = "CODIGO"
        Hoja.Range("F4").Value = "PRODUCTO"
        Hoja.Range("G4").Value = "CANTIDAD"
        Hoja.Range("H4").Value = "PRECIO"

        ' Row counter starts on the heading row and is incremented before each write, so the first
        ' record lands on row 5.
        c = 4

        Hoja.Range("B:B").ColumnWidth = 15
        Hoja.Range("C:C").ColumnWidth = 20
        Hoja.Range("D:D").ColumnWidth = 40
        Hoja.Range("F:F").ColumnWidth = 40

        Hoja.Range("A4").Font.size = 12

        Hoja.Range("B4").Font.size = 12
        Hoja.Range("C4").Font.size = 12
        Hoja.Range("D4").Font.size = 12


        Hoja.Range("E4").Font.size = 12
        Hoja.Range("F4").Font.size = 12
        Hoja.Range("G4").Font.size = 12
        Hoja.Range("H4").Font.size = 12

        Dim CONEXIONE As New Connection
        CONEXIONE.CursorLocation = CursorLocationEnum.adUseClient
        CONEXIONE.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim servicio As New Recordset
        With servicio
            ' Dates are wrapped in the sigfech delimiter after FORMATF formatting, and the range
            ' is inclusive at both ends. The inner joins drop lines whose header or customer is
            ' missing. Rows are ordered by date, then document number.
            .Open("select CAB.FECHA,CAB.REFEGRESO,CAB.CLIENTE,CLI.NOMBRE,DET.CODIGO,DET.DESCRIPCIONP,DET.CANTIDAD,DET.PRECIO from EGRESODET DET,egresocab CAB,CLIENTES CLI WHERE DET.REFEGRESO=CAB.REFEGRESO AND CAB.CLIENTE=CLI.RUC AND CAB.ESTADO<>'ELIMINADO' AND FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " ORDER BY FECHA,CAB.REFEGRESO", CONEXIONE)
            ' An empty result still leaves a sheet with only the headings.
            Do While Not .EOF

                c = c + 1

                Hoja.Range("A" & c).Value = servicio.Fields("FECHA").Value
                Hoja.Range("B" & c).Value = servicio.Fields("REFEGRESO").Value
                ' The leading underscore makes the customer id text, so Excel keeps it as written
                ' rather than converting it to a number.
                Hoja.Range("C" & c).Value = "_" & servicio.Fields("CLIENTE").Value
                Hoja.Range("D" & c).Value = servicio.Fields("NOMBRE").Value
                Hoja.Range("E" & c).Value = servicio.Fields("CODIGO").Value
                Hoja.Range("F" & c).Value = servicio.Fields("DESCRIPCIONP").Value
                Hoja.Range("G" & c).Value = servicio.Fields("CANTIDAD").Value
                Hoja.Range("H" & c).Value = servicio.Fields("PRECIO").Value


                .MoveNext()
            Loop
        End With
        servicio.Close()
        CONEXIONE.Close()

        ' Making Excel visible and user-controlled leaves it open for the user after this handler
        ' returns.
        AppExcel.Visible = True
        AppExcel.UserControl = True

        ' This saves after Excel is shown, to a folder under C: named by NOMBREINFACO.
        Libro.SaveAs("C:\" & NOMBREINFACO & "\VENTASDETALLEITEMS.XLS")
    End Sub
End Class
