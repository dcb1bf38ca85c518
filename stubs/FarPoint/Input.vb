' Stand-in for the spreadsheet control library (written from this repository's callers): the mouse
' and keys. Clicks and drags select cells, rows, columns, the sheet or a sheet's tab; arrows move the
' active cell; typing or F2 edits the active cell in a text box. Each raises the control's events in
' the order the callers' handlers are written for.
Imports System.Collections.Generic
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread
    Partial Public Class FpSpread
        ''' <summary>What a point of the control shows; for a drag, what it selects.</summary>
        Private Enum Part
            None
            Cell
            ColumnHeader
            RowHeader
            Corner
            Tab
        End Enum
        ' The selection being made with the mouse or the keys: what is dragged over, its fixed corner, its
        ' moving corner, and its range; and a row or column edge being dragged.
        Private dragPart As Part = Part.None, dragMoved As Boolean, dragRange As CellRange
        Private anchorRow, anchorColumn, extentRow, extentColumn As Integer
        Private resizeAxis As Axis, resizeColumns As Boolean, resizeIndex, resizeStart, trackPos As Integer
        ' The cell being edited and its text before the edit.
        Private editor As CellEditor, editSheet As SheetView, editRow, editColumn As Integer, editText As String
        Private suppressKeyPress As Boolean

        ''' <summary>The text editor of a cell; it keeps Enter and Escape, which end the edit, from the form's buttons.</summary>
        Private Class CellEditor
            Inherits TextBox
            Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
                Return keyData = Keys.Enter OrElse keyData = Keys.Escape OrElse MyBase.IsInputKey(keyData)
            End Function
        End Class

        ''' <summary>
        ''' What is at a point: a tab (row = sheet index), the corner, a header cell (the header's row or
        ''' column and the sheet's column or row) or a data cell (the first of its span). With clamp, a
        ''' point off the cells gives the nearest data cell.
        ''' </summary>
        Private Function HitTest(ByVal p As Point, ByVal clamp As Boolean, ByRef row As Integer, ByRef column As Integer) As Part
            Arrange()
            If Not clamp AndAlso p.Y >= tabTop Then
                For row = 0 To _sheets.Count - 1
                    If TabRect(row).Contains(p) Then Return Part.Tab
                Next
                Return Part.None
            End If
            Dim inColumnHeader As Boolean = Not clamp AndAlso p.Y < EndOf(shownHeadRows), inRowHeader As Boolean = Not clamp AndAlso p.X < EndOf(shownHeadColumns)
            row = BandAt(If(inColumnHeader, shownHeadRows, shownRows), p.Y, clamp)
            column = BandAt(If(inRowHeader, shownHeadColumns, shownColumns), p.X, clamp)
            If row < 0 OrElse column < 0 Then Return Part.None
            If inColumnHeader Then Return If(inRowHeader, Part.Corner, Part.ColumnHeader)
            If inRowHeader Then Return Part.RowHeader
            Dim span As CellRange = SpanAt(_active.DataArea, row, column)
            If span IsNot Nothing Then row = span.Row : column = span.Column
            Return Part.Cell
        End Function
        Private Shared Function BandAt(ByVal list As List(Of Band), ByVal pos As Integer, ByVal clamp As Boolean) As Integer
            For Each b As Band In list
                If pos >= b.Start AndAlso pos < b.Start + b.Size Then Return b.Index
            Next
            If Not clamp OrElse list.Count = 0 Then Return -1
            Return If(pos < list(0).Start, list(0).Index, list(list.Count - 1).Index)
        End Function
        ''' <summary>The cells, rows (-1 columns), columns (-1 rows) or sheet (all -1) between two cells.</summary>
        Private Shared Function RangeOf(ByVal part As Part, ByVal row1 As Integer, ByVal column1 As Integer, ByVal row2 As Integer, ByVal column2 As Integer) As CellRange
            Dim rows As Boolean = part = Part.Cell OrElse part = Part.RowHeader, columns As Boolean = part = Part.Cell OrElse part = Part.ColumnHeader
            Return New CellRange(If(rows, Math.Min(row1, row2), -1), If(columns, Math.Min(column1, column2), -1),
                                 If(rows, Math.Abs(row1 - row2) + 1, -1), If(columns, Math.Abs(column1 - column2) + 1, -1))
        End Function

        ''' <summary>
        ''' Selects as a user does: SelectionChanging (which may cancel), the active cell set, the first keep
        ''' selections taken, EnterCell when the active cell is elsewhere than before the action (its handler
        ''' may clear the selections), the range put after the kept ones, and, when asked, SelectionChanged.
        ''' </summary>
        Private Sub SelectRange(ByVal range As CellRange, ByVal row As Integer, ByVal column As Integer, ByVal keep As Integer, ByVal oldRow As Integer, ByVal oldColumn As Integer, ByVal raiseChanged As Boolean)
            Dim s As SheetView = _active
            Dim e As New SelectionChangingEventArgs(range, row, column)
            OnSelectionChanging(e)
            If e.Cancel Then dragPart = Part.None
            If Not e.Cancel Then s.SetActiveCell(row, column)
            Dim kept As List(Of CellRange) = s.Selections.GetRange(0, Math.Max(0, Math.Min(keep, s.SelectionCount)))
            Entered(oldRow, oldColumn)
            If e.Cancel Then Return
            s.Selections.Clear()
            s.Selections.AddRange(kept)
            s.AddSelection(range.Row, range.Column, range.RowCount, range.ColumnCount)
            If raiseChanged Then OnSelectionChanged(New SelectionChangedEventArgs(s, range))
        End Sub
        Private Sub Entered(ByVal oldRow As Integer, ByVal oldColumn As Integer)
            If _active.ActiveRowIndex <> oldRow OrElse _active.ActiveColumnIndex <> oldColumn Then OnEnterCell(New EnterCellEventArgs(_active.ActiveRowIndex, _active.ActiveColumnIndex))
        End Sub

        ' ---- mouse
        ''' <summary>
        ''' A tab raises SheetTabClick (then, left and not cancelled, activates the sheet) or SheetTabDoubleClick.
        ''' A cell, header or the corner raises CellClick (or CellDoubleClick, which on a cell starts editing);
        ''' then a left click selects it (not on a read-only sheet), Shift extending from the active cell and Ctrl adding a range, and starts a drag.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            EndEdit(True)
            Focus()
            Dim s As SheetView = _active, row, column As Integer
            If s Is Nothing Then Return
            Dim part As Part = HitTest(e.Location, False, row, column)
            If part = Part.Tab Then
                If e.Clicks > 1 Then
                    OnSheetTabDoubleClick(New SheetTabDoubleClickEventArgs(row))
                Else
                    Dim t As New SheetTabClickEventArgs(row)
                    OnSheetTabClick(t)
                    If Not t.Cancel AndAlso e.Button = MouseButtons.Left Then ActiveSheetIndex = row
                End If
                Return
            End If
            If part = Part.None OrElse (e.Clicks = 1 AndAlso e.Button = MouseButtons.Left AndAlso StartResize(part, e.Location)) Then Return
            Dim args As New CellClickEventArgs(s, row, column, e.X, e.Y, e.Button, part = Part.RowHeader OrElse part = Part.Corner, part = Part.ColumnHeader OrElse part = Part.Corner)
            If e.Clicks > 1 Then
                OnCellDoubleClick(args)
                If Not args.Cancel AndAlso part = Part.Cell AndAlso e.Button = MouseButtons.Left Then StartEdit(Nothing)
                Return
            End If
            Dim oldRow As Integer = s.ActiveRowIndex, oldColumn As Integer = s.ActiveColumnIndex
            OnCellClick(args)
            If args.Cancel OrElse e.Button <> MouseButtons.Left OrElse s.OperationMode = OperationMode.ReadOnly Then
                Entered(oldRow, oldColumn)
                Return
            End If
            If part <> Part.Cell Then
                row = If(part = Part.RowHeader, row, 0) : column = If(part = Part.ColumnHeader, column, 0)
            End If
            Dim policy As SelectionPolicy = s.SelectionPolicy
            Dim extend As Boolean = (ModifierKeys And Keys.Shift) <> 0 AndAlso policy <> SelectionPolicy.Single
            Dim add As Boolean = (ModifierKeys And Keys.Control) <> 0 AndAlso policy = SelectionPolicy.MultiRange
            anchorRow = If(extend, s.ActiveRowIndex, row) : anchorColumn = If(extend, s.ActiveColumnIndex, column)
            extentRow = row : extentColumn = column
            dragPart = If(policy = SelectionPolicy.Single, Part.None, part) : dragMoved = False
            dragRange = RangeOf(part, anchorRow, anchorColumn, row, column)
            SelectRange(dragRange, anchorRow, anchorColumn, If(extend, s.SelectionCount - 1, If(add, s.SelectionCount, 0)), oldRow, oldColumn, True)
        End Sub

        ''' <summary>A drag extends the selection (SelectionChanging each step, SelectionChanged when the button is let go) or moves a row or column edge.</summary>
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If resizeAxis IsNot Nothing Then
                trackPos = Math.Max(resizeStart, If(resizeColumns, e.X, e.Y))
                Invalidate()
            End If
            If dragPart = Part.None OrElse e.Button <> MouseButtons.Left OrElse _active Is Nothing Then Return
            Dim row, column As Integer
            If HitTest(e.Location, True, row, column) = Part.None Then Return
            Dim range As CellRange = RangeOf(dragPart, anchorRow, anchorColumn, row, column)
            If range.Row = dragRange.Row AndAlso range.Column = dragRange.Column AndAlso range.RowCount = dragRange.RowCount AndAlso range.ColumnCount = dragRange.ColumnCount Then Return
            dragRange = range : dragMoved = True
            extentRow = row : extentColumn = column
            Dim s As SheetView = _active
            SelectRange(range, s.ActiveRowIndex, s.ActiveColumnIndex, s.SelectionCount - 1, s.ActiveRowIndex, s.ActiveColumnIndex, False)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If resizeAxis IsNot Nothing Then
                Dim size As Single = (trackPos - resizeStart) / Zoom
                resizeAxis = Nothing
                If resizeColumns Then
                    _active.Columns(resizeIndex).Width = size
                    OnColumnWidthChanged(New ColumnWidthChangedEventArgs(resizeIndex))
                Else
                    _active.Rows(resizeIndex).Height = size
                End If
                Invalidate()
            End If
            If dragPart <> Part.None AndAlso dragMoved Then OnSelectionChanged(New SelectionChangedEventArgs(_active, dragRange))
            dragPart = Part.None
        End Sub

        ''' <summary>Starts moving the edge after a resizable column (row) when a header is pressed within 2 pixels of it.</summary>
        Private Function StartResize(ByVal part As Part, ByVal p As Point) As Boolean
            If part <> Part.ColumnHeader AndAlso part <> Part.RowHeader Then Return False
            resizeColumns = part = Part.ColumnHeader
            Dim axis As Axis = If(resizeColumns, _active.DataArea.Columns, _active.DataArea.Rows)
            Dim pos As Integer = If(resizeColumns, p.X, p.Y)
            For Each b As Band In If(resizeColumns, shownColumns, shownRows)
                If Math.Abs(pos - (b.Start + b.Size)) <= 2 AndAlso If(axis.Item(b.Index, False), axis.AllItems).Resizable Then
                    resizeAxis = axis : resizeIndex = b.Index : resizeStart = b.Start : trackPos = pos
                    Return True
                End If
            Next
            Return False
        End Function

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If _active Is Nothing Then Return
            EndEdit(True)
            Dim pane As Viewport = _active.RowViewports(0)
            pane.Start = Math.Max(0, Math.Min(_active.RowCount - 1, Math.Max(pane.Start, _active.FrozenRowCount) - Math.Sign(e.Delta) * 3))
            Invalidate()
        End Sub

        ' ---- keys
        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right : Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>
        ''' Arrows move the active cell (Shift: extend the selection); F2 edits; Ctrl+Space selects the
        ''' column, Shift+Space the row, both the sheet; with AutoClipboard, Ctrl+C, Ctrl+X, Ctrl+V (and
        ''' Ctrl+Insert, Shift+Delete, Shift+Insert) copy, cut and paste.
        ''' </summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            suppressKeyPress = e.Control OrElse e.Alt
            Dim s As SheetView = _active
            If e.Handled OrElse s Is Nothing OrElse EditMode Then Return
            Dim r As Integer = s.ActiveRowIndex, c As Integer = s.ActiveColumnIndex
            Select Case e.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right
                    Dim dr As Integer = If(e.KeyCode = Keys.Up, -1, If(e.KeyCode = Keys.Down, 1, 0)), dc As Integer = If(e.KeyCode = Keys.Left, -1, If(e.KeyCode = Keys.Right, 1, 0))
                    If e.Shift AndAlso s.SelectionPolicy <> SelectionPolicy.Single Then
                        extentRow = NextShown(s.DataArea.Rows, extentRow, dr) : extentColumn = NextShown(s.DataArea.Columns, extentColumn, dc)
                        Reveal(extentRow, extentColumn)
                        SelectRange(RangeOf(Part.Cell, r, c, extentRow, extentColumn), r, c, s.SelectionCount - 1, r, c, True)
                    Else
                        extentRow = r : extentColumn = c
                        Dim span As CellRange
                        Do ' out of the active cell's span, onto the first cell of the next one
                            Dim nr As Integer = NextShown(s.DataArea.Rows, extentRow, dr), nc As Integer = NextShown(s.DataArea.Columns, extentColumn, dc)
                            If nr = extentRow AndAlso nc = extentColumn Then Exit Do
                            extentRow = nr : extentColumn = nc
                            span = SpanAt(s.DataArea, nr, nc)
                        Loop While span IsNot Nothing AndAlso span.Row = r AndAlso span.Column = c
                        span = SpanAt(s.DataArea, extentRow, extentColumn)
                        If span IsNot Nothing Then extentRow = span.Row : extentColumn = span.Column
                        Reveal(extentRow, extentColumn)
                        SelectRange(New CellRange(extentRow, extentColumn, 1, 1), extentRow, extentColumn, 0, r, c, True)
                    End If
                Case Keys.F2
                    StartEdit(Nothing)
                Case Keys.Space
                    If Not (e.Control OrElse e.Shift) Then Return
                    SelectRange(RangeOf(If(Not e.Shift, Part.ColumnHeader, If(e.Control, Part.Corner, Part.RowHeader)), r, c, r, c), r, c, 0, r, c, True)
                    suppressKeyPress = True
                Case Else
                    If Not AutoClipboard Then Return
                    If e.KeyData = (Keys.C Or Keys.Control) OrElse e.KeyData = (Keys.Insert Or Keys.Control) Then
                        s.ClipboardCopy()
                    ElseIf e.KeyData = (Keys.X Or Keys.Control) OrElse e.KeyData = (Keys.Delete Or Keys.Shift) Then
                        s.ClipboardCut()
                    ElseIf e.KeyData = (Keys.V Or Keys.Control) OrElse e.KeyData = (Keys.Insert Or Keys.Shift) Then
                        s.ClipboardPaste(ClipboardPasteOptions.All)
                    Else
                        Return
                    End If
            End Select
            e.Handled = True
        End Sub
        ''' <summary>A typed character starts editing the active cell with that character.</summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse suppressKeyPress OrElse EditMode OrElse Char.IsControl(e.KeyChar) Then Return
            StartEdit(e.KeyChar.ToString())
            e.Handled = True
        End Sub
        ''' <summary>The next shown row (column) from index in a direction, or index at the end.</summary>
        Private Shared Function NextShown(ByVal axis As Axis, ByVal index As Integer, ByVal direction As Integer) As Integer
            Dim i As Integer = index + direction
            Do While direction <> 0 AndAlso i >= 0 AndAlso i < axis.Count
                If axis.Visible(i) Then Return i
                i += direction
            Loop
            Return index
        End Function
        ''' <summary>Scrolls the first pane until the cell shows whole (or is its first unfrozen row/column).</summary>
        Private Sub Reveal(ByVal row As Integer, ByVal column As Integer)
            For Each byRows As Boolean In {True, False}
                Dim pane As Viewport = If(byRows, _active.RowViewports(0), _active.ColumnViewports(0))
                Dim index As Integer = If(byRows, row, column), frozen As Integer = If(byRows, _active.FrozenRowCount, _active.FrozenColumnCount)
                If index < frozen Then Continue For
                If index < pane.Start Then pane.Start = index
                Do
                    Arrange()
                    Dim limit As Integer = If(byRows, tabTop, ClientSize.Width)
                    If pane.Start >= index OrElse If(byRows, shownRows, shownColumns).Exists(Function(b) b.Index = index AndAlso b.Start + b.Size <= limit) Then Exit Do
                    pane.Start = Math.Max(pane.Start, frozen) + 1
                Loop
            Next
            Invalidate()
        End Sub

        ' ---- editing
        ''' <summary>
        ''' Edits the active cell in a text box over it, starting from the typed text or (Nothing) the
        ''' cell's own; not on a read-only sheet or a locked cell of a protected one.
        ''' </summary>
        Private Sub StartEdit(ByVal typed As String)
            Dim s As SheetView = _active
            If s Is Nothing OrElse EditMode OrElse s.OperationMode = OperationMode.ReadOnly Then Return
            Dim r As Integer = s.ActiveRowIndex, c As Integer = s.ActiveColumnIndex
            If r < 0 OrElse c < 0 OrElse r >= s.RowCount OrElse c >= s.ColumnCount Then Return
            Dim st As StyleInfo = s.GetStyle(r, c)
            If s.Protect AndAlso st.Locked Then Return
            Reveal(r, c)
            Dim rect As Rectangle = CellRect(r, c)
            If rect.Width <= 0 OrElse rect.Height <= 0 Then Return
            If editor Is Nothing Then
                editor = New CellEditor() With {.BorderStyle = BorderStyle.None, .Visible = False}
                Controls.Add(editor)
                AddHandler editor.TextChanged, Sub(o, e) If EditMode Then OnEditChange(New EditorNotifyEventArgs(editRow, editColumn))
                AddHandler editor.KeyDown, AddressOf EditorKeyDown
                AddHandler editor.Leave, Sub(o, e) EndEdit(True)
            End If
            editSheet = s : editRow = r : editColumn = c
            editText = CellText(s.DataArea.GetCell(r, c, False))
            editor.Font = Zoomed(If(st.Font, Font))
            editor.BackColor = If(st.BackColor.IsEmpty, SystemColors.Window, st.BackColor)
            editor.Bounds = Rectangle.Inflate(rect, -2, -2)
            editor.Text = editText
            EditMode = True
            If typed IsNot Nothing Then editor.Text = typed
            editor.Visible = True
            editor.Focus()
            editor.SelectionStart = editor.TextLength
        End Sub
        Private Sub EditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Escape Then Return
            e.Handled = True : e.SuppressKeyPress = True
            EndEdit(e.KeyCode = Keys.Enter)
        End Sub
        ''' <summary>
        ''' Ends editing and raises EditModeOff. A commit of changed text sets the cell: "=..." its formula
        ''' (with AllowUserFormulas), else its value, a number where the text reads as one (not in a text cell).
        ''' </summary>
        Private Sub EndEdit(ByVal commit As Boolean)
            If Not EditMode Then Return
            EditMode = False
            If editor IsNot Nothing Then
                Dim t As String = editor.Text
                If commit AndAlso editSheet IsNot Nothing AndAlso t <> editText Then
                    Dim cell As Cell = editSheet.Cells(editRow, editColumn), n As Double
                    If AllowUserFormulas AndAlso t.Length > 1 AndAlso t.StartsWith("=") Then
                        cell.Formula = t.Substring(1)
                    Else
                        If cell.Formula <> "" Then cell.Formula = Nothing
                        cell.Value = If(t = "", Nothing, If(Double.TryParse(t, n) AndAlso Not TypeOf editSheet.GetCellType(editRow, editColumn) Is TextCellType, CObj(n), t))
                    End If
                End If
                Dim hadFocus As Boolean = editor.Focused
                editor.Visible = False
                If hadFocus Then Focus()
            End If
            OnEditModeOff(EventArgs.Empty)
            Invalidate()
        End Sub
    End Class
End Namespace
