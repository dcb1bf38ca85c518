' Stand-in for the spreadsheet control library (written from this repository's callers): loading
' delimited text into a sheet.
Imports System.Collections.Generic
Imports System.IO
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread
    Partial Public Class SheetView
        ''' <summary>
        ''' Replaces the sheet's data with a delimited text file. Rows end at rowDelimiter (any line end
        ''' when it is a line end), fields at columnDelimiter; cellDelimiter quotes a field, doubled inside it
        ''' for itself. A Nothing delimiter splits nothing. With headers, the first lines fill the column header
        ''' rows and the first fields of each line the row header columns. Unformatted, a field that reads as a
        ''' number becomes that number; formatted, every field is taken as the cell's text.
        ''' </summary>
        Public Sub LoadTextFile(ByVal fileName As String, ByVal unformatted As Boolean, ByVal headers As IncludeHeaders, ByVal rowDelimiter As String, ByVal columnDelimiter As String, ByVal cellDelimiter As String)
            Dim text As String = File.ReadAllText(fileName)
            If rowDelimiter = vbCr OrElse rowDelimiter = vbLf OrElse rowDelimiter = vbCrLf Then
                text = text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
                rowDelimiter = vbLf
            End If
            Dim lines As New List(Of List(Of String)), line As New List(Of String), field As New Text.StringBuilder()
            Dim quoted As Boolean, i As Integer
            Dim at = Function(d As String) Not String.IsNullOrEmpty(d) AndAlso String.CompareOrdinal(text, i, d, 0, d.Length) = 0
            Do While i < text.Length
                If at(cellDelimiter) Then
                    i += cellDelimiter.Length
                    If quoted AndAlso at(cellDelimiter) Then
                        field.Append(cellDelimiter) : i += cellDelimiter.Length
                    Else
                        quoted = Not quoted
                    End If
                ElseIf Not quoted AndAlso at(columnDelimiter) Then
                    line.Add(field.ToString()) : field.Clear() : i += columnDelimiter.Length
                ElseIf Not quoted AndAlso at(rowDelimiter) Then
                    line.Add(field.ToString()) : field.Clear() : i += rowDelimiter.Length
                    lines.Add(line) : line = New List(Of String)
                Else
                    field.Append(text(i)) : i += 1
                End If
            Loop
            If field.Length > 0 OrElse line.Count > 0 Then line.Add(field.ToString()) : lines.Add(line)

            Dim headerRows As Integer = If(headers = IncludeHeaders.ColumnHeadersCustomOnly OrElse headers = IncludeHeaders.BothCustomOnly, ColumnHeaderRowCount, 0)
            Dim headerColumns As Integer = If(headers = IncludeHeaders.RowHeadersCustomOnly OrElse headers = IncludeHeaders.BothCustomOnly, RowHeaderColumnCount, 0)
            ClearRange(-1, -1, -1, -1, True)
            Dim width As Integer = 0
            For Each l As List(Of String) In lines
                width = Math.Max(width, l.Count - headerColumns)
            Next
            RowCount = Math.Max(0, lines.Count - headerRows) : ColumnCount = width
            For r As Integer = 0 To lines.Count - 1
                For c As Integer = 0 To lines(r).Count - 1
                    Dim v As String = lines(r)(c), number As Double
                    If r < headerRows Then
                        If c >= headerColumns Then ColumnHeader.Cells(r, c - headerColumns).Text = v
                    ElseIf c < headerColumns Then
                        RowHeader.Cells(r - headerRows, c).Text = v
                    ElseIf unformatted AndAlso Double.TryParse(v, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, number) Then
                        Cells(r - headerRows, c - headerColumns).Value = number
                    ElseIf v <> "" Then
                        Cells(r - headerRows, c - headerColumns).Text = v
                    End If
                Next
            Next
        End Sub
    End Class
End Namespace
