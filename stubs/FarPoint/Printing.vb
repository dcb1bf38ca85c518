' Stand-in for the spreadsheet control library (written from this repository's callers): printing.
' A sheet's pages are laid out and drawn by a PrintDocument as the sheet's PrintInfo says; a preview
' draws them into pictures itself, so it needs no printer.
Imports System.Collections.Generic
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread
    Partial Public Class FpSpread
        Private preview As PrintPreviewDialog

        ''' <summary>
        ''' Prints a sheet (-1: every sheet) or, with its PrintInfo.Preview, shows its pages in a print
        ''' preview window. PrintMessageBox is raised before (BeginPrinting True) and after (False).
        ''' A printer that can't be had is reported in a message box.
        ''' </summary>
        Public Sub PrintSheet(ByVal sheetIndex As Integer)
            Dim list As New List(Of SheetView)
            If sheetIndex < 0 Then list.AddRange(_sheets) Else list.Add(_sheets(sheetIndex))
            Dim info As PrintInfo = list(0).PrintInfo
            Dim doc As New SheetPrintDocument(Me, list)
            OnPrintMessageBox(New PrintMessageBoxEventArgs(True))
            Try
                If info.Preview Then
                    If preview IsNot Nothing Then preview.Close()
                    Dim dlg As New SheetPreviewDialog(doc)
                    AddHandler dlg.FormClosed, Sub() If preview Is dlg Then preview = Nothing
                    preview = dlg
                    dlg.Show(FindForm())
                    Return
                End If
                If info.Printer <> "" AndAlso PrinterSettings.InstalledPrinters.Count > 0 Then doc.PrinterSettings.PrinterName = info.Printer
                If info.ShowPrintDialog Then
                    Using d As New PrintDialog() With {.Document = doc}
                        If d.ShowDialog() <> DialogResult.OK Then Return
                    End Using
                End If
                doc.Print()
            Catch ex As InvalidPrinterException ' no printer to print on: the user is told, the program goes on
                MessageBox.Show(FindForm(), ex.Message, doc.DocumentName)
            Finally
                OnPrintMessageBox(New PrintMessageBoxEventArgs(False))
            End Try
        End Sub

        ''' <summary>The print preview window while it is open, else Nothing.</summary>
        Public Function GetPrintPreview() As PrintPreviewDialog
            Return preview
        End Function
    End Class

    ''' <summary>The pages of sheets: laid out on the first PrintPage, each PrintPage draws the next one.</summary>
    Friend Class SheetPrintDocument
        Inherits PrintDocument
        Private Class SheetPage
            Public Sheet As SheetView
            Public Rows, Columns As List(Of Integer)
        End Class
        Private ReadOnly spread As FpSpread
        Private ReadOnly sheets As List(Of SheetView)
        Private ReadOnly pages As New List(Of SheetPage)
        Private ReadOnly landscape As Boolean
        Private nextPage As Integer

        Public Sub New(ByVal spread As FpSpread, ByVal sheets As List(Of SheetView))
            Me.spread = spread : Me.sheets = sheets
            Dim info As PrintInfo = sheets(0).PrintInfo
            DocumentName = If(String.IsNullOrEmpty(info.JobName), sheets(0).SheetName, info.JobName)
            landscape = info.Orientation = PrintOrientation.Landscape
        End Sub

        ''' <summary>Draws every page into a picture (at 100 dots an inch, Letter size), as a preview shows them.</summary>
        Friend Function RenderPages() As List(Of Image)
            ' A preview page is always Letter size at 100 dots an inch in this stub, whatever
            ' paper the printer holds, unlike a PrintPreviewDialog showing a PrintDocument, which
            ' takes the page size from the printer's page settings.
            Dim size As New Size(850, 1100)
            If landscape Then size = New Size(size.Height, size.Width)
            Dim images As New List(Of Image)
            OnBeginPrint(New PrintEventArgs())
            Do
                Dim img As New Bitmap(size.Width, size.Height)
                img.SetResolution(100, 100)
                images.Add(img)
                Dim e As New PrintPageEventArgs(Graphics.FromImage(img), New Rectangle(Point.Empty, size), New Rectangle(Point.Empty, size), DefaultPageSettings)
                e.Graphics.Clear(Color.White)
                OnPrintPage(e)
                e.Graphics.Dispose()
                If Not e.HasMorePages Then Exit Do
            Loop
            OnEndPrint(New PrintEventArgs())
            Return images
        End Function

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            pages.Clear() : nextPage = 0
            MyBase.OnBeginPrint(e)
        End Sub
        Protected Overrides Sub OnQueryPageSettings(ByVal e As QueryPageSettingsEventArgs)
            e.PageSettings.Landscape = landscape
            MyBase.OnQueryPageSettings(e)
        End Sub
        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            If nextPage = 0 Then Layout(e.PageBounds.Size)
            If nextPage < pages.Count Then DrawPage(e.Graphics, pages(nextPage), e.PageBounds.Size)
            nextPage += 1
            e.HasMorePages = nextPage < pages.Count
        End Sub

        ' ---- layout (sizes in hundredths of an inch on the page, in pixels on the sheet)
        Private Shared Function Scale(ByVal info As PrintInfo) As Single
            Return 100.0F / 96 * info.ZoomFactor
        End Function
        ''' <summary>The pages of each sheet in its page order, limited to its print type's cells or pages.</summary>
        Private Sub Layout(ByVal pageSize As Size)
            For Each sheet As SheetView In sheets
                Dim info As PrintInfo = sheet.PrintInfo, m As PrintMargin = info.Margin
                Dim rowGroups As List(Of List(Of Integer)) = Breaks(sheet, True, (pageSize.Height - m.Top - m.Bottom) / Scale(info) - HeaderExtent(sheet, True))
                Dim colGroups As List(Of List(Of Integer)) = Breaks(sheet, False, (pageSize.Width - m.Left - m.Right) / Scale(info) - HeaderExtent(sheet, False))
                Dim own As New List(Of SheetPage)
                For Each outer As List(Of Integer) In If(info.PageOrder = PrintPageOrder.OverThenDown, rowGroups, colGroups)
                    For Each inner As List(Of Integer) In If(info.PageOrder = PrintPageOrder.OverThenDown, colGroups, rowGroups)
                        Dim across As Boolean = info.PageOrder = PrintPageOrder.OverThenDown
                        own.Add(New SheetPage() With {.Sheet = sheet, .Rows = If(across, outer, inner), .Columns = If(across, inner, outer)})
                    Next
                Next
                If info.PrintType = PrintType.CurrentPage Then
                    own = own.FindAll(Function(p) p.Rows.Contains(sheet.ActiveRowIndex) AndAlso p.Columns.Contains(sheet.ActiveColumnIndex))
                ElseIf info.PrintType = PrintType.PageRange Then
                    Dim first As Integer = Math.Max(1, info.PageStart), last As Integer = If(info.PageEnd < 0, own.Count, Math.Min(info.PageEnd, own.Count))
                    own = own.GetRange(Math.Min(first, last + 1) - 1, Math.Max(0, last - first + 1))
                End If
                pages.AddRange(own)
            Next
        End Sub
        ''' <summary>The printed rows (columns) split into runs that fit the extent; UseMax stops at the last one in use.</summary>
        Private Shared Function Breaks(ByVal sheet As SheetView, ByVal byRows As Boolean, ByVal extent As Single) As List(Of List(Of Integer))
            Dim info As PrintInfo = sheet.PrintInfo
            Dim axis As Axis = If(byRows, sheet.DataArea.Rows, sheet.DataArea.Columns)
            Dim first As Integer = -1, last As Integer = -1
            If info.PrintType = PrintType.CellRange Then
                first = If(byRows, info.RowStart, info.ColStart) : last = If(byRows, info.RowEnd, info.ColEnd)
            End If
            If last < 0 Then
                Dim flags As NonEmptyItemFlag = NonEmptyItemFlag.Data Or NonEmptyItemFlag.Style
                last = If(Not info.UseMax, axis.Count - 1, Math.Max(0, If(byRows, sheet.GetLastNonEmptyRow(flags), sheet.GetLastNonEmptyColumn(flags))))
            End If
            Dim groups As New List(Of List(Of Integer)), used As Single = 0
            For i As Integer = Math.Max(0, first) To Math.Min(last, axis.Count - 1)
                If Not axis.Visible(i) Then Continue For
                Dim size As Single = ItemSize(sheet, byRows, i)
                If groups.Count = 0 OrElse (used + size > extent AndAlso groups(groups.Count - 1).Count > 0) Then
                    groups.Add(New List(Of Integer)) : used = 0
                End If
                groups(groups.Count - 1).Add(i) : used += size
            Next
            If groups.Count = 0 Then groups.Add(New List(Of Integer))
            Return groups
        End Function
        Private Shared Function ItemSize(ByVal sheet As SheetView, ByVal byRows As Boolean, ByVal i As Integer) As Single
            If byRows Then Return If(sheet.PrintInfo.BestFitRows, sheet.GetPreferredRowHeight(i), sheet.DataArea.Rows.Size(i))
            Return If(sheet.PrintInfo.BestFitCols, sheet.GetPreferredColumnWidth(i), sheet.DataArea.Columns.Size(i))
        End Function
        ''' <summary>The printed header rows (byRows: of the column header) or columns (of the row header).</summary>
        Private Shared Function HeaderItems(ByVal sheet As SheetView, ByVal byRows As Boolean) As List(Of Integer)
            Dim items As New List(Of Integer)
            Dim shown As Boolean = If(byRows, sheet.PrintInfo.ShowColumnHeaders AndAlso sheet.ColumnHeaderVisible, sheet.PrintInfo.ShowRowHeaders AndAlso sheet.RowHeaderVisible)
            Dim axis As Axis = If(byRows, sheet.ColumnHeaderArea.Rows, sheet.RowHeaderArea.Columns)
            For i As Integer = 0 To If(shown, axis.Count, 0) - 1
                If axis.Visible(i) Then items.Add(i)
            Next
            Return items
        End Function
        Private Shared Function HeaderExtent(ByVal sheet As SheetView, ByVal byRows As Boolean) As Single
            Dim axis As Axis = If(byRows, sheet.ColumnHeaderArea.Rows, sheet.RowHeaderArea.Columns)
            Dim sum As Single = 0
            For Each i As Integer In HeaderItems(sheet, byRows)
                sum += axis.Size(i)
            Next
            Return sum
        End Function

        ' ---- drawing
        Private Sub DrawPage(ByVal g As Graphics, ByVal p As SheetPage, ByVal pageSize As Size)
            Dim sheet As SheetView = p.Sheet, info As PrintInfo = sheet.PrintInfo, m As PrintMargin = info.Margin
            Dim number As Integer = pages.IndexOf(p) + info.FirstPageNumber
            Dim width As Single = pageSize.Width - m.Left - m.Right
            DrawHeaderFooter(g, info.Header, number, New RectangleF(m.Left, m.Header, width, 0), False)
            DrawHeaderFooter(g, info.Footer, number, New RectangleF(m.Left, pageSize.Height - m.Footer, width, 0), True)
            Dim state As Drawing2D.GraphicsState = g.Save()
            g.TranslateTransform(m.Left, m.Top) : g.ScaleTransform(Scale(info), Scale(info))
            Dim headRows As List(Of Integer) = HeaderItems(sheet, True), headCols As List(Of Integer) = HeaderItems(sheet, False)
            Dim x0 As Single = HeaderExtent(sheet, False), y0 As Single = HeaderExtent(sheet, True)
            Dim xs As New List(Of Single), ys As New List(Of Single)
            Dim x As Single = x0, y As Single = y0
            For Each c As Integer In p.Columns
                xs.Add(x) : x += ItemSize(sheet, False, c)
            Next
            xs.Add(x)
            For Each r As Integer In p.Rows
                ys.Add(y) : y += ItemSize(sheet, True, r)
            Next
            ys.Add(y)
            Dim headBack As Color = If(info.ShowShadows, SystemColors.Control, Color.White), frame As New Pen(Color.Gray, 0)
            Dim hy As Single = 0
            For Each hr As Integer In headRows
                Dim h As Single = sheet.ColumnHeaderArea.Rows.Size(hr)
                For j As Integer = 0 To p.Columns.Count - 1
                    DrawCell(g, New RectangleF(xs(j), hy, xs(j + 1) - xs(j), h), sheet.GetColumnLabel(hr, p.Columns(j)), spread.Font, headBack, Color.Black, StringAlignment.Center, StringAlignment.Center, frame)
                Next
                If headCols.Count > 0 Then DrawCell(g, New RectangleF(0, hy, x0, h), "", spread.Font, headBack, Color.Black, StringAlignment.Near, StringAlignment.Near, frame)
                hy += h
            Next
            Dim hx As Single = 0
            For Each hc As Integer In headCols
                Dim w As Single = sheet.RowHeaderArea.Columns.Size(hc)
                For i As Integer = 0 To p.Rows.Count - 1
                    DrawCell(g, New RectangleF(hx, ys(i), w, ys(i + 1) - ys(i)), sheet.GetRowLabel(p.Rows(i), hc), spread.Font, headBack, Color.Black, StringAlignment.Center, StringAlignment.Center, frame)
                Next
                hx += w
            Next
            Dim gridH As GridLine = sheet.HorizontalGridLine, gridV As GridLine = sheet.VerticalGridLine
            Dim penH As New Pen(gridH.Color, 0), penV As New Pen(gridV.Color, 0)
            For i As Integer = 0 To p.Rows.Count - 1
                For j As Integer = 0 To p.Columns.Count - 1
                    Dim r As Integer = p.Rows(i), c As Integer = p.Columns(j)
                    Dim span As CellRange = sheet.DataArea.Spans.Find(Function(s) s.Contains(r, c))
                    If span IsNot Nothing AndAlso (span.Row <> r OrElse span.Column <> c) Then Continue For
                    Dim i2 As Integer = i, j2 As Integer = j
                    If span IsNot Nothing Then
                        Do While i2 + 1 < p.Rows.Count AndAlso p.Rows(i2 + 1) < r + span.RowCount : i2 += 1 : Loop
                        Do While j2 + 1 < p.Columns.Count AndAlso p.Columns(j2 + 1) < c + span.ColumnCount : j2 += 1 : Loop
                    End If
                    Dim rect As New RectangleF(xs(j), ys(i), xs(j2 + 1) - xs(j), ys(i2 + 1) - ys(i))
                    Dim st As StyleInfo = sheet.GetStyle(r, c)
                    Dim value As Object = sheet.GetValue(r, c)
                    Dim h As StringAlignment = If(st.HorizontalAlignment = CellHorizontalAlignment.General, If(TypeOf value Is String OrElse Not IsNumeric(value), StringAlignment.Near, StringAlignment.Far), CType(st.HorizontalAlignment - 1, StringAlignment))
                    Dim v As StringAlignment = If(st.VerticalAlignment = CellVerticalAlignment.General, StringAlignment.Center, CType(st.VerticalAlignment - 1, StringAlignment))
                    ' Each cell prints as its text on one unwrapped line in this stub, while the
                    ' library draws a cell through its cell type's renderer, so check boxes,
                    ' buttons and pictures print as such.
                    DrawCell(g, rect, sheet.Cells(r, c).Text, If(st.Font, spread.Font), If(info.ShowColor, st.BackColor, Color.Empty),
                             If(info.ShowColor AndAlso Not st.ForeColor.IsEmpty, st.ForeColor, Color.Black), h, v, Nothing)
                    If info.ShowGrid Then
                        If gridH.Type <> GridLineType.None Then g.DrawLine(penH, rect.Left, rect.Bottom, rect.Right, rect.Bottom)
                        If gridV.Type <> GridLineType.None Then g.DrawLine(penV, rect.Right, rect.Top, rect.Right, rect.Bottom)
                    End If
                    Dim b As ComplexBorder = TryCast(st.Border, ComplexBorder)
                    If b IsNot Nothing Then
                        DrawSide(g, b.Left, rect.Left, rect.Top, rect.Left, rect.Bottom) : DrawSide(g, b.Top, rect.Left, rect.Top, rect.Right, rect.Top)
                        DrawSide(g, b.Right, rect.Right, rect.Top, rect.Right, rect.Bottom) : DrawSide(g, b.Bottom, rect.Left, rect.Bottom, rect.Right, rect.Bottom)
                    End If
                Next
            Next
            If info.ShowBorder Then g.DrawRectangle(Pens.Black, 0, 0, x, y)
            penH.Dispose() : penV.Dispose() : frame.Dispose()
            g.Restore(state)
        End Sub
        Private Shared Sub DrawCell(ByVal g As Graphics, ByVal rect As RectangleF, ByVal text As String, ByVal font As Font, ByVal back As Color, ByVal fore As Color, ByVal h As StringAlignment, ByVal v As StringAlignment, ByVal frame As Pen)
            If Not back.IsEmpty Then
                Using b As New SolidBrush(back)
                    g.FillRectangle(b, rect)
                End Using
            End If
            If frame IsNot Nothing Then g.DrawRectangle(frame, rect.X, rect.Y, rect.Width, rect.Height)
            If text = "" Then Return
            Using b As New SolidBrush(fore), f As New StringFormat(StringFormatFlags.NoWrap) With {.Alignment = h, .LineAlignment = v, .Trimming = StringTrimming.None}
                g.DrawString(text, font, b, RectangleF.Inflate(rect, -2, 0), f)
            End Using
        End Sub
        Private Shared Sub DrawSide(ByVal g As Graphics, ByVal side As ComplexBorderSide, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
            If side Is Nothing OrElse side.Style = ComplexBorderSideStyle.None Then Return
            ' Dashed and dotted side styles print as solid lines one or two units wide in this
            ' stub, while the library draws each style with its own dash pattern.
            Using pen As New Pen(side.Color, If(side.Style >= ComplexBorderSideStyle.MediumDashDotDot, 2, 1))
                g.DrawLine(pen, x1, y1, x2, y2)
            End Using
        End Sub
        ''' <summary>
        ''' Header or footer text: /n starts a new line, /l /c /r align what follows left, centre or right,
        ''' /p and /pc give the page number and count, // a slash; font codes are left out.
        ''' A footer's last line ends at the rectangle's top, a header's first line starts there.
        ''' </summary>
        Private Sub DrawHeaderFooter(ByVal g As Graphics, ByVal text As String, ByVal number As Integer, ByVal at As RectangleF, ByVal upward As Boolean)
            If String.IsNullOrEmpty(text) Then Return
            ' Font codes are stripped here, so every header and footer line prints in the
            ' control's font, while the library applies such a code to the text that follows it.
            Dim lines As String() = Regex.Replace(text, "/f[nz]""[^""]*""|/f[biuk][01]", "").Split(New String() {"/n"}, StringSplitOptions.None)
            Dim lineHeight As Single = spread.Font.GetHeight(g)
            For i As Integer = 0 To lines.Length - 1
                Dim parts() As String = {"", "", ""}, align As Integer = 0
                For Each token As String In Regex.Split(lines(i), "(//|/pc|/p|/l|/c|/r)")
                    Select Case token
                        Case "/l", "/c", "/r" : align = "/l/c/r".IndexOf(token) \ 2
                        Case "/p" : parts(align) &= number
                        Case "/pc" : parts(align) &= pages.Count
                        Case "//" : parts(align) &= "/"
                        Case Else : parts(align) &= token
                    End Select
                Next
                Dim y As Single = If(upward, at.Y - (lines.Length - i) * lineHeight, at.Y + i * lineHeight)
                For a As Integer = 0 To 2
                    Using f As New StringFormat(StringFormatFlags.NoWrap) With {.Alignment = CType(a, StringAlignment)}
                        g.DrawString(parts(a), spread.Font, Brushes.Black, New RectangleF(at.X, y, at.Width, lineHeight), f)
                    End Using
                Next
            Next
        End Sub
    End Class

    ''' <summary>A print preview window that shows the pages drawn beforehand (no printer is asked).</summary>
    Friend Class SheetPreviewDialog
        Inherits PrintPreviewDialog
        Private ReadOnly pages As List(Of Image)
        Public Sub New(ByVal doc As SheetPrintDocument)
            pages = doc.RenderPages()
            Document = doc
            Text = "Print Preview - " & doc.DocumentName
            ClientSize = New Size(700, 760)
            ' The toolbar's zoom and page buttons still act on this hidden control, so they change
            ' nothing that is shown, while a PrintPreviewDialog normally shows its document in
            ' that control.
            PrintPreviewControl.Visible = False
            Dim view As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = SystemColors.AppWorkspace}
            For Each img As Image In pages
                view.Controls.Add(New PictureBox() With {.Image = img, .Size = New Size(img.Width * 3 \ 4, img.Height * 3 \ 4), .SizeMode = PictureBoxSizeMode.Zoom, .Margin = New Padding(12)})
            Next
            Controls.Add(view)
            view.BringToFront()
        End Sub
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then pages.ForEach(Sub(img) img.Dispose())
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
