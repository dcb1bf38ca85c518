' Stand-in for the spreadsheet control library (written from this repository's callers): Excel
' (.xls) files, written and read through NPOI: sheet names, cell values, formulas (as their text),
' column widths and row heights (pixels here, characters and points in the file).
Imports System.Collections.Generic
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace FarPoint.Win.Spread
    Partial Public Class FpSpread
        Private Const PixelsPerCharacter As Double = 7, PointsPerPixel As Double = 0.75

        ''' <summary>Whether the file is an Excel workbook in the .xls container (a compound document, by its signature).</summary>
        Public Function IsExcelFile(ByVal fileName As String) As Boolean
            Dim head As Byte() = FileHead(fileName, 8)
            Return head IsNot Nothing AndAlso head.Length = 8 AndAlso BitConverter.ToUInt64(head, 0) = &HE11AB1A1E011CFD0UL
        End Function

        ''' <summary>Writes every sheet to an .xls workbook; False when the file can't be written.</summary>
        Public Function SaveExcel(ByVal fileName As String) As Boolean
            Dim book As New HSSFWorkbook()
            ' This date format is the only cell style written, while the library's SaveExcel also
            ' writes cell formatting such as fonts, colours and borders.
            Dim dateStyle As ICellStyle = book.CreateCellStyle()
            dateStyle.DataFormat = book.CreateDataFormat().GetFormat("yyyy-mm-dd hh:mm:ss")
            For Each s As SheetView In _sheets
                Dim name As String = WorkbookUtil.CreateSafeSheetName(s.SheetName)
                If book.GetSheet(name) IsNot Nothing Then name = WorkbookUtil.CreateSafeSheetName(name & " " & book.NumberOfSheets)
                Dim sheet As ISheet = book.CreateSheet(name)
                sheet.DefaultRowHeightInPoints = CSng(s.DataArea.Rows.DefaultSize * PointsPerPixel)
                For Each kv As KeyValuePair(Of Point, CellData) In s.DataArea.Cells
                    Dim d As CellData = kv.Value
                    If d.Value Is Nothing AndAlso String.IsNullOrEmpty(d.Formula) Then Continue For
                    Dim cell As ICell = If(sheet.GetRow(kv.Key.Y), sheet.CreateRow(kv.Key.Y)).CreateCell(kv.Key.X)
                    If Not String.IsNullOrEmpty(d.Formula) Then
                        ' A formula Excel can't read is kept as its text.
                        Try
                            cell.SetCellFormula(d.Formula)
                        Catch ex As NPOI.SS.Formula.FormulaParseException
                            cell.SetCellValue("=" & d.Formula)
                        End Try
                    ElseIf TypeOf d.Value Is Boolean Then
                        cell.SetCellValue(CBool(d.Value))
                    ElseIf TypeOf d.Value Is Date Then
                        cell.SetCellValue(CDate(d.Value)) : cell.CellStyle = dateStyle
                    ElseIf TypeOf d.Value Is String OrElse Not IsNumeric(d.Value) Then
                        cell.SetCellValue(Convert.ToString(d.Value))
                    Else
                        cell.SetCellValue(CDbl(d.Value))
                    End If
                Next
                For Each kv As KeyValuePair(Of Integer, AxisData) In s.DataArea.Columns.Items
                    If kv.Value.Size >= 0 Then sheet.SetColumnWidth(kv.Key, CInt(Math.Round(kv.Value.Size * 256 / PixelsPerCharacter)))
                Next
                For Each kv As KeyValuePair(Of Integer, AxisData) In s.DataArea.Rows.Items
                    If kv.Value.Size < 0 Then Continue For
                    Dim row As IRow = If(sheet.GetRow(kv.Key), sheet.CreateRow(kv.Key))
                    row.HeightInPoints = CSng(kv.Value.Size * PointsPerPixel)
                Next
            Next
            If _sheets.Count > 0 AndAlso ActiveSheetIndex >= 0 Then book.SetActiveSheet(ActiveSheetIndex) : book.SetSelectedTab(ActiveSheetIndex)
            Try
                Using fs As New FileStream(fileName, FileMode.Create)
                    book.Write(fs)
                End Using
                Return True
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return False
            End Try
        End Function

        ''' <summary>Replaces the sheets with those of an .xls workbook; False, with the control unchanged, when the file is not one.</summary>
        Public Function OpenExcel(ByVal fileName As String) As Boolean
            Dim book As HSSFWorkbook
            Try
                Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                    book = New HSSFWorkbook(fs)
                End Using
            Catch ex As Exception
                Return False
            End Try
            Dim sheets As New List(Of SheetView)
            For i As Integer = 0 To book.NumberOfSheets - 1
                Dim sheet As ISheet = book.GetSheetAt(i)
                Dim s As New SheetView() With {.SheetName = sheet.SheetName}
                s.DataArea.Rows.DefaultSize = CSng(Math.Round(sheet.DefaultRowHeightInPoints / PointsPerPixel))
                Dim rowCount As Integer = s.RowCount, columnCount As Integer = s.ColumnCount
                For Each row As IRow In sheet
                    rowCount = Math.Max(rowCount, row.RowNum + 1)
                    If row.Height <> sheet.DefaultRowHeight Then s.Rows(row.RowNum).Height = CSng(Math.Round(row.HeightInPoints / PointsPerPixel))
                    For Each cell As ICell In row
                        columnCount = Math.Max(columnCount, cell.ColumnIndex + 1)
                        Dim target As Cell = s.Cells(row.RowNum, cell.ColumnIndex)
                        ' Only the cell's content is read here, while the library's OpenExcel also
                        ' imports cell formatting.
                        Select Case cell.CellType
                            Case NPOI.SS.UserModel.CellType.Formula : target.Formula = cell.CellFormula
                            Case NPOI.SS.UserModel.CellType.Boolean : target.Value = cell.BooleanCellValue
                            Case NPOI.SS.UserModel.CellType.String : target.Value = cell.StringCellValue
                            Case NPOI.SS.UserModel.CellType.Numeric : target.Value = If(DateUtil.IsCellDateFormatted(cell), CObj(cell.DateCellValue), cell.NumericCellValue)
                        End Select
                    Next
                Next
                s.RowCount = rowCount : s.ColumnCount = columnCount
                For c As Integer = 0 To columnCount - 1
                    Dim w As Integer = sheet.GetColumnWidth(c)
                    If w <> sheet.DefaultColumnWidth * 256 Then s.Columns(c).Width = CSng(Math.Round(w * PixelsPerCharacter / 256))
                Next
                sheets.Add(s)
            Next
            _sheets.Clear()
            _sheets.AddRange(sheets.ToArray())
            If sheets.Count > 0 Then ActiveSheetIndex = book.ActiveSheetIndex
            Invalidate()
            Return True
        End Function
    End Class
End Namespace
