Imports System.Drawing.Printing

''' <summary>
''' Prints a DataGridView page by page: title, column headers and the grid's rows, with the page
''' number under the title. FrmHerrReporteCrear creates it in SetupThePrinting; the handler of the
''' document's PrintPage calls DrawDataGridView(e.Graphics) and sets e.HasMorePages to its result.
''' </summary>
Public Class DataGridViewPrinter
    Private ReadOnly grilla As DataGridView
    Private ReadOnly documento As PrintDocument
    Private ReadOnly centrar As Boolean
    Private ReadOnly conTitulo As Boolean
    Private ReadOnly titulo As String
    Private ReadOnly fuenteTitulo As Font
    Private ReadOnly colorTitulo As Color
    Private ReadOnly conPaginas As Boolean
    ''' <summary>
    ''' Index of the next grid row to print. It carries over between calls, so each page continues
    ''' where the last one stopped.
    ''' </summary>
    Private filaActual As Integer
    Private pagina As Integer = 1

    Public Sub New(ByVal aDataGridView As DataGridView, ByVal aPrintDocument As PrintDocument, ByVal CenterOnPage As Boolean, ByVal WithTitle As Boolean, ByVal aTitleText As String, ByVal aTitleFont As Font, ByVal aTitleColor As Color, ByVal WithPaging As Boolean)
        grilla = aDataGridView
        documento = aPrintDocument
        centrar = CenterOnPage
        conTitulo = WithTitle
        titulo = aTitleText
        fuenteTitulo = aTitleFont
        colorTitulo = aTitleColor
        conPaginas = WithPaging
    End Sub

    ''' <summary>Draws one page; True while rows remain for a further page.</summary>
    Public Function DrawDataGridView(ByVal g As Graphics) As Boolean
        ' Takes the margins and page size from the document's default settings, the same for every
        ' page.
        Dim ajustes = documento.DefaultPageSettings
        Dim izquierda As Single = ajustes.Margins.Left
        Dim y As Single = ajustes.Margins.Top
        ' Printable width: for example, bounds 850 with margins 50 and 50 leave 750.
        Dim ancho As Single = ajustes.Bounds.Width - ajustes.Margins.Left - ajustes.Margins.Right
        Dim abajo As Single = ajustes.Bounds.Height - ajustes.Margins.Bottom

        Dim columnas = grilla.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
        Dim total As Single = columnas.Sum(Function(c) c.Width)
        ' Columns are only shrunk, never widened. If they total 1000 on a 750 width, escala is
        ' 0.75 and a 200-wide column prints 150 wide.
        Dim escala As Single = If(total > ancho, ancho / total, 1.0F)
        ' Centring splits the spare width: 600 of columns on 750 starts 75 right of the left
        ' margin.
        Dim x0 As Single = If(centrar, izquierda + (ancho - total * escala) / 2, izquierda)
        Dim formato As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoWrap}

        If conTitulo Then
            ' The height is measured with wrapping at the printable width, so a long title pushes
            ' the headers down.
            Dim alto = g.MeasureString(titulo, fuenteTitulo, CInt(ancho)).Height
            Using pincel As New SolidBrush(colorTitulo)
                g.DrawString(titulo, fuenteTitulo, pincel, New RectangleF(izquierda, y, ancho, alto),
                             New StringFormat With {.Alignment = If(centrar, StringAlignment.Center, StringAlignment.Near)})
            End Using
            y += alto
        End If
        If conPaginas Then
            Dim alto = grilla.Font.GetHeight(g)
            ' Right-aligned in a box twice the font's height, then y moves down one font height
            ' plus 4.
            g.DrawString("Página " & pagina, grilla.Font, Brushes.Black, New RectangleF(izquierda, y, ancho, alto * 2), New StringFormat With {.Alignment = StringAlignment.Far})
            y += alto + 4
        End If

        ' column headers
        Dim fuenteCab = If(grilla.ColumnHeadersDefaultCellStyle.Font, grilla.Font)
        ' Header row height is the header font's height plus 6 points of padding.
        Dim altoCab = fuenteCab.GetHeight(g) + 6
        Dim x = x0
        For Each c In columnas
            Dim celda As New RectangleF(x, y, c.Width * escala, altoCab)
            g.FillRectangle(Brushes.LightGray, celda)
            g.DrawRectangle(Pens.Black, celda.X, celda.Y, celda.Width, celda.Height)
            g.DrawString(c.HeaderText, fuenteCab, Brushes.Black, celda, formato)
            x += celda.Width
        Next
        y += altoCab

        Dim filasEnPagina = 0
        Do While filaActual < grilla.Rows.Count
            Dim fila = grilla.Rows(filaActual)
            ' The grid's blank new-entry row is never printed, but it still advances filaActual.
            If Not fila.IsNewRow Then
                ' Each row is at least the font height plus 6, even when the grid row is shorter.
                Dim alto = Math.Max(fila.Height, grilla.Font.GetHeight(g) + 6)
                ' A row that would pass the bottom margin ends the page. filasEnPagina > 0 forces
                ' at least one row per page, so a row taller than the page still prints and the
                ' loop cannot repeat forever.
                If y + alto > abajo AndAlso filasEnPagina > 0 Then
                    pagina += 1
                    ' filaActual is not advanced, so this row opens the next page under fresh
                    ' headers.
                    Return True
                End If
                x = x0
                For Each c In columnas
                    Dim celda As New RectangleF(x, y, c.Width * escala, alto)
                    g.DrawRectangle(Pens.Black, celda.X, celda.Y, celda.Width, celda.Height)
                    ' Prints the cell's FormattedValue without wrapping; text too long for the
                    ' scaled width ends in an ellipsis.
                    g.DrawString(Convert.ToString(fila.Cells(c.Index).FormattedValue), grilla.Font, Brushes.Black, celda, formato)
                    x += celda.Width
                Next
                y += alto
                filasEnPagina += 1
            End If
            filaActual += 1
        Loop
        ' the document ends: a further preview or print starts again from the first row
        filaActual = 0
        pagina = 1
        Return False
    End Function
End Class
