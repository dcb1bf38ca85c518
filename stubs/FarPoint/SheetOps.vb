' Stand-in for the spreadsheet control library (written from this repository's callers):
' what a sheet works out from its store (composed settings, sizes, header labels) and writes across ranges.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win

Namespace FarPoint.Win.Spread
    Partial Public Class SheetView
        Private Sub HookAreas()
            For Each area As CellArea In {DataArea, ColumnHeaderArea, RowHeaderArea}
                area.DefaultStyle.Notify = Sub() area.Style.Raise(SheetStyleModelEventType.ChangeAll)
            Next
        End Sub

        ' ---- borders
        ''' <summary>Puts the border's sides on the outer edges of the range.</summary>
        Public Sub SetOutlineBorder(ByVal range As CellRange, ByVal border As IBorder)
            SetRangeBorder(range, border, True)
        End Sub
        ''' <summary>Puts the border's left and top sides on the lines between the range's cells.</summary>
        Public Sub SetInsideBorder(ByVal range As CellRange, ByVal border As IBorder)
            SetRangeBorder(range, border, False)
        End Sub
        Private Sub SetRangeBorder(ByVal range As CellRange, ByVal border As IBorder, ByVal outline As Boolean)
            Dim none As New ComplexBorderSide(ComplexBorderSideStyle.None)
            Dim b As ComplexBorder = If(TryCast(border, ComplexBorder), New ComplexBorder(none))
            Dim r2 As Integer = range.Row + range.RowCount - 1, c2 As Integer = range.Column + range.ColumnCount - 1
            For r As Integer = range.Row To r2
                For c As Integer = range.Column To c2
                    Dim cell As Cell = Cells(r, c)
                    Dim old As ComplexBorder = If(TryCast(cell.Border, ComplexBorder), New ComplexBorder(none))
                    If outline Then
                        cell.Border = New ComplexBorder(If(c = range.Column, b.Left, old.Left), If(r = range.Row, b.Top, old.Top),
                                                        If(c = c2, b.Right, old.Right), If(r = r2, b.Bottom, old.Bottom))
                    Else
                        cell.Border = New ComplexBorder(If(c > range.Column, b.Left, old.Left), If(r > range.Row, b.Top, old.Top), old.Right, old.Bottom)
                    End If
                Next
            Next
        End Sub

        ' ---- composed settings and measuring
        ''' <summary>The cell type that applies to a cell: its own, else its row's, its column's, the sheet default.</summary>
        Public Function GetCellType(ByVal row As Integer, ByVal column As Integer) As CellType.ICellType
            Return GetStyle(row, column).CellType
        End Function
        ''' <summary>A data cell's settings composed from the cell, its named style, its row, its column and the sheet default.</summary>
        Friend Function GetStyle(ByVal row As Integer, ByVal column As Integer) As StyleInfo
            Dim s As New StyleInfo()
            Dim d As CellData = DataArea.GetCell(row, column, False)
            If d IsNot Nothing Then
                s.Compose(d.Style)
                If NamedStyles IsNot Nothing AndAlso d.StyleName <> "" Then s.Compose(NamedStyles(d.StyleName))
            End If
            For Each a As AxisData In {DataArea.Rows.Item(row, False), DataArea.Columns.Item(column, False)}
                If a IsNot Nothing Then s.Compose(a.Style)
            Next
            s.Compose(DataArea.DefaultStyle)
            Return s
        End Function
        ''' <summary>The height that shows the tallest text of the row in its cells' fonts.</summary>
        Public Function GetPreferredRowHeight(ByVal row As Integer, Optional ByVal ignoreHidden As Boolean = False) As Single
            Dim h As Integer = 0
            For Each key As Point In DataArea.Cells.Keys
                If key.Y = row AndAlso Not (ignoreHidden AndAlso Not DataArea.Columns.Visible(key.X)) Then h = Math.Max(h, MeasureCell(key.Y, key.X).Height)
            Next
            Return If(h > 0, h + 2, DataArea.Rows.DefaultSize)
        End Function
        ''' <summary>The width that shows the widest text of the column in its cells' fonts.</summary>
        Public Function GetPreferredColumnWidth(ByVal column As Integer, Optional ByVal ignoreHidden As Boolean = False) As Single
            Dim w As Integer = 0
            For Each key As Point In DataArea.Cells.Keys
                If key.X = column AndAlso Not (ignoreHidden AndAlso Not DataArea.Rows.Visible(key.Y)) Then w = Math.Max(w, MeasureCell(key.Y, key.X).Width)
            Next
            Return If(w > 0, w + 4, DataArea.Columns.DefaultSize)
        End Function
        Private Function MeasureCell(ByVal row As Integer, ByVal column As Integer) As Size
            Dim text As String = Cells(row, column).Text
            If text = "" Then Return Size.Empty
            Dim f As Font = If(GetStyle(row, column).Font, If(Owner IsNot Nothing, Owner.Font, Control.DefaultFont))
            Return TextRenderer.MeasureText(text, f)
        End Function

        ' ---- header labels
        ''' <summary>The text of a column header cell: its own text, else the column's label on the last header row, else the automatic text.</summary>
        Public Function GetColumnLabel(ByVal row As Integer, ByVal column As Integer) As String
            Dim own As String = ColumnHeader.Cells(row, column).Text
            If own <> "" Then Return own
            Dim label As String = Columns(column).Label
            If row = ColumnHeaderRowCount - 1 AndAlso Not String.IsNullOrEmpty(label) Then Return label
            If row <> If(ColumnHeaderAutoTextIndex < 0, ColumnHeaderRowCount - 1, ColumnHeaderAutoTextIndex) Then Return ""
            Return AutoText(ColumnHeaderAutoText, column + StartingColumnNumber)
        End Function
        ''' <summary>The text of a row header cell: its own text, else the row's label on the last header column, else the automatic text.</summary>
        Public Function GetRowLabel(ByVal row As Integer, ByVal column As Integer) As String
            Dim own As String = RowHeader.Cells(row, column).Text
            If own <> "" Then Return own
            Dim label As String = Rows(row).Label
            If column = RowHeaderColumnCount - 1 AndAlso Not String.IsNullOrEmpty(label) Then Return label
            If column <> If(RowHeaderAutoTextIndex < 0, RowHeaderColumnCount - 1, RowHeaderAutoTextIndex) Then Return ""
            Return AutoText(RowHeaderAutoText, row + StartingRowNumber)
        End Function
        Public Property ColumnHeaderRowCount() As Integer
            Get
                Return ColumnHeader.RowCount
            End Get
            Set(ByVal value As Integer)
                ColumnHeader.RowCount = value
            End Set
        End Property
        Public Property RowHeaderColumnCount() As Integer
            Get
                Return RowHeader.ColumnCount
            End Get
            Set(ByVal value As Integer)
                RowHeader.ColumnCount = value
            End Set
        End Property
        ''' <summary>1 gives "1" or "A", 27 gives "27" or "AA".</summary>
        Private Shared Function AutoText(ByVal kind As HeaderAutoText, ByVal number As Integer) As String
            If kind = HeaderAutoText.Blank Then Return ""
            If kind = HeaderAutoText.Numbers Then Return number.ToString()
            Dim s As String = ""
            Do While number > 0
                number -= 1
                s = Chr(Asc("A") + number Mod 26) & s
                number \= 26
            Loop
            Return s
        End Function

        ''' <summary>Makes this sheet a copy of another: store, selections, active cell, print settings and settings; the named styles are shared.</summary>
        Public Sub CopyFrom(ByVal source As SheetView)
            Settings.Clear()
            For Each kv As KeyValuePair(Of String, Object) In source.Settings
                Settings(kv.Key) = kv.Value
            Next
            DataArea.Rows.CopyFrom(source.DataArea.Rows) : DataArea.Columns.CopyFrom(source.DataArea.Columns)
            ColumnHeaderArea.Rows.CopyFrom(source.ColumnHeaderArea.Rows) : RowHeaderArea.Columns.CopyFrom(source.RowHeaderArea.Columns)
            DataArea.CopyFrom(source.DataArea)
            ColumnHeaderArea.CopyFrom(source.ColumnHeaderArea)
            RowHeaderArea.CopyFrom(source.RowHeaderArea)
            DataArea.Data.DataSource = source.DataArea.Data.DataSource
            DataArea.Data.AutoGenerateColumns = source.DataArea.Data.AutoGenerateColumns
            Selections.Clear()
            Selections.AddRange(source.Selections)
            _activeRow = source._activeRow : _activeColumn = source._activeColumn
            _printInfo = source._printInfo
            _namedStyles = source._namedStyles
            OnChanged("CopyFrom")
        End Sub

        ''' <summary>
        ''' Sorts the rows (byRows) or the columns of a range by the keys in turn: each key names the
        ''' column (row) compared and its order. Whole cells move with their values.
        ''' </summary>
        Public Sub SortRange(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer, ByVal byRows As Boolean, ByVal keys As SortInfo())
            If row < 0 Then row = 0 : rowCount = Me.RowCount
            If column < 0 Then column = 0 : columnCount = Me.ColumnCount
            Dim first As Integer = If(byRows, row, column), count As Integer = If(byRows, rowCount, columnCount)
            Dim sorted As New List(Of Integer)
            For i As Integer = first To first + count - 1
                sorted.Add(i)
            Next
            Dim valueAt = Function(line As Integer, key As Integer) As Object
                              Dim d As CellData = If(byRows, DataArea.GetCell(line, key, False), DataArea.GetCell(key, line, False))
                              Return If(d Is Nothing, Nothing, d.Value)
                          End Function
            Dim compare As Comparison(Of Integer) =
                Function(a As Integer, b As Integer) As Integer
                    For Each k As SortInfo In keys
                        If k Is Nothing Then Continue For
                        Dim x As Object = valueAt(a, k.Index), y As Object = valueAt(b, k.Index)
                        Dim c As Integer
                        If x Is Nothing OrElse y Is Nothing Then
                            c = If(x Is Nothing, If(y Is Nothing, 0, 1), -1)
                        ElseIf IsNumeric(x) AndAlso IsNumeric(y) Then
                            c = CDbl(x).CompareTo(CDbl(y))
                        Else
                            c = String.Compare(x.ToString(), y.ToString(), StringComparison.CurrentCultureIgnoreCase)
                        End If
                        If c <> 0 Then Return If(k.Ascending OrElse (x Is Nothing OrElse y Is Nothing), c, -c)
                    Next
                    Return a.CompareTo(b)
                End Function
            sorted.Sort(compare)
            Dim moved As New Dictionary(Of Point, CellData)
            For Each kv As KeyValuePair(Of Point, CellData) In DataArea.Cells
                Dim line As Integer = If(byRows, kv.Key.Y, kv.Key.X), other As Integer = If(byRows, kv.Key.X, kv.Key.Y)
                Dim inRange As Boolean = line >= first AndAlso line < first + count AndAlso
                    other >= If(byRows, column, row) AndAlso other < If(byRows, column + columnCount, row + rowCount)
                If Not inRange Then
                    moved(kv.Key) = kv.Value
                Else
                    Dim target As Integer = first + sorted.IndexOf(line)
                    moved(If(byRows, New Point(kv.Key.X, target), New Point(target, kv.Key.Y))) = kv.Value
                End If
            Next
            DataArea.Cells.Clear()
            For Each kv As KeyValuePair(Of Point, CellData) In moved
                DataArea.Cells(kv.Key) = kv.Value
            Next
            DataArea.Data.Raise()
        End Sub

        ''' <summary>The designer's code brackets a sheet's settings with these; a sheet applies each setting at once, so they do nothing.</summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
