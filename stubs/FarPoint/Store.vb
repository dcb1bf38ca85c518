' Stand-in for the spreadsheet control library (written from this repository's callers):
' the cell store behind every sheet. Cells, rows, columns, headers and models are views onto it.
Imports System.Collections.Generic
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread
    ''' <summary>One cell's own content and settings.</summary>
    Friend Class CellData
        Public Value As Object
        Public Formula As String
        Public Note As String
        Public Tag As Object
        Public StyleName As String = ""
        Public Style As New StyleInfo()
        Public Function Copy() As CellData
            Dim d As CellData = CType(MemberwiseClone(), CellData)
            d.Style = New StyleInfo(Style)
            Return d
        End Function
    End Class

    ''' <summary>One row's or column's own settings.</summary>
    Friend Class AxisData
        Public Size As Single = -1
        Public Visible As Boolean = True
        Public Resizable As Boolean = True
        Public Label As String
        Public Tag As Object
        Public AllowAutoSort As Boolean
        Public Formula As String
        Public Style As New StyleInfo()
        Public Function Copy() As AxisData
            Dim d As AxisData = CType(MemberwiseClone(), AxisData)
            d.Style = New StyleInfo(Style)
            Return d
        End Function
    End Class

    ''' <summary>The rows or the columns of an area: count, default size and each item's settings.</summary>
    Friend Class Axis
        Public Count As Integer
        Public DefaultSize As Single
        Public ReadOnly Items As New Dictionary(Of Integer, AxisData)
        ''' <summary>Index -1: the settings of every item at once.</summary>
        Public AllItems As New AxisData()
        Public ReadOnly Model As New SheetAxisModel()

        Public Sub New(ByVal count As Integer, ByVal defaultSize As Single)
            Me.Count = count : Me.DefaultSize = defaultSize
        End Sub
        ''' <summary>Back to count items of the default size with no settings.</summary>
        Public Sub Reset(ByVal count As Integer, ByVal defaultSize As Single)
            Me.Count = count : Me.DefaultSize = defaultSize
            Items.Clear() : AllItems = New AxisData()
        End Sub
        Public Sub CopyFrom(ByVal source As Axis)
            Count = source.Count : DefaultSize = source.DefaultSize
            Items.Clear()
            For Each kv As KeyValuePair(Of Integer, AxisData) In source.Items
                Items(kv.Key) = kv.Value.Copy()
            Next
            AllItems = source.AllItems.Copy()
            Model.Raise()
        End Sub
        Public Function Item(ByVal index As Integer, ByVal create As Boolean) As AxisData
            If index < 0 Then Return AllItems
            Dim d As AxisData = Nothing
            If Not Items.TryGetValue(index, d) AndAlso create Then
                d = New AxisData() With {.Visible = AllItems.Visible, .Resizable = AllItems.Resizable}
                Items(index) = d
            End If
            Return d
        End Function
        Public Function Size(ByVal index As Integer) As Single
            Dim d As AxisData = Item(index, False)
            If d IsNot Nothing AndAlso d.Size >= 0 Then Return d.Size
            If AllItems.Size >= 0 Then Return AllItems.Size
            Return DefaultSize
        End Function
        Public Function Visible(ByVal index As Integer) As Boolean
            Dim d As AxisData = Item(index, False)
            Return If(d Is Nothing, AllItems.Visible, d.Visible)
        End Function
        ''' <summary>Moves the items at index and after by delta (negative removes -delta items at index).</summary>
        Public Sub Shift(ByVal index As Integer, ByVal delta As Integer)
            Dim moved As New Dictionary(Of Integer, AxisData)
            For Each kv As KeyValuePair(Of Integer, AxisData) In Items
                If kv.Key < index Then
                    moved(kv.Key) = kv.Value
                ElseIf kv.Key >= index - Math.Min(delta, 0) Then
                    moved(kv.Key + delta) = kv.Value
                End If
            Next
            Items.Clear()
            For Each kv As KeyValuePair(Of Integer, AxisData) In moved
                Items(kv.Key) = kv.Value
            Next
            Count = Math.Max(0, Count + delta)
            Model.Raise()
        End Sub
    End Class

    ''' <summary>A grid of cells (the data area or a header area) over a row axis and a column axis.</summary>
    Friend Class CellArea
        Public ReadOnly Cells As New Dictionary(Of Point, CellData)
        Public ReadOnly Spans As New List(Of CellRange)
        Public ReadOnly Rows As Axis
        Public ReadOnly Columns As Axis
        Public ReadOnly Data As SheetDataModel
        Public ReadOnly Style As New SheetStyleModel()
        Public ReadOnly Span As New SheetSpanModel()
        Public ReadOnly DefaultStyle As New StyleInfo()

        Public Sub New(ByVal rows As Axis, ByVal columns As Axis)
            Me.Rows = rows : Me.Columns = columns
            Data = New SheetDataModel(Me)
        End Sub
        Public Function GetCell(ByVal row As Integer, ByVal column As Integer, ByVal create As Boolean) As CellData
            Dim d As CellData = Nothing
            Dim key As New Point(column, row)
            If Not Cells.TryGetValue(key, d) AndAlso create Then
                d = New CellData()
                Cells(key) = d
            End If
            Return d
        End Function
        Public Function GetSpan(ByVal row As Integer, ByVal column As Integer) As CellRange
            For Each s As CellRange In Spans
                If s.Row = row AndAlso s.Column = column Then Return s
            Next
            Return Nothing
        End Function
        Public Sub SetSpan(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            Dim old As CellRange = GetSpan(row, column)
            If old IsNot Nothing Then Spans.Remove(old)
            If rowCount > 1 OrElse columnCount > 1 Then Spans.Add(New CellRange(row, column, rowCount, columnCount))
            Span.Raise()
        End Sub
        ''' <summary>Moves the cells and spans at index and after along rows (or columns) by delta; a negative delta drops -delta lines.</summary>
        Public Sub Shift(ByVal byRows As Boolean, ByVal index As Integer, ByVal delta As Integer)
            Dim moved As New Dictionary(Of Point, CellData)
            For Each kv As KeyValuePair(Of Point, CellData) In Cells
                Dim k As Integer = If(byRows, kv.Key.Y, kv.Key.X)
                If k >= index AndAlso k < index - delta Then Continue For
                If k >= index Then k += delta
                moved(If(byRows, New Point(kv.Key.X, k), New Point(k, kv.Key.Y))) = kv.Value
            Next
            Cells.Clear()
            For Each kv As KeyValuePair(Of Point, CellData) In moved
                Cells(kv.Key) = kv.Value
            Next
            For i As Integer = Spans.Count - 1 To 0 Step -1
                Dim s As CellRange = Spans(i)
                Dim k As Integer = If(byRows, s.Row, s.Column)
                If k >= index AndAlso k < index - delta Then
                    Spans.RemoveAt(i)
                ElseIf k >= index Then
                    Spans(i) = If(byRows, New CellRange(k + delta, s.Column, s.RowCount, s.ColumnCount), New CellRange(s.Row, k + delta, s.RowCount, s.ColumnCount))
                End If
            Next
            Data.Raise()
        End Sub
        Public Sub Clear()
            Cells.Clear() : Spans.Clear() : DefaultStyle.Bag.Clear()
        End Sub
        ''' <summary>Takes a copy of another area's cells, spans and default style (not of its axes).</summary>
        Public Sub CopyFrom(ByVal source As CellArea)
            Clear()
            For Each kv As KeyValuePair(Of Point, CellData) In source.Cells
                Cells(kv.Key) = kv.Value.Copy()
            Next
            Spans.AddRange(source.Spans)
            DefaultStyle.CopyFrom(source.DefaultStyle)
            Data.Raise()
        End Sub
    End Class
End Namespace
