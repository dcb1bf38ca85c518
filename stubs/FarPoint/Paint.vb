' Stand-in for the spreadsheet control library (written from this repository's callers): the screen.
' The control paints its active sheet plainly (headers, grid lines, each cell's text in its font,
' colours and alignment, borders, spans, frozen rows and columns, the selection and the active cell,
' at the sheet's zoom; a cell type of the callers' own draws its cell itself) and a tab strip of sheet names.
Imports System.Collections.Generic
Imports System.Drawing.Drawing2D
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread
    Partial Public Class FpSpread
        ''' <summary>A row or column on the screen: its index and its start and size in pixels.</summary>
        Private Structure Band
            Public Index, Start, Size As Integer
        End Structure
        ' What Arrange last laid out: the column header's rows, the row header's columns, the data rows and
        ' columns shown, and the top of the tab strip (the control's height when it is hidden).
        Private shownHeadRows, shownHeadColumns, shownRows, shownColumns As New List(Of Band)
        Private tabTop As Integer
        Private ReadOnly watchedSheets As New HashSet(Of SheetView)
        Private ReadOnly zoomedFonts As New Dictionary(Of Font, Font)

        Private ReadOnly Property Zoom() As Single
            Get
                Return If(_active Is Nothing, 1.0F, _active.ZoomFactor)
            End Get
        End Property

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            DoubleBuffered = True : ResizeRedraw = True
        End Sub

        ''' <summary>Lays out the active sheet on the control: headers at the top and left, then the frozen rows and columns, then those from the first pane's start.</summary>
        Private Sub Arrange()
            Dim s As SheetView = _active
            tabTop = ClientSize.Height - If(TabStripPolicy = TabStripPolicy.Always OrElse (TabStripPolicy = TabStripPolicy.AsNeeded AndAlso _sheets.Count > 1), Font.Height + 8, 0)
            For Each l As List(Of Band) In {shownHeadRows, shownHeadColumns, shownRows, shownColumns}
                l.Clear()
            Next
            If s Is Nothing Then Return
            If s.ColumnHeader.Visible Then AddBands(shownHeadRows, s.ColumnHeaderArea.Rows, 0, 0, 0, tabTop)
            If s.RowHeader.Visible Then AddBands(shownHeadColumns, s.RowHeaderArea.Columns, 0, 0, 0, ClientSize.Width)
            ' Only the first row and column viewport is laid out, and no room is kept for scroll
            ' bars; the real control can split a sheet into several viewports and shows scroll
            ' bars beside them.
            AddBands(shownRows, s.DataArea.Rows, s.RowViewports(0).Start, s.FrozenRowCount, EndOf(shownHeadRows), tabTop)
            AddBands(shownColumns, s.DataArea.Columns, s.ColumnViewports(0).Start, s.FrozenColumnCount, EndOf(shownHeadColumns), ClientSize.Width)
        End Sub
        Private Sub AddBands(ByVal list As List(Of Band), ByVal axis As Axis, ByVal first As Integer, ByVal frozen As Integer, ByVal pos As Integer, ByVal limit As Integer)
            Dim i As Integer = 0
            Do While pos < limit
                If i = frozen Then i = Math.Max(i, first)
                If i >= axis.Count Then Exit Do
                If axis.Visible(i) Then
                    list.Add(New Band With {.Index = i, .Start = pos, .Size = CInt(axis.Size(i) * Zoom)})
                    pos += list(list.Count - 1).Size
                End If
                i += 1
            Loop
        End Sub
        Private Shared Function EndOf(ByVal list As List(Of Band)) As Integer
            Return If(list.Count = 0, 0, list(list.Count - 1).Start + list(list.Count - 1).Size)
        End Function
        ''' <summary>From the first start to the last end (X to Y) of the shown bands of indexes first to first + count - 1 (-1: all).</summary>
        Private Shared Function Extent(ByVal list As List(Of Band), ByVal first As Integer, ByVal count As Integer) As Point
            Dim a As Integer = Integer.MaxValue, b As Integer = 0
            For Each band As Band In list
                If first = -1 OrElse (band.Index >= first AndAlso band.Index < first + count) Then
                    a = Math.Min(a, band.Start) : b = Math.Max(b, band.Start + band.Size)
                End If
            Next
            Return If(a = Integer.MaxValue, Point.Empty, New Point(a, b))
        End Function
        Private Shared Function Cover(ByVal rows As List(Of Band), ByVal columns As List(Of Band), ByVal range As CellRange) As Rectangle
            Dim y As Point = Extent(rows, range.Row, range.RowCount), x As Point = Extent(columns, range.Column, range.ColumnCount)
            Return New Rectangle(x.X, y.X, x.Y - x.X, y.Y - y.X)
        End Function
        Private Shared Function SpanAt(ByVal area As CellArea, ByVal row As Integer, ByVal column As Integer) As CellRange
            Return area.Spans.Find(Function(s) s.Contains(row, column))
        End Function
        ''' <summary>Where a data cell (with its span) shows on the control; empty when it is not shown.</summary>
        Private Function CellRect(ByVal row As Integer, ByVal column As Integer) As Rectangle
            Return Cover(shownRows, shownColumns, If(SpanAt(_active.DataArea, row, column), New CellRange(row, column, 1, 1)))
        End Function
        Private Function TabRect(ByVal index As Integer) As Rectangle
            Dim x As Integer = 0
            For i As Integer = 0 To index
                Dim w As Integer = TextRenderer.MeasureText(_sheets(i).SheetName, Font).Width + 12
                If i = index Then Return New Rectangle(x, tabTop, w, ClientSize.Height - tabTop)
                x += w
            Next
            Return Rectangle.Empty
        End Function
        ''' <summary>The tab of a sheet in the tab strip, in the control's coordinates.</summary>
        Public Function GetSheetTabRectangle(ByVal sheetIndex As Integer) As Rectangle
            Arrange()
            If sheetIndex < 0 OrElse sheetIndex >= _sheets.Count Then Return Rectangle.Empty
            Return TabRect(sheetIndex)
        End Function

        ''' <summary>Repaints when a shown sheet changes: its settings, selection, active cell, or any of its models.</summary>
        Private Sub WatchSheet(ByVal s As SheetView)
            Dim repaint As Action = Sub() If s Is _active Then Invalidate()
            AddHandler s.PropertyChanged, Sub(o, e) repaint()
            For Each a As CellArea In {s.DataArea, s.ColumnHeaderArea, s.RowHeaderArea}
                AddHandler a.Data.Changed, Sub(o, e) repaint()
                AddHandler a.Style.Changed, Sub(o, e) repaint()
                AddHandler a.Span.Changed, Sub(o, e) repaint()
                AddHandler a.Rows.Model.Changed, Sub(o, e) repaint()
                AddHandler a.Columns.Model.Changed, Sub(o, e) repaint()
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics, s As SheetView = _active
            Arrange()
            Using b As New SolidBrush(If(s Is Nothing, SystemColors.ControlDark, s.GrayAreaBackColor))
                g.FillRectangle(b, ClientRectangle)
            End Using
            If s IsNot Nothing Then
                If watchedSheets.Add(s) Then WatchSheet(s)
                PaintArea(g, s, s.ColumnHeaderArea, shownHeadRows, shownColumns, 1)
                PaintArea(g, s, s.RowHeaderArea, shownRows, shownHeadColumns, 2)
                PaintArea(g, s, s.DataArea, shownRows, shownColumns, 0)
                Dim corner As New Rectangle(0, 0, EndOf(shownHeadColumns), EndOf(shownHeadRows))
                g.FillRectangle(SystemBrushes.Control, corner)
                ControlPaint.DrawBorder3D(g, corner, Border3DStyle.Etched, Border3DSide.Right Or Border3DSide.Bottom)
                Dim right As Integer = EndOf(shownColumns), bottom As Integer = EndOf(shownRows)
                Dim frozen As Integer = Extent(shownRows, 0, s.FrozenRowCount).Y
                If frozen > 0 Then g.DrawLine(Pens.Black, 0, frozen - 1, right, frozen - 1)
                frozen = Extent(shownColumns, 0, s.FrozenColumnCount).Y
                If frozen > 0 Then g.DrawLine(Pens.Black, frozen - 1, 0, frozen - 1, bottom)
                Dim active As Rectangle = CellRect(s.ActiveRowIndex, s.ActiveColumnIndex)
                If active.Width > 0 AndAlso active.Height > 0 AndAlso s.ActiveRowIndex < s.RowCount AndAlso s.ActiveColumnIndex < s.ColumnCount AndAlso s.OperationMode <> OperationMode.ReadOnly Then
                    Using p As New Pen(Color.Black, 2)
                        g.DrawRectangle(p, active.X + 1, active.Y + 1, active.Width - 2, active.Height - 2)
                    End Using
                End If
                If resizeAxis IsNot Nothing Then
                    If resizeColumns Then g.DrawLine(Pens.Black, trackPos, 0, trackPos, bottom) Else g.DrawLine(Pens.Black, 0, trackPos, right, trackPos)
                End If
            End If
            If tabTop < ClientSize.Height Then
                g.FillRectangle(SystemBrushes.Control, 0, tabTop, ClientSize.Width, ClientSize.Height - tabTop)
                ' Tabs start at the left edge and never scroll, with no navigation buttons; the
                ' real control's tab strip has buttons to move through tabs that do not fit.
                For i As Integer = 0 To _sheets.Count - 1
                    Dim t As Rectangle = TabRect(i)
                    g.FillRectangle(If(_sheets(i) Is s, SystemBrushes.Window, SystemBrushes.Control), t)
                    g.DrawRectangle(SystemPens.ControlDark, t.X, t.Y, t.Width - 1, t.Height - 1)
                    TextRenderer.DrawText(g, _sheets(i).SheetName, Font, t, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
                Next
            End If
        End Sub

        ''' <summary>Paints the shown cells of an area (kind 0 data, 1 column header, 2 row header); a span is painted once, over all it covers.</summary>
        Private Sub PaintArea(ByVal g As Graphics, ByVal s As SheetView, ByVal area As CellArea, ByVal rows As List(Of Band), ByVal columns As List(Of Band), ByVal kind As Integer)
            Dim done As New List(Of CellRange)
            For Each rb As Band In rows
                For Each cb As Band In columns
                    Dim span As CellRange = SpanAt(area, rb.Index, cb.Index)
                    If span Is Nothing Then
                        PaintCell(g, s, area, rb.Index, cb.Index, New Rectangle(cb.Start, rb.Start, cb.Size, rb.Size), kind)
                    ElseIf Not done.Contains(span) Then
                        done.Add(span)
                        PaintCell(g, s, area, span.Row, span.Column, Cover(rows, columns, span), kind)
                    End If
                Next
            Next
        End Sub

        Private Sub PaintCell(ByVal g As Graphics, ByVal s As SheetView, ByVal area As CellArea, ByVal row As Integer, ByVal column As Integer, ByVal rect As Rectangle, ByVal kind As Integer)
            Dim d As CellData = area.GetCell(row, column, False)
            Dim st As StyleInfo
            If kind = 0 Then
                st = s.GetStyle(row, column)
            Else
                st = New StyleInfo(If(d Is Nothing, Nothing, d.Style))
                st.Compose(area.DefaultStyle)
            End If
            Dim text As String = If(kind = 1, s.GetColumnLabel(row, column), If(kind = 2, s.GetRowLabel(row, column), CellText(d)))
            Dim back As Color = st.BackColor, fore As Color = st.ForeColor
            If back.IsEmpty Then back = If(kind = 0, SystemColors.Window, SystemColors.Control)
            If fore.IsEmpty Then fore = SystemColors.WindowText
            If kind = 0 AndAlso s.SelectionModel.IsSelected(row, column) AndAlso Not (row = s.ActiveRowIndex AndAlso column = s.ActiveColumnIndex) Then
                back = If(s.SelectionBackColor.IsEmpty, Mix(back, SystemColors.Highlight), s.SelectionBackColor)
                If Not s.SelectionForeColor.IsEmpty Then fore = s.SelectionForeColor
            ElseIf kind > 0 AndAlso s.Selections.Exists(Function(r) r.Contains(If(kind = 1, -2, row), If(kind = 2, -2, column))) Then
                back = Mix(back, SystemColors.ControlDark)
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rect)
            End Using
            DrawGridLine(g, If(kind = 0, s.HorizontalGridLine, If(kind = 1, s.ColumnHeaderHorizontalGridLine, s.RowHeaderHorizontalGridLine)), rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            DrawGridLine(g, If(kind = 0, s.VerticalGridLine, If(kind = 1, s.ColumnHeaderVerticalGridLine, s.RowHeaderVerticalGridLine)), rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
            DrawCellBorder(g, st.Border, rect)
            ' Apart from a cell type of the callers' own and the check box, every cell is drawn as
            ' the plain text of its value. The real control draws and formats each cell through
            ' its cell type, such as a number cell type's number format or a combo box's drop-down
            ' button.
            Dim custom As EditBaseCellType = TryCast(st.CellType, EditBaseCellType)
            If custom IsNot Nothing Then custom.PaintCell(g, rect, New Appearance(), If(d Is Nothing, Nothing, d.Value), kind = 0 AndAlso s.SelectionModel.IsSelected(row, column), st.Locked, Zoom) : Return
            Dim box As CheckBoxCellType = TryCast(st.CellType, CheckBoxCellType)
            If box IsNot Nothing Then
                Dim size As Integer = CInt(13 * Zoom), v As String = Convert.ToString(If(d Is Nothing, Nothing, d.Value))
                Dim checked As Boolean = v = "1" OrElse String.Equals(v, "True", StringComparison.OrdinalIgnoreCase)
                ControlPaint.DrawCheckBox(g, rect.Left + 2, rect.Top + (rect.Height - size) \ 2, size, size, If(checked, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                text = box.Caption
                rect = New Rectangle(rect.Left + size + 2, rect.Top, Math.Max(0, rect.Width - size - 2), rect.Height)
            End If
            Dim flags As TextFormatFlags = TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine
            Select Case st.HorizontalAlignment
                Case CellHorizontalAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                Case CellHorizontalAlignment.Right : flags = flags Or TextFormatFlags.Right
                Case CellHorizontalAlignment.General
                    If kind > 0 Then flags = flags Or TextFormatFlags.HorizontalCenter
                    If kind = 0 AndAlso box Is Nothing AndAlso d IsNot Nothing AndAlso String.IsNullOrEmpty(d.Formula) AndAlso IsNumeric(d.Value) Then flags = flags Or TextFormatFlags.Right
            End Select
            flags = flags Or If(st.VerticalAlignment = CellVerticalAlignment.Top, TextFormatFlags.Top, If(st.VerticalAlignment = CellVerticalAlignment.Bottom, TextFormatFlags.Bottom, TextFormatFlags.VerticalCenter))
            TextRenderer.DrawText(g, text, Zoomed(If(st.Font, Font)), Rectangle.Inflate(rect, -2, 0), fore, flags)
        End Sub
        ''' <summary>What a data cell shows: its formula (kept as text, not calculated) or its value.</summary>
        Private Shared Function CellText(ByVal d As CellData) As String
            If d Is Nothing Then Return ""
            ' A formula shows as its own text with a leading "=" and is never calculated, unlike
            ' the real control, which evaluates formulas and shows their results.
            If Not String.IsNullOrEmpty(d.Formula) Then Return "=" & d.Formula
            Return Convert.ToString(d.Value)
        End Function
        Private Shared Function Mix(ByVal a As Color, ByVal b As Color) As Color
            Return Color.FromArgb((a.R * 2 + b.R) \ 3, (a.G * 2 + b.G) \ 3, (a.B * 2 + b.B) \ 3)
        End Function
        Private Function Zoomed(ByVal f As Font) As Font
            If Zoom = 1.0F Then Return f
            Dim z As Font = Nothing
            If Not zoomedFonts.TryGetValue(f, z) OrElse z.Size <> f.Size * Zoom Then
                z = New Font(f.FontFamily, f.Size * Zoom, f.Style, f.Unit)
                zoomedFonts(f) = z
            End If
            Return z
        End Function
        Private Shared Sub DrawGridLine(ByVal g As Graphics, ByVal line As GridLine, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
            If line Is Nothing OrElse line.Type = GridLineType.None Then Return
            Using p As New Pen(If(line.Color.IsEmpty, Color.LightGray, line.Color), Math.Max(1, line.Width))
                g.DrawLine(p, x1, y1, x2, y2)
            End Using
        End Sub
        Private Shared Sub DrawCellBorder(ByVal g As Graphics, ByVal border As IBorder, ByVal r As Rectangle)
            Dim cb As ComplexBorder = TryCast(border, ComplexBorder)
            If cb IsNot Nothing Then
                DrawBorderSide(g, cb.Left, r.Left, r.Top, r.Left, r.Bottom - 1)
                DrawBorderSide(g, cb.Top, r.Left, r.Top, r.Right - 1, r.Top)
                DrawBorderSide(g, cb.Right, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
                DrawBorderSide(g, cb.Bottom, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
            ElseIf TypeOf border Is BevelBorder Then
                ControlPaint.DrawBorder3D(g, r, If(CType(border, BevelBorder).Type = BevelBorderType.Raised, Border3DStyle.Raised, Border3DStyle.Sunken))
            End If
        End Sub
        ''' <summary>One side of a border, its width and dashes taken from its style's name.</summary>
        Private Shared Sub DrawBorderSide(ByVal g As Graphics, ByVal side As ComplexBorderSide, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
            If side Is Nothing OrElse side.Style = ComplexBorderSideStyle.None Then Return
            Dim name As String = side.Style.ToString()
            Using p As New Pen(side.Color, If(name.StartsWith("Medium"), 2, If(side.Style = ComplexBorderSideStyle.ThickLine OrElse side.Style = ComplexBorderSideStyle.DoubleLine, 3, 1)))
                p.DashStyle = If(name.Contains("DotDot"), DashStyle.DashDotDot, If(name.Contains("DashDot"), DashStyle.DashDot, If(name.Contains("Dash"), DashStyle.Dash,
                              If(name.Contains("Dot") OrElse name = "HairLine", DashStyle.Dot, DashStyle.Solid))))
                g.DrawLine(p, x1, y1, x2, y2)
            End Using
        End Sub
    End Class
End Namespace
