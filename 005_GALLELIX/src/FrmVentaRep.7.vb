Partial Public Class FrmVentaRep
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' "Estadist Vtas Anual Prod": units sold per product and month in the year of dthasta (not
    ''' voided invoices), to an Excel workbook saved under C:\NOMBREINFACO like the item detail.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Dim anio As Integer = dthasta.Value.Year
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        rs.Open(ComandoConParametros(cn, "select DET.CODIGO,DET.DESCRIPCIONP,CAB.FECHA,DET.CANTIDAD from EGRESODET DET,egresocab CAB WHERE DET.REFEGRESO=CAB.REFEGRESO AND CAB.ESTADO<>'ELIMINADO' AND CAB.FECHA>=? AND CAB.FECHA<? order by DET.CODIGO", New Date(anio, 1, 1), New Date(anio + 1, 1, 1)))
        ' One row per product: description and the twelve monthly quantities.
        Dim codigos As New List(Of String)
        Dim descripciones As New Dictionary(Of String, String)
        Dim meses As New Dictionary(Of String, Double())
        While Not rs.EOF
            Dim codigo As String = Trim(rs.Fields("CODIGO").Value & "")
            If Not meses.ContainsKey(codigo) Then
                codigos.Add(codigo)
                descripciones(codigo) = rs.Fields("DESCRIPCIONP").Value & ""
                meses(codigo) = New Double(11) {}
            End If
            Dim mes As Integer = CDate(rs.Fields("FECHA").Value).Month
            meses(codigo)(mes - 1) += Val(rs.Fields("CANTIDAD").Value & "")
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()

        Dim AppExcel As Object = CreateObject("Excel.Application")
        Dim Libro = AppExcel.Workbooks.Add
        Dim Hoja = Libro.Worksheets(1)
        Hoja.Range("D1").Value = GetSetting(NOMBREINFACO, "DATOSBASICOS", "EMPRESA", "")
        Hoja.Range("B1").Value = "ESTADISTICA DE VENTAS ANUAL POR PRODUCTO"
        Hoja.Range("B2").Value = "AÑO: " & anio
        Dim columnas As String = "CDEFGHIJKLMN"
        Hoja.Range("A4").Value = "CODIGO"
        Hoja.Range("B4").Value = "PRODUCTO"
        For m As Integer = 1 To 12
            Hoja.Range(Mid(columnas, m, 1) & "4").Value = UCase(MonthName(m, True))
        Next
        Hoja.Range("O4").Value = "TOTAL"
        Dim c As Long = 4
        For Each codigo As String In codigos
            c = c + 1
            Hoja.Range("A" & c).Value = "_" & codigo
            Hoja.Range("B" & c).Value = descripciones(codigo)
            Dim total As Double = 0
            For m As Integer = 1 To 12
                Hoja.Range(Mid(columnas, m, 1) & c).Value = meses(codigo)(m - 1)
                total = total + meses(codigo)(m - 1)
            Next
            Hoja.Range("O" & c).Value = total
        Next
        AppExcel.Visible = True
        AppExcel.UserControl = True
        Libro.SaveAs("C:\" & NOMBREINFACO & "\VENTASANUALPRODUCTO.XLS")
    End Sub
End Class
