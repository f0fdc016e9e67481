' Stand-in for AxMSFlexGridLib.AxMSFlexGrid, the .NET (AxHost) wrapper of the Microsoft FlexGrid
' ActiveX control MSFLXGRD.OCX, and for the wrapper's event-argument classes. There is no COM here
' and Mono cannot create an AxHost window, so this grid is an ordinary WinForms Control that keeps
' its cells itself, draws them and moves its current cell with the mouse and the arrow keys. It has
' only the members the code calls.
'
' The designers assign OcxState from .resx files that are missing, so the design-time settings it
' carried (column count, widths, header texts) are unknown. The grid starts as a new FlexGrid does,
' with 2 rows and 2 columns, one fixed (header) row and no fixed column (the code keeps data in
' column 0), and it adds columns when the code addresses a column past the last one.

Namespace AxMSFlexGridLib

    Public Delegate Sub DMSFlexGridEvents_KeyDownEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyDownEvent)
    Public Delegate Sub DMSFlexGridEvents_KeyPressEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyPressEvent)

    ''' <summary>KeyDown arguments: key code and shift state (1 Shift, 2 Ctrl, 4 Alt).</summary>
    Public Class DMSFlexGridEvents_KeyDownEvent
        Public keyCode As Short
        Public shift As Short

        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode
            Me.shift = shift
        End Sub
    End Class

    ''' <summary>KeyPress arguments: the character code.</summary>
    Public Class DMSFlexGridEvents_KeyPressEvent
        Public keyAscii As Short

        Public Sub New(ByVal keyAscii As Short)
            Me.keyAscii = keyAscii
        End Sub
    End Class

    ''' <summary>
    ''' The grid. TextMatrix and ColWidth are declared on AxMSFlexGrid, because VB gives a property's
    ''' accessors the names get_X/set_X and the code calls both the property and the method forms.
    ''' </summary>
    Public Class AxMSFlexGridBase
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Twips are turned into pixels at a fixed 15 per pixel, while the FlexGrid uses the
        ''' screen's real ratio, which is 15 only at 96 DPI.
        ''' </summary>
        Private Const TwipsPerPixel As Integer = 15
        Private Const DefaultColPixels As Integer = 64
        Private Const CellPadding As Integer = 2
        Private Const BorderWidth As Integer = 2

        Private Class Cell
            Public Text As String = ""
            Public BackColor As Color = Color.Empty
            Public ForeColor As Color = Color.Empty
            Public Picture As Image
        End Class

        Private Class GridRow
            Public ReadOnly Cells As New List(Of Cell)
            Public Height As Integer = -1 ' twips; -1 = default height
        End Class

        Private ReadOnly rowList As New List(Of GridRow)
        Private ReadOnly colWidthList As New List(Of Integer) ' twips; -1 = default width
        Private colCount As Integer
        Private ReadOnly fixedRowCount As Integer = 1
        Private ReadOnly fixedColCount As Integer = 0
        Private curRow, curCol, selCol As Integer
        Private rowParked As Boolean ' cursor pushed into the fixed row while no other row existed
        Private firstRow, firstCol As Integer ' first scrollable row/column on screen
        Private formatText As String = ""
        Private ocx As AxHost.State
        Private ReadOnly vBar As New VScrollBar
        Private ReadOnly hBar As New HScrollBar
        Private layoutDirty As Boolean = True
        Private settingBars As Boolean

        Public Event ClickEvent As EventHandler
        Public Event DblClick As EventHandler
        Public Event EnterCell As EventHandler
        Public Event LeaveCell As EventHandler
        Public Event RowColChange As EventHandler
        Public Event KeyDownEvent As DMSFlexGridEvents_KeyDownEventHandler
        Public Event KeyPressEvent As DMSFlexGridEvents_KeyPressEventHandler

        Public Sub New()
            MyBase.New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.StandardClick Or
                     ControlStyles.StandardDoubleClick, True)
            TabStop = True
            BackColor = SystemColors.Window
            ForeColor = SystemColors.WindowText
            vBar.Visible = False
            hBar.Visible = False
            vBar.TabStop = False
            hBar.TabStop = False
            AddHandler vBar.ValueChanged, AddressOf ScrollBarMoved
            AddHandler hBar.ValueChanged, AddressOf ScrollBarMoved
            AddHandler vBar.GotFocus, AddressOf ScrollBarFocused
            AddHandler hBar.GotFocus, AddressOf ScrollBarFocused
            Controls.Add(vBar)
            Controls.Add(hBar)
            Cols = 2
            Rows = 2
            curRow = fixedRowCount
            curCol = fixedColCount : selCol = curCol
            rowParked = False
            firstRow = fixedRowCount
            firstCol = fixedColCount
        End Sub

        ''' <summary>Design-time state of the ActiveX control; accepted (also Nothing) and not used.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State
            Get
                Return ocx
            End Get
            Set(ByVal value As AxHost.State)
                ocx = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub

        ' ---------------------------------------------------------------- size and cells

        Public Property Rows As Integer
            Get
                Return rowList.Count
            End Get
            Set(ByVal value As Integer)
                If value < fixedRowCount Then Throw New ArgumentException("Invalid Rows value")
                While rowList.Count < value
                    rowList.Add(New GridRow)
                End While
                If rowList.Count > value Then rowList.RemoveRange(value, rowList.Count - value)
                ClampCursor()
                Changed()
            End Set
        End Property

        ''' <summary>
        ''' This is always 1 and read-only here, and no column is ever fixed; the FlexGrid lets both
        ''' FixedRows and FixedCols be set.
        ''' </summary>
        Public ReadOnly Property FixedRows As Integer
            Get
                Return fixedRowCount
            End Get
        End Property

        Public Property Cols As Integer
            Get
                Return colCount
            End Get
            Set(ByVal value As Integer)
                If value < fixedColCount + 1 Then Throw New ArgumentException("Invalid Cols value")
                colCount = value
                While colWidthList.Count < value
                    colWidthList.Add(-1)
                End While
                If colWidthList.Count > value Then colWidthList.RemoveRange(value, colWidthList.Count - value)
                For Each r In rowList
                    If r.Cells.Count > value Then r.Cells.RemoveRange(value, r.Cells.Count - value)
                Next
                ClampCursor()
                Changed()
            End Set
        End Property

        Public Function get_TextMatrix(ByVal row As Integer, ByVal col As Integer) As String
            CheckRow(row)
            EnsureCol(col)
            Dim c = CellAt(row, col, False)
            Return If(c Is Nothing, "", c.Text)
        End Function

        Public Sub set_TextMatrix(ByVal row As Integer, ByVal col As Integer, ByVal value As String)
            CheckRow(row)
            EnsureCol(col)
            CellAt(row, col, True).Text = If(value, "")
            Invalidate()
        End Sub

        ''' <summary>Text of the current cell.</summary>
        Public Overrides Property Text As String
            Get
                If rowList Is Nothing OrElse rowList.Count = 0 Then Return ""
                Return get_TextMatrix(curRow, curCol)
            End Get
            Set(ByVal value As String)
                If rowList Is Nothing OrElse rowList.Count = 0 Then Return
                set_TextMatrix(curRow, curCol, value)
            End Set
        End Property

        ''' <summary>Column width in twips (-1 = default).</summary>
        Public Function get_ColWidth(ByVal index As Integer) As Integer
            EnsureCol(index)
            Dim w = colWidthList(index)
            Return If(w < 0, DefaultColPixels * TwipsPerPixel, w)
        End Function

        Public Sub set_ColWidth(ByVal index As Integer, ByVal value As Integer)
            EnsureCol(index)
            colWidthList(index) = Math.Max(-1, value)
            Changed()
        End Sub

        ''' <summary>Row height in twips.</summary>
        Public Property RowHeight(ByVal index As Integer) As Integer
            Get
                CheckRow(index)
                Return RowPixels(index) * TwipsPerPixel
            End Get
            Set(ByVal value As Integer)
                CheckRow(index)
                rowList(index).Height = Math.Max(-1, value)
                Changed()
            End Set
        End Property

        ''' <summary>
        ''' Header texts and widths in one string: columns separated by "|"; sets Cols, writes each
        ''' part into the header row and makes each column as wide as its part (spaces included).
        ''' </summary>
        Public Property FormatString As String
            Get
                Return formatText
            End Get
            Set(ByVal value As String)
                formatText = If(value, "")
                ' Only "|" is read here. The alignment marks <, ^ and > and the ";" that starts
                ' row headers in a FlexGrid FormatString stay in the header text, and widths come
                ' from that text measured with this control's Font.
                Dim parts = formatText.Split("|"c)
                Cols = Math.Max(parts.Length, fixedColCount + 1)
                Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp), sf As New StringFormat(StringFormat.GenericTypographic)
                    sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
                    For i = 0 To parts.Length - 1
                        If fixedRowCount > 0 Then CellAt(0, i, True).Text = parts(i)
                        Dim px = CInt(Math.Ceiling(g.MeasureString(parts(i), Font, New PointF(0, 0), sf).Width)) + 2 * CellPadding + 1
                        colWidthList(i) = px * TwipsPerPixel
                    Next
                End Using
                Changed()
            End Set
        End Property

        ''' <summary>Inserts a row at index (or at the end); tabs in item separate the cells.</summary>
        Public Sub AddItem(ByVal item As String, Optional ByVal index As Object = Nothing)
            Dim at = rowList.Count
            If index IsNot Nothing AndAlso Not TypeOf index Is System.Reflection.Missing Then at = CInt(index)
            If at < 0 OrElse at > rowList.Count Then Throw New ArgumentOutOfRangeException("index", "Subscript out of range")
            Dim nr As New GridRow
            Dim parts = If(item, "").Split(ControlChars.Tab)
            For i = 0 To Math.Min(parts.Length, colCount) - 1
                nr.Cells.Add(New Cell With {.Text = parts(i)})
            Next
            rowList.Insert(at, nr)
            ClampCursor()
            Changed()
        End Sub

        ''' <summary>Removes a row; a fixed row and the last non-fixed row can't be removed.</summary>
        Public Sub RemoveItem(ByVal index As Integer)
            CheckRow(index)
            If index < fixedRowCount Then Throw New ArgumentException("Can't remove a fixed row")
            If rowList.Count - fixedRowCount <= 1 Then Throw New InvalidOperationException("Cannot remove last non-fixed row")
            rowList.RemoveAt(index)
            ClampCursor()
            Changed()
        End Sub

        ''' <summary>Clears text, pictures and colours of every cell; Rows and Cols stay.</summary>
        Public Sub Clear()
            For Each r In rowList
                r.Cells.Clear()
            Next
            Invalidate()
        End Sub

        ' ---------------------------------------------------------------- current cell

        Public Property Row As Integer
            Get
                Return curRow
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= rowList.Count Then Throw New ArgumentException("Invalid Row value")
                MoveTo(value, curCol, False)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return curCol
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentException("Invalid Col value")
                EnsureCol(value)
                MoveTo(curRow, value, False)
            End Set
        End Property

        ''' <summary>Other end of the selected column range (reset to Col whenever the current cell is set).</summary>
        Public Property ColSel As Integer
            Get
                Return selCol
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentException("Invalid Col value")
                EnsureCol(value)
                selCol = value
                Invalidate()
            End Set
        End Property

        Public Property CellBackColor As Color
            Get
                Dim c = CellAt(curRow, curCol, False)
                If c IsNot Nothing AndAlso Not c.BackColor.IsEmpty Then Return c.BackColor
                Return If(IsFixed(curRow, curCol), SystemColors.Control, BackColor)
            End Get
            Set(ByVal value As Color)
                CellAt(curRow, curCol, True).BackColor = value
                Invalidate()
            End Set
        End Property

        Public Property CellForeColor As Color
            Get
                Dim c = CellAt(curRow, curCol, False)
                If c IsNot Nothing AndAlso Not c.ForeColor.IsEmpty Then Return c.ForeColor
                Return If(IsFixed(curRow, curCol), SystemColors.ControlText, ForeColor)
            End Get
            Set(ByVal value As Color)
                CellAt(curRow, curCol, True).ForeColor = value
                Invalidate()
            End Set
        End Property

        Public Property CellPicture As Image
            Get
                Dim c = CellAt(curRow, curCol, False)
                Return If(c Is Nothing, Nothing, c.Picture)
            End Get
            Set(ByVal value As Image)
                ' The control keeps a picture of its own, as the wrapper hands the OCX a copy, so
                ' the caller may dispose the image it set.
                CellAt(curRow, curCol, True).Picture = If(value Is Nothing, Nothing, New Bitmap(value))
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Sorts the non-fixed rows by the columns Col..ColSel, left to right, keeping the order of
        ''' equal rows.
        ''' 1/2 generic (numbers as numbers, else text), 3/4 numeric, 5/6 text ignoring case,
        ''' 7/8 text; odd ascending, even descending. 0 (none) and 9 (custom) leave the rows as they are.
        ''' </summary>
        Public WriteOnly Property Sort As Integer
            Set(ByVal value As Integer)
                ' For 9 the FlexGrid orders the rows by raising its Compare event, which this grid
                ' never does; the rows stay as they are.
                If value < MSFlexGridLib.SortSettings.flexSortGenericAscending OrElse value > MSFlexGridLib.SortSettings.flexSortStringDescending Then Return
                ' Every non-fixed row is sorted, whatever Row is, whereas the FlexGrid sorts only
                ' the selected rows, from Row to RowSel.
                Dim r1 = fixedRowCount, r2 = rowList.Count - 1
                If r2 - r1 < 1 Then Return
                Dim c1 = Math.Min(curCol, selCol), c2 = Math.Max(curCol, selCol)
                Dim part = rowList.GetRange(r1, r2 - r1 + 1)
                Dim order = Enumerable.Range(0, part.Count).ToArray()
                Array.Sort(order, Function(a, b)
                                      For c = c1 To c2
                                          Dim d = CompareTexts(CellText(part(a), c), CellText(part(b), c), value)
                                          If d <> 0 Then Return If(value Mod 2 = 0, -d, d)
                                      Next
                                      Return a.CompareTo(b)
                                  End Function)
                For i = 0 To order.Length - 1
                    rowList(r1 + i) = part(order(i))
                Next
                Invalidate()
            End Set
        End Property

        ' ---------------------------------------------------------------- input

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>
        ''' Every character typed into the grid is its input (KeyPressEvent), as the ActiveX control
        ''' takes them: a letter is not a mnemonic of the form or its menu.
        ''' </summary>
        Protected Overrides Function IsInputChar(ByVal charCode As Char) As Boolean
            Return True
        End Function

        ''' <summary>Raises KeyDownEvent, then moves the current cell for the navigation keys.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim sh As Short = 0
            If e.Shift Then sh = sh Or 1S
            If e.Control Then sh = sh Or 2S
            If e.Alt Then sh = sh Or 4S
            RaiseEvent KeyDownEvent(Me, New DMSFlexGridEvents_KeyDownEvent(CShort(e.KeyCode), sh))
            If e.Handled OrElse IsDisposed OrElse rowList.Count <= fixedRowCount Then Return
            Dim r = Math.Max(curRow, fixedRowCount), c = Math.Max(curCol, fixedColCount)
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= Math.Max(1, VisibleRowCount() - 1)
                Case Keys.PageDown : r += Math.Max(1, VisibleRowCount() - 1)
                Case Keys.Home : If e.Control Then r = fixedRowCount Else c = fixedColCount
                Case Keys.End : If e.Control Then r = rowList.Count - 1 Else c = colCount - 1
                Case Else : Return
            End Select
            r = Math.Min(Math.Max(r, fixedRowCount), rowList.Count - 1)
            c = Math.Min(Math.Max(c, fixedColCount), colCount - 1)
            ' Shift with an arrow key only moves the current cell and resets ColSel here; in the
            ' FlexGrid it widens the selection instead.
            MoveTo(r, c, True)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            RaiseEvent KeyPressEvent(Me, New DMSFlexGridEvents_KeyPressEvent(CShort(Math.Min(AscW(e.KeyChar), Short.MaxValue))))
        End Sub

        ''' <summary>A left press on a non-fixed cell makes it current (before Click follows).</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If CanFocus AndAlso Not Focused Then Focus()
            If e.Button = MouseButtons.Left Then
                Dim r, c As Integer
                If HitTest(e.X, e.Y, r, c) AndAlso r >= fixedRowCount AndAlso c >= fixedColCount Then MoveTo(r, c, True)
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            EnsureLayout()
            If vBar.Visible Then
                Dim v = vBar.Value - Math.Sign(e.Delta) * 3
                vBar.Value = Math.Max(vBar.Minimum, Math.Min(v, vBar.Maximum - vBar.LargeChange + 1))
            End If
        End Sub

        ''' <summary>
        ''' Mono maps a control that is shown on top of its siblings and stacks it under the one
        ''' before it in Controls, which may itself be out of place (an AutoSize label that had no
        ''' text is mapped on top once it gets one). A grid shown again (the forms hide it while they
        ''' fill it) would then cover controls added before it, such as a tab control over it. Once
        ''' shown, the grid stacks its parent's children again in the order of Controls, the first on
        ''' top, as Windows keeps them.
        ''' </summary>
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible AndAlso Parent IsNot Nothing AndAlso Parent.IsHandleCreated Then Parent.BeginInvoke(New MethodInvoker(AddressOf Restack))
        End Sub

        Private Sub Restack()
            Dim xplat = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
            Dim setZOrder = If(xplat Is Nothing, Nothing, xplat.GetMethod("SetZOrder", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic))
            If setZOrder Is Nothing OrElse Parent Is Nothing Then Return
            Dim above As Control = Nothing
            For Each c As Control In Parent.Controls
                If c.IsHandleCreated AndAlso c.Visible AndAlso c.Width > 0 AndAlso c.Height > 0 Then
                    setZOrder.Invoke(Nothing, {c.Handle, If(above Is Nothing, IntPtr.Zero, above.Handle), above Is Nothing, False})
                    above = c
                End If
            Next
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Changed()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            Changed()
        End Sub

        ' ---------------------------------------------------------------- drawing

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            EnsureLayout()
            Dim g = e.Graphics
            g.Clear(SystemColors.AppWorkspace)
            Dim area = CellArea()
            Dim ys As New List(Of Integer), rs As New List(Of Integer)
            Dim xs As New List(Of Integer), cs As New List(Of Integer)
            VisibleRows(area, rs, ys)
            VisibleCols(area, cs, xs)
            g.SetClip(area)
            For i = 0 To rs.Count - 1
                Dim h = RowPixels(rs(i))
                If h <= 0 Then Continue For
                For j = 0 To cs.Count - 1
                    Dim w = ColPixels(cs(j))
                    If w <= 0 Then Continue For
                    DrawCell(g, rs(i), cs(j), New Rectangle(xs(j), ys(i), w, h))
                Next
            Next
            g.ResetClip()
            ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Sunken)
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawCell(ByVal g As Graphics, ByVal r As Integer, ByVal c As Integer, ByVal rect As Rectangle)
            Dim fixedCell = IsFixed(r, c)
            Dim cell = CellAt(r, c, False)
            Dim back = If(fixedCell, SystemColors.Control, BackColor)
            Dim fore = If(fixedCell, SystemColors.ControlText, ForeColor)
            If cell IsNot Nothing AndAlso Not cell.BackColor.IsEmpty Then back = cell.BackColor
            If cell IsNot Nothing AndAlso Not cell.ForeColor.IsEmpty Then fore = cell.ForeColor
            Dim current = (r = curRow AndAlso c = curCol)
            If Not fixedCell AndAlso Not current AndAlso InSelection(r, c) Then
                back = SystemColors.Highlight
                fore = SystemColors.HighlightText
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rect)
            End Using
            Dim inner = New Rectangle(rect.X + CellPadding, rect.Y + 1, rect.Width - 2 * CellPadding - 1, rect.Height - 2)
            If cell IsNot Nothing AndAlso cell.Picture IsNot Nothing AndAlso inner.Width > 0 AndAlso inner.Height > 0 Then
                ' Drawn at the cell's top left; a picture larger than the cell is shrunk to fit.
                Dim p = cell.Picture
                Dim scale = Math.Min(1.0, Math.Min(inner.Width / p.Width, inner.Height / p.Height))
                g.DrawImage(p, New Rectangle(inner.X, inner.Y, CInt(p.Width * scale), CInt(p.Height * scale)))
            End If
            Dim txt = If(cell Is Nothing, "", cell.Text)
            If txt <> "" AndAlso inner.Width > 0 Then
                Dim flags = TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding
                ' General alignment: numbers to the right, text to the left (header cells to the left).
                If Not fixedCell AndAlso IsNumeric(txt) Then flags = flags Or TextFormatFlags.Right
                TextRenderer.DrawText(g, txt, Font, inner, fore, flags)
            End If
            If fixedCell Then
                g.DrawLine(SystemPens.ControlLightLight, rect.Left, rect.Top, rect.Right - 1, rect.Top)
                g.DrawLine(SystemPens.ControlLightLight, rect.Left, rect.Top, rect.Left, rect.Bottom - 1)
                g.DrawLine(SystemPens.ControlDarkDark, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                g.DrawLine(SystemPens.ControlDarkDark, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            Else
                g.DrawLine(Pens.Silver, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                g.DrawLine(Pens.Silver, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            End If
            If current AndAlso Focused AndAlso Not fixedCell Then
                ControlPaint.DrawFocusRectangle(g, New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 3, rect.Height - 3), fore, back)
            End If
        End Sub

        ' ---------------------------------------------------------------- layout and scrolling

        Private Function CellArea() As Rectangle
            Dim a = Rectangle.Inflate(ClientRectangle, -BorderWidth, -BorderWidth)
            If vBar.Visible Then a.Width -= vBar.Width
            If hBar.Visible Then a.Height -= hBar.Height
            Return a
        End Function

        Private Sub VisibleRows(ByVal area As Rectangle, ByVal rs As List(Of Integer), ByVal ys As List(Of Integer))
            Dim y = area.Top
            For r = 0 To Math.Min(fixedRowCount, rowList.Count) - 1
                rs.Add(r) : ys.Add(y) : y += RowPixels(r)
            Next
            Dim r2 = firstRow
            While r2 < rowList.Count AndAlso y < area.Bottom
                rs.Add(r2) : ys.Add(y) : y += RowPixels(r2)
                r2 += 1
            End While
        End Sub

        Private Sub VisibleCols(ByVal area As Rectangle, ByVal cs As List(Of Integer), ByVal xs As List(Of Integer))
            Dim x = area.Left
            For c = 0 To Math.Min(fixedColCount, colCount) - 1
                cs.Add(c) : xs.Add(x) : x += ColPixels(c)
            Next
            Dim c2 = firstCol
            While c2 < colCount AndAlso x < area.Right
                cs.Add(c2) : xs.Add(x) : x += ColPixels(c2)
                c2 += 1
            End While
        End Sub

        ''' <summary>Number of scrollable rows wholly on screen from the first shown one.</summary>
        Private Function VisibleRowCount() As Integer
            EnsureLayout()
            Dim area = CellArea()
            Dim h = area.Height - FixedHeight(), n = 0, r = firstRow
            While r < rowList.Count AndAlso h - RowPixels(r) >= 0
                h -= RowPixels(r) : n += 1 : r += 1
            End While
            Return n
        End Function

        Private Function HitTest(ByVal x As Integer, ByVal y As Integer, ByRef row As Integer, ByRef col As Integer) As Boolean
            EnsureLayout()
            Dim area = CellArea()
            If Not area.Contains(x, y) Then Return False
            Dim rs As New List(Of Integer), ys As New List(Of Integer), cs As New List(Of Integer), xs As New List(Of Integer)
            VisibleRows(area, rs, ys)
            VisibleCols(area, cs, xs)
            row = -1 : col = -1
            For i = 0 To rs.Count - 1
                If y >= ys(i) AndAlso y < ys(i) + RowPixels(rs(i)) Then row = rs(i)
            Next
            For j = 0 To cs.Count - 1
                If x >= xs(j) AndAlso x < xs(j) + ColPixels(cs(j)) Then col = cs(j)
            Next
            Return row >= 0 AndAlso col >= 0
        End Function

        ''' <summary>Scrolls so that the cell is on screen (user navigation only, as in the original).</summary>
        Private Sub ShowCell(ByVal r As Integer, ByVal c As Integer)
            EnsureLayout()
            Dim area = CellArea()
            If r >= fixedRowCount Then
                If r < firstRow Then firstRow = r
                Dim avail = area.Height - FixedHeight()
                While firstRow < r AndAlso SumRows(firstRow, r) > avail
                    firstRow += 1
                End While
            End If
            If c >= fixedColCount Then
                If c < firstCol Then firstCol = c
                Dim avail = area.Width - FixedWidth()
                While firstCol < c AndAlso SumCols(firstCol, c) > avail
                    firstCol += 1
                End While
            End If
            Changed()
        End Sub

        Private Sub EnsureLayout()
            If Not layoutDirty OrElse vBar Is Nothing Then Return
            layoutDirty = False
            Dim outer = Rectangle.Inflate(ClientRectangle, -BorderWidth, -BorderWidth)
            Dim vw = SystemInformation.VerticalScrollBarWidth, hh = SystemInformation.HorizontalScrollBarHeight
            Dim fh = FixedHeight(), fw = FixedWidth()
            Dim needV = False, needH = False
            For pass = 1 To 2
                Dim availH = outer.Height - fh - If(needH, hh, 0)
                Dim availW = outer.Width - fw - If(needV, vw, 0)
                needV = SumRows(fixedRowCount, rowList.Count - 1, availH) > availH
                needH = SumCols(fixedColCount, colCount - 1, availW) > availW
            Next
            Dim aH = outer.Height - fh - If(needH, hh, 0), aW = outer.Width - fw - If(needV, vw, 0)
            ' Last first-row that still fills the area, and the same for columns.
            Dim maxFirstRow = Math.Max(fixedRowCount, rowList.Count - 1)
            While maxFirstRow > fixedRowCount AndAlso SumRows(maxFirstRow - 1, rowList.Count - 1) <= aH
                maxFirstRow -= 1
            End While
            Dim maxFirstCol = Math.Max(fixedColCount, colCount - 1)
            While maxFirstCol > fixedColCount AndAlso SumCols(maxFirstCol - 1, colCount - 1) <= aW
                maxFirstCol -= 1
            End While
            If Not needV Then maxFirstRow = fixedRowCount
            If Not needH Then maxFirstCol = fixedColCount
            firstRow = Math.Max(fixedRowCount, Math.Min(firstRow, maxFirstRow))
            firstCol = Math.Max(fixedColCount, Math.Min(firstCol, maxFirstCol))
            settingBars = True
            Try
                If needV Then
                    Dim page = Math.Max(1, rowList.Count - maxFirstRow)
                    vBar.Minimum = fixedRowCount
                    vBar.Maximum = maxFirstRow + page - 1
                    vBar.LargeChange = page
                    vBar.SmallChange = 1
                    vBar.Value = firstRow
                    vBar.SetBounds(outer.Right - vw, outer.Top, vw, Math.Max(0, outer.Height - If(needH, hh, 0)))
                End If
                If needH Then
                    Dim page = Math.Max(1, colCount - maxFirstCol)
                    hBar.Minimum = fixedColCount
                    hBar.Maximum = maxFirstCol + page - 1
                    hBar.LargeChange = page
                    hBar.SmallChange = 1
                    hBar.Value = firstCol
                    hBar.SetBounds(outer.Left, outer.Bottom - hh, Math.Max(0, outer.Width - If(needV, vw, 0)), hh)
                End If
                vBar.Visible = needV
                hBar.Visible = needH
            Finally
                settingBars = False
            End Try
        End Sub

        Private Sub ScrollBarMoved(ByVal sender As Object, ByVal e As EventArgs)
            If settingBars Then Return
            firstRow = vBar.Value
            firstCol = hBar.Value
            Invalidate()
        End Sub

        ''' <summary>The scroll bars belong to the grid: focus stays with the grid.</summary>
        Private Sub ScrollBarFocused(ByVal sender As Object, ByVal e As EventArgs)
            If CanFocus Then Focus()
        End Sub

        Private Function FixedHeight() As Integer
            Return SumRows(0, Math.Min(fixedRowCount, rowList.Count) - 1)
        End Function

        Private Function FixedWidth() As Integer
            Return SumCols(0, Math.Min(fixedColCount, colCount) - 1)
        End Function

        ''' <summary>Pixel height of rows a..b, counting stops once it passes limit.</summary>
        Private Function SumRows(ByVal a As Integer, ByVal b As Integer, Optional ByVal limit As Integer = Integer.MaxValue) As Integer
            Dim s = 0
            For r = a To b
                s += RowPixels(r)
                If s > limit Then Exit For
            Next
            Return s
        End Function

        Private Function SumCols(ByVal a As Integer, ByVal b As Integer, Optional ByVal limit As Integer = Integer.MaxValue) As Integer
            Dim s = 0
            For c = a To b
                s += ColPixels(c)
                If s > limit Then Exit For
            Next
            Return s
        End Function

        Private Function RowPixels(ByVal r As Integer) As Integer
            Dim h = rowList(r).Height
            If h < 0 Then Return Font.Height + 4
            Return h \ TwipsPerPixel
        End Function

        Private Function ColPixels(ByVal c As Integer) As Integer
            Dim w = colWidthList(c)
            If w < 0 Then Return DefaultColPixels
            Return w \ TwipsPerPixel
        End Function

        ' ---------------------------------------------------------------- helpers

        ''' <summary>Makes (r, c) current; LeaveCell before, EnterCell and RowColChange after.</summary>
        Private Sub MoveTo(ByVal r As Integer, ByVal c As Integer, ByVal byUser As Boolean)
            rowParked = False
            If r = curRow AndAlso c = curCol Then
                selCol = c
                If byUser Then ShowCell(r, c)
                Invalidate()
                Return
            End If
            RaiseEvent LeaveCell(Me, EventArgs.Empty)
            curRow = r : curCol = c
            selCol = c
            If byUser Then ShowCell(r, c)
            Invalidate()
            RaiseEvent EnterCell(Me, EventArgs.Empty)
            RaiseEvent RowColChange(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Keeps the cursor inside the grid after rows/columns come or go.</summary>
        Private Sub ClampCursor()
            Dim n = rowList.Count
            If curRow >= n Then
                curRow = n - 1
                If curRow < fixedRowCount Then rowParked = True
            End If
            If rowParked AndAlso n > fixedRowCount Then
                curRow = fixedRowCount
                rowParked = False
            End If
            curCol = Math.Min(curCol, colCount - 1)
            selCol = Math.Min(selCol, colCount - 1)
        End Sub

        Private Sub Changed()
            layoutDirty = True
            Invalidate()
        End Sub

        Private Sub CheckRow(ByVal row As Integer)
            If row < 0 OrElse row >= rowList.Count Then Throw New ArgumentOutOfRangeException("row", "Subscript out of range")
        End Sub

        ''' <summary>Column numbers past the last column widen the grid (the design-time count is lost).</summary>
        Private Sub EnsureCol(ByVal col As Integer)
            If col < 0 Then Throw New ArgumentOutOfRangeException("col", "Subscript out of range")
            If col >= colCount Then Cols = col + 1
        End Sub

        Private Function CellAt(ByVal r As Integer, ByVal c As Integer, ByVal create As Boolean) As Cell
            If r < 0 OrElse r >= rowList.Count OrElse c < 0 OrElse c >= colCount Then Return Nothing
            Dim cells = rowList(r).Cells
            If c >= cells.Count Then
                If Not create Then Return Nothing
                While cells.Count <= c
                    cells.Add(Nothing)
                End While
            End If
            If cells(c) Is Nothing AndAlso create Then cells(c) = New Cell
            Return cells(c)
        End Function

        Private Shared Function CellText(ByVal r As GridRow, ByVal c As Integer) As String
            If c >= r.Cells.Count OrElse r.Cells(c) Is Nothing Then Return ""
            Return r.Cells(c).Text
        End Function

        Private Function IsFixed(ByVal r As Integer, ByVal c As Integer) As Boolean
            Return r < fixedRowCount OrElse c < fixedColCount
        End Function

        Private Function InSelection(ByVal r As Integer, ByVal c As Integer) As Boolean
            ' The selection lies only in the current row, from Col to ColSel; the FlexGrid also
            ' has RowSel, so its selection can span rows.
            Return r = curRow AndAlso c >= Math.Min(curCol, selCol) AndAlso c <= Math.Max(curCol, selCol)
        End Function

        Private Shared Function CompareTexts(ByVal a As String, ByVal b As String, ByVal mode As Integer) As Integer
            Select Case mode
                Case MSFlexGridLib.SortSettings.flexSortGenericAscending, MSFlexGridLib.SortSettings.flexSortGenericDescending
                    If IsNumeric(a) AndAlso IsNumeric(b) Then Return CDbl(a).CompareTo(CDbl(b))
                    Return String.Compare(a, b, StringComparison.CurrentCultureIgnoreCase)
                Case MSFlexGridLib.SortSettings.flexSortNumericAscending, MSFlexGridLib.SortSettings.flexSortNumericDescending
                    Return If(IsNumeric(a), CDbl(a), 0.0).CompareTo(If(IsNumeric(b), CDbl(b), 0.0))
                Case MSFlexGridLib.SortSettings.flexSortStringNoCaseAscending, MSFlexGridLib.SortSettings.flexSortStringNoCaseDescending
                    Return String.Compare(a, b, StringComparison.OrdinalIgnoreCase)
                Case Else
                    Return String.CompareOrdinal(a, b)
            End Select
        End Function
    End Class

    ''' <summary>The control the designers create: the grid plus the parameterised properties.</summary>
    Public Class AxMSFlexGrid
        Inherits AxMSFlexGridBase

        ''' <summary>Text of any cell (row, col), fixed cells included.</summary>
        Public Shadows Property TextMatrix(ByVal row As Integer, ByVal col As Integer) As String
            Get
                Return MyBase.get_TextMatrix(row, col)
            End Get
            Set(ByVal value As String)
                MyBase.set_TextMatrix(row, col, value)
            End Set
        End Property

        ''' <summary>Column width in twips; 0 hides the column.</summary>
        Public Shadows Property ColWidth(ByVal index As Integer) As Integer
            Get
                Return MyBase.get_ColWidth(index)
            End Get
            Set(ByVal value As Integer)
                MyBase.set_ColWidth(index, value)
            End Set
        End Property
    End Class

End Namespace

Namespace MSFlexGridLib

    ''' <summary>Values of the grid's Sort property.</summary>
    Public Enum SortSettings
        flexSortNone = 0
        flexSortGenericAscending = 1
        flexSortGenericDescending = 2
        flexSortNumericAscending = 3
        flexSortNumericDescending = 4
        flexSortStringNoCaseAscending = 5
        flexSortStringNoCaseDescending = 6
        flexSortStringAscending = 7
        flexSortStringDescending = 8
        flexSortCustom = 9
    End Enum

End Namespace
