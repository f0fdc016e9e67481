' Stand-in for Microsoft Excel as the programs reach it: CreateObject("Excel.Application") and
' late-bound members (Workbooks.Add, Worksheets(n), Range(addr).Value / .Font.Size / .ColumnWidth,
' Columns(addr).Select, Selection.NumberFormat, Visible, UserControl, SaveAs). CreateObject finds
' ExcelApplication by its ProgId. The workbook holds the cells it is given and SaveAs writes them
' as an "XML Spreadsheet 2003" (SpreadsheetML) file under the name the program gives (e.g.
' C:\GALLELIX\TODOS.XLS), which Excel and LibreOffice open. No window is shown: Visible and
' UserControl are only kept. As in Excel, a text that reads as a number is stored as a number
' unless its column is formatted as text ("@") or it begins with an apostrophe, Excel's mark for
' text, which is not part of the value.
Imports System.Globalization
Imports System.Xml

''' <summary>
''' Late-bound calls set values, font sizes, column widths and column number formats through ranges,
''' and each sheet keeps them in its own tables. SaveAs then makes two passes. The first collects
''' each distinct "size|format" style the cells use, and the second writes the cells and refers to
''' each style by its list index as StyleID.
''' </summary>
<System.Runtime.InteropServices.ProgId("Excel.Application")>
Public Class ExcelApplication
    Public Property Visible As Boolean
    Public Property UserControl As Boolean
    Public Property Selection As ExcelRange
    Public ReadOnly Property Workbooks As New ExcelWorkbooks(Me)
End Class

Public Class ExcelWorkbooks
    Private ReadOnly app As ExcelApplication
    Friend Sub New(ByVal app As ExcelApplication)
        Me.app = app
    End Sub
    Public Function Add() As ExcelWorkbook
        ' Unlike Excel, the new workbook is not added to any collection on the application; only
        ' the returned object holds it.
        Return New ExcelWorkbook(app)
    End Function
End Class

Public Class ExcelWorkbook
    Friend ReadOnly Hojas As New List(Of ExcelWorksheet)
    Friend Sub New(ByVal app As ExcelApplication)
        For i = 1 To 3
            Hojas.Add(New ExcelWorksheet(app, "Hoja" & i))
        Next
    End Sub

    Public ReadOnly Property Worksheets(ByVal index As Integer) As ExcelWorksheet
        Get
            Return Hojas(index - 1)
        End Get
    End Property

    Public Sub SaveAs(ByVal Filename As String)
        Const ss = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim estilos As New List(Of String)   ' "size|format" of each style used
        Dim tipo As String = Nothing, texto As String = Nothing
        For Each h In Hojas
            For Each fila In h.Celdas
                For Each celda In fila.Value
                    Dim estilo = h.Dato(fila.Key, celda.Key, tipo, texto)
                    If estilo <> "|" AndAlso Not estilos.Contains(estilo) Then estilos.Add(estilo)
                Next
            Next
        Next
        Using w = XmlWriter.Create(Filename, New XmlWriterSettings With {.Indent = True})
            w.WriteStartDocument()
            w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
            w.WriteStartElement("", "Workbook", ss)
            w.WriteAttributeString("xmlns", "ss", Nothing, ss)
            w.WriteStartElement("", "Styles", ss)
            For i = 0 To estilos.Count - 1
                Dim partes = estilos(i).Split("|"c)
                w.WriteStartElement("", "Style", ss)
                w.WriteAttributeString("ss", "ID", ss, "s" & i)
                If partes(0) <> "" Then
                    w.WriteStartElement("", "Font", ss) : w.WriteAttributeString("ss", "Size", ss, partes(0)) : w.WriteEndElement()
                End If
                If partes(1) <> "" Then
                    w.WriteStartElement("", "NumberFormat", ss) : w.WriteAttributeString("ss", "Format", ss, partes(1)) : w.WriteEndElement()
                End If
                w.WriteEndElement()
            Next
            w.WriteEndElement()
            For Each h In Hojas
                h.Escribir(w, estilos)
            Next
            w.WriteEndElement()
        End Using
    End Sub
End Class

Public Class ExcelWorksheet
    Friend ReadOnly App As ExcelApplication
    Friend ReadOnly Nombre As String
    Friend ReadOnly Celdas As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, Object))
    Friend ReadOnly Tamanos As New Dictionary(Of String, Double)      ' "fila,col" -> font size
    Friend ReadOnly Anchos As New SortedDictionary(Of Integer, Double)
    Friend ReadOnly Formatos As New Dictionary(Of Integer, String)    ' column -> NumberFormat

    Friend Sub New(ByVal app As ExcelApplication, ByVal nombre As String)
        Me.App = app
        Me.Nombre = nombre
    End Sub

    Public ReadOnly Property Range(ByVal Cell1 As String) As ExcelRange
        Get
            Return New ExcelRange(Me, Cell1)
        End Get
    End Property

    Public ReadOnly Property Columns(ByVal index As String) As ExcelRange
        Get
            Return New ExcelRange(Me, index & ":" & index)
        End Get
    End Property

    ''' <summary>Type and text a cell is written with (tipo Nothing: empty); returns its style "size|format".</summary>
    Friend Function Dato(ByVal f As Integer, ByVal c As Integer, ByRef tipo As String, ByRef texto As String) As String
        Dim v = Celdas(f)(c)
        Dim formato As String = ""
        Formatos.TryGetValue(c, formato)
        Dim numero As Double
        tipo = Nothing
        If v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then
            Return "|"
        ElseIf TypeOf v Is String AndAlso CStr(v).StartsWith("'") Then
            tipo = "String" : texto = CStr(v).Substring(1)
        ElseIf formato = "@" Then
            tipo = "String" : texto = Convert.ToString(v)
        ElseIf TypeOf v Is Date Then
            tipo = "DateTime" : texto = CDate(v).ToString("yyyy-MM-ddTHH:mm:ss.fff", CultureInfo.InvariantCulture) : formato = "Short Date"
        ElseIf TypeOf v Is Boolean Then
            tipo = "Boolean" : texto = If(CBool(v), "1", "0")
        ElseIf TypeOf v IsNot String AndAlso IsNumeric(v) Then
            tipo = "Number" : texto = Convert.ToDouble(v).ToString("R", CultureInfo.InvariantCulture)
        ElseIf Double.TryParse(CStr(v).Trim(), NumberStyles.Float, CultureInfo.CurrentCulture, numero) Then
            tipo = "Number" : texto = numero.ToString("R", CultureInfo.InvariantCulture)
        Else
            tipo = "String" : texto = Convert.ToString(v)
        End If
        Dim tamano As Double
        Return If(Tamanos.TryGetValue(f & "," & c, tamano), tamano.ToString(CultureInfo.InvariantCulture), "") & "|" & formato
    End Function

    Friend Sub Escribir(ByVal w As XmlWriter, ByVal estilos As List(Of String))
        Const ss = "urn:schemas-microsoft-com:office:spreadsheet"
        w.WriteStartElement("", "Worksheet", ss)
        w.WriteAttributeString("ss", "Name", ss, Nombre)
        w.WriteStartElement("", "Table", ss)
        For Each a In Anchos
            w.WriteStartElement("", "Column", ss)
            w.WriteAttributeString("ss", "Index", ss, a.Key.ToString())
            w.WriteAttributeString("ss", "Width", ss, (a.Value * 5.25 + 5).ToString(CultureInfo.InvariantCulture))
            w.WriteEndElement()
        Next
        For Each fila In Celdas
            w.WriteStartElement("", "Row", ss)
            w.WriteAttributeString("ss", "Index", ss, fila.Key.ToString())
            For Each celda In fila.Value
                Dim tipo As String = Nothing, texto As String = Nothing
                Dim estilo = Dato(fila.Key, celda.Key, tipo, texto)
                If tipo Is Nothing Then Continue For
                w.WriteStartElement("", "Cell", ss)
                w.WriteAttributeString("ss", "Index", ss, celda.Key.ToString())
                If estilo <> "|" Then w.WriteAttributeString("ss", "StyleID", ss, "s" & estilos.IndexOf(estilo))
                w.WriteStartElement("", "Data", ss)
                w.WriteAttributeString("ss", "Type", ss, tipo)
                w.WriteString(texto)
                w.WriteEndElement()
                w.WriteEndElement()
            Next
            w.WriteEndElement()
        Next
        w.WriteEndElement()
        w.WriteEndElement()
    End Sub
End Class

''' <summary>A1-style range: "B4", "A" &amp; n, "B:B" (whole columns), "A1:C3".</summary>
Public Class ExcelRange
    Private ReadOnly hoja As ExcelWorksheet
    Private ReadOnly col1, fila1, col2, fila2 As Integer   ' fila 0 = whole column

    Friend Sub New(ByVal hoja As ExcelWorksheet, ByVal direccion As String)
        Me.hoja = hoja
        Dim partes = direccion.Trim().ToUpperInvariant().Split(":"c)
        Leer(partes(0), col1, fila1)
        Leer(partes(partes.Length - 1), col2, fila2)
    End Sub

    Private Shared Sub Leer(ByVal a As String, ByRef col As Integer, ByRef fila As Integer)
        Dim i = 0
        col = 0
        Do While i < a.Length AndAlso Char.IsLetter(a(i))
            col = col * 26 + (AscW(a(i)) - AscW("A"c) + 1)
            i += 1
        Loop
        ' A column-only address such as "B" gives row 0, so setting Value on "B:B" stores one cell
        ' at row 0, where Excel fills the whole column.
        fila = If(i < a.Length, Integer.Parse(a.Substring(i), CultureInfo.InvariantCulture), 0)
    End Sub

    Public Property Value As Object
        Get
            Dim fila As SortedDictionary(Of Integer, Object) = Nothing
            Dim v As Object = Nothing
            If hoja.Celdas.TryGetValue(fila1, fila) Then fila.TryGetValue(col1, v)
            Return v
        End Get
        Set(ByVal valor As Object)
            For f = fila1 To fila2
                If Not hoja.Celdas.ContainsKey(f) Then hoja.Celdas(f) = New SortedDictionary(Of Integer, Object)
                For c = col1 To col2
                    hoja.Celdas(f)(c) = valor
                Next
            Next
        End Set
    End Property

    Public ReadOnly Property Font As ExcelFont
        Get
            Return New ExcelFont(Me)
        End Get
    End Property

    Friend Sub PonerTamano(ByVal tamano As Double)
        For f = fila1 To fila2
            For c = col1 To col2
                hoja.Tamanos(f & "," & c) = tamano
            Next
        Next
    End Sub

    Public WriteOnly Property ColumnWidth As Double
        Set(ByVal ancho As Double)
            For c = col1 To col2
                hoja.Anchos(c) = ancho
            Next
        End Set
    End Property

    ''' <summary>The number format of the range's columns (the code selects whole columns).</summary>
    Public WriteOnly Property NumberFormat As String
        Set(ByVal formato As String)
            For c = col1 To col2
                hoja.Formatos(c) = formato
            Next
        End Set
    End Property

    Public Sub [Select]()
        hoja.App.Selection = Me
    End Sub
End Class

Public Class ExcelFont
    Private ReadOnly rango As ExcelRange
    Friend Sub New(ByVal rango As ExcelRange)
        Me.rango = rango
    End Sub
    Public WriteOnly Property Size As Double
        Set(ByVal tamano As Double)
            rango.PonerTamano(tamano)
        End Set
    End Property
End Class
