' Stand-in for the spreadsheet control library (written from this repository's callers): cut, copy
' and paste. The cells' text goes through the system clipboard (a tab between cells, a new line after
' each row); the copied cells themselves go with it in the control's own format, a CellInfoRange.
Imports System.Collections.Generic
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread
    ''' <summary>Cells put on the clipboard by the control (their clipboard format): copies of a block of cells, its spans and, for whole rows (columns), their settings.
    ''' The clipboard carries it serialized; the copies stay in this process and are found again by number.</summary>
    <Serializable()> Public Class CellInfoRange
        Private Shared last As CellInfoRange
        Private ReadOnly number As Integer = If(last Is Nothing, 1, last.number + 1)
        Friend Row, Column, RowCount, ColumnCount As Integer
        <NonSerialized()> Friend Sheet As SheetView
        <NonSerialized()> Friend Cells(,) As CellData
        <NonSerialized()> Friend Spans As New List(Of CellRange)
        <NonSerialized()> Friend Rows, Columns As List(Of AxisData)
        Friend Sub New()
            last = Me
        End Sub
        ''' <summary>The copy that this one (read back from the clipboard) stands for, while it is the last one made.</summary>
        Friend ReadOnly Property Held() As CellInfoRange
            Get
                Return If(last IsNot Nothing AndAlso last.number = number, last, Nothing)
            End Get
        End Property
    End Class

    Partial Public Class SheetView
        ''' <summary>The block that cut, copy and paste work on: the last selection, else the active cell.</summary>
        Private Function ClipboardRange() As CellRange
            Return If(GetSelection(SelectionCount - 1), New CellRange(_activeRow, _activeColumn, 1, 1))
        End Function

        ''' <summary>Puts the block's text and a copy of its cells on the clipboard.</summary>
        Public Sub ClipboardCopy()
            Dim s As CellRange = ClipboardRange()
            Dim info As New CellInfoRange() With {.Sheet = Me, .Row = Math.Max(0, s.Row), .Column = Math.Max(0, s.Column)}
            info.RowCount = If(s.Row = -1, RowCount, Math.Min(s.RowCount, RowCount - info.Row))
            info.ColumnCount = If(s.Column = -1, ColumnCount, Math.Min(s.ColumnCount, ColumnCount - info.Column))
            If info.RowCount <= 0 OrElse info.ColumnCount <= 0 Then Return
            ReDim info.Cells(info.RowCount - 1, info.ColumnCount - 1)
            Dim text As New System.Text.StringBuilder()
            For r As Integer = 0 To info.RowCount - 1
                For c As Integer = 0 To info.ColumnCount - 1
                    Dim d As CellData = DataArea.GetCell(info.Row + r, info.Column + c, False)
                    If d IsNot Nothing Then info.Cells(r, c) = d.Copy()
                    text.Append(If(c > 0, vbTab, "")).Append(Cells(info.Row + r, info.Column + c).Text)
                Next
                text.Append(vbCrLf)
            Next
            For Each sp As CellRange In DataArea.Spans
                If sp.Row >= info.Row AndAlso sp.Row < info.Row + info.RowCount AndAlso sp.Column >= info.Column AndAlso sp.Column < info.Column + info.ColumnCount Then
                    info.Spans.Add(New CellRange(sp.Row - info.Row, sp.Column - info.Column, sp.RowCount, sp.ColumnCount))
                End If
            Next
            If s.Column = -1 Then info.Rows = CopyAxis(DataArea.Rows, info.Row, info.RowCount)
            If s.Row = -1 Then info.Columns = CopyAxis(DataArea.Columns, info.Column, info.ColumnCount)
            Dim data As New DataObject()
            data.SetData(DataFormats.UnicodeText, text.ToString())
            data.SetData(info)
            Clipboard.SetDataObject(data, False)
            FarPoint.Win.ClipboardChangeNotifier.NotifyAll()
        End Sub
        Private Shared Function CopyAxis(ByVal axis As Axis, ByVal first As Integer, ByVal count As Integer) As List(Of AxisData)
            Dim items As New List(Of AxisData)
            For i As Integer = first To first + count - 1
                Dim a As AxisData = axis.Item(i, False)
                items.Add(If(a Is Nothing, Nothing, a.Copy()))
            Next
            Return items
        End Function

        ''' <summary>Copies the block, then empties its cells and spans (and the settings of whole rows or columns).</summary>
        Public Sub ClipboardCut()
            Dim s As CellRange = ClipboardRange()
            ClipboardCopy()
            DataArea.Spans.RemoveAll(Function(sp) s.Contains(sp.Row, sp.Column))
            For Each axis As Axis In {If(s.Column = -1, DataArea.Rows, Nothing), If(s.Row = -1, DataArea.Columns, Nothing)}
                If axis Is Nothing Then Continue For
                Dim first As Integer = If(axis Is DataArea.Rows, s.Row, s.Column), count As Integer = If(axis Is DataArea.Rows, s.RowCount, s.ColumnCount)
                For Each i As Integer In New List(Of Integer)(axis.Items.Keys)
                    If first = -1 OrElse (i >= first AndAlso i < first + count) Then axis.Items.Remove(i)
                Next
                axis.Model.Raise()
            Next
            DataArea.Span.Raise()
            ClearRange(s.Row, s.Column, s.RowCount, s.ColumnCount, False)
            OnCellChanged()
        End Sub

        ''' <summary>
        ''' Pastes at the block's first cell: the copied cells (All), their values, their settings
        ''' (Formatting), their formulas and values, or formulas that refer to them (AsLink); the
        ''' clipboard's text when it holds no cells or with AsString.
        ''' </summary>
        Public Sub ClipboardPaste(ByVal options As ClipboardPasteOptions)
            Dim data As IDataObject = Clipboard.GetDataObject()
            If data Is Nothing Then Return
            Dim s As CellRange = ClipboardRange()
            Dim row0 As Integer = Math.Max(0, s.Row), col0 As Integer = Math.Max(0, s.Column)
            Dim info As CellInfoRange = TryCast(data.GetData(GetType(CellInfoRange)), CellInfoRange)
            If info IsNot Nothing Then info = info.Held
            If info Is Nothing OrElse options = ClipboardPasteOptions.AsString Then
                Dim text As String = TryCast(data.GetData(DataFormats.UnicodeText), String)
                If text Is Nothing Then Return
                Dim lines As String() = text.Replace(vbCrLf, vbLf).TrimEnd(ControlChars.Lf).Split(ControlChars.Lf)
                For r As Integer = 0 To Math.Min(lines.Length, RowCount - row0) - 1
                    Dim fields As String() = lines(r).Split(ControlChars.Tab)
                    For c As Integer = 0 To Math.Min(fields.Length, ColumnCount - col0) - 1
                        Dim d As CellData = DataArea.GetCell(row0 + r, col0 + c, True)
                        d.Value = If(fields(c) = "", Nothing, fields(c)) : d.Formula = Nothing
                    Next
                Next
            Else
                For r As Integer = 0 To Math.Min(info.RowCount, RowCount - row0) - 1
                    For c As Integer = 0 To Math.Min(info.ColumnCount, ColumnCount - col0) - 1
                        Dim src As CellData = If(info.Cells(r, c), New CellData())
                        Dim d As CellData = DataArea.GetCell(row0 + r, col0 + c, True)
                        Select Case options
                            Case ClipboardPasteOptions.All
                                DataArea.Cells(New Point(col0 + c, row0 + r)) = src.Copy()
                            Case ClipboardPasteOptions.Values
                                d.Value = src.Value : d.Formula = Nothing
                            Case ClipboardPasteOptions.Formatting
                                d.Style = New StyleInfo(src.Style) : d.StyleName = src.StyleName
                            Case ClipboardPasteOptions.Formulas
                                d.Value = src.Value : d.Formula = src.Formula
                            Case ClipboardPasteOptions.AsLink
                                Dim name As String = info.Sheet.SheetName
                                If Not System.Text.RegularExpressions.Regex.IsMatch(name, "^\w+$") Then name = "'" & name.Replace("'", "''") & "'"
                                d.Value = src.Value
                                d.Formula = If(info.Sheet Is Me, "", name & "!") & "$" & AutoText(HeaderAutoText.Letters, info.Column + c + 1) & "$" & (info.Row + r + 1)
                        End Select
                    Next
                Next
                If options = ClipboardPasteOptions.All Then
                    For Each sp As CellRange In info.Spans
                        DataArea.SetSpan(row0 + sp.Row, col0 + sp.Column, sp.RowCount, sp.ColumnCount)
                    Next
                End If
                If options = ClipboardPasteOptions.All OrElse options = ClipboardPasteOptions.Formatting Then
                    PasteAxis(DataArea.Rows, info.Rows, row0)
                    PasteAxis(DataArea.Columns, info.Columns, col0)
                End If
                DataArea.Style.Raise(SheetStyleModelEventType.CellsChanged)
            End If
            DataArea.Data.Raise()
            OnCellChanged()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
        Private Shared Sub PasteAxis(ByVal axis As Axis, ByVal items As List(Of AxisData), ByVal first As Integer)
            If items Is Nothing Then Return
            For i As Integer = 0 To Math.Min(items.Count, axis.Count - first) - 1
                If items(i) Is Nothing Then axis.Items.Remove(first + i) Else axis.Items(first + i) = items(i).Copy()
            Next
            axis.Model.Raise()
        End Sub
    End Class
End Namespace
