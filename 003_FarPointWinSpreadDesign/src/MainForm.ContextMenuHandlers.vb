' Lets the user change row and column layout in the designer's spreadsheet from the header context
' menu: insert, delete, hide, unhide, and set heights or widths. The visibility of the
' ContextRowHeight item tells the handlers whether the menu was opened on row headers or column
' headers. GetSelectionRowHeight reads the current size from the whole rows or whole columns in
' the selection. SetSelectionRowHeight writes a new size to them, and HideSelection changes their
' visibility. Each change sets the shared isDirty flag so the form can ask to apply or save on
' close.
Imports FarPoint.Win.Spread.UndoRedo
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "ContextMenu event procedures"
    Private Sub ContextPasteAsLink_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextPasteAsLink.Click, MenuEditPasteAsLink.Click
        'paste as links
        PasteWithOptions(ClipboardPasteOptions.AsLink)
    End Sub

    ''' <summary>
    ''' The ContextRowHeight item is visible only when the menu belongs to row headers and
    ''' ContextColumnWidth only when it belongs to column headers. If neither is visible, the click
    ''' does nothing.
    ''' </summary>
    Private Sub ContextInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextInsert.Click
        Dim isRow As Boolean = True
        If ContextRowHeight.Visible = isRow Then
            'insert row
            InsertRows()
        ElseIf ContextColumnWidth.Visible = isRow Then
            'insert column
            InsertColumns()
        End If
    End Sub

    Private Sub ContextDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextDelete.Click
        Dim isRow As Boolean = True
        If ContextRowHeight.Visible = isRow Then
            'delete row
            DeleteRows()
        ElseIf ContextColumnWidth.Visible = isRow Then
            'delete column
            DeleteColumns()
        End If
    End Sub

    ''' <summary>
    ''' Width uses the same dialog and helpers as row height, with isRow False passed instead.
    ''' </summary>
    Private Sub ContextColumnWidth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextColumnWidth.Click
        ChangeColumnWidth()
    End Sub

    Private Sub ChangeColumnWidth()
        Dim val As String
        ' Returns False when the selection holds no whole column, so no dialog appears. Otherwise
        ' val is the shared width, or "" when the selected columns differ.
        Dim worked As Boolean = GetSelectionRowHeight(False, val)
        If worked = True Then
            Dim result As DialogResult
            Dim dlg As Design.RowHeightDlg = New Design.RowHeightDlg()
            ' The same dialog type serves both sizes, so its caption and label are swapped to the
            ' column-width resource strings.
            dlg.Text = rm.GetString("RowHeightDlgB")
            dlg.LabelRowHeight.Text = rm.GetString("LabelRowHeightB")

            dlg.InputRowHeight.Text = val
            result = dlg.ShowDialog(Me)
            If result = DialogResult.OK Then
                val = dlg.InputRowHeight.Text
                ' An empty box leaves every width unchanged, which also covers a mixed selection
                ' the user did not edit.
                If val <> "" Then
                    SetSelectionRowHeight(False, val)
                End If
            End If
            ' Disposed only when the dialog was shown; a selection without whole columns never
            ' creates one.
            dlg.Dispose()
        End If
    End Sub

    Private Sub ContextRowHeight_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextRowHeight.Click
        ChangeRowHeight()
    End Sub

    Private Sub ChangeRowHeight()
        Dim val As String
        Dim worked As Boolean = GetSelectionRowHeight(True, val)
        If worked = True Then
            Dim result As DialogResult
            Dim dlg As Design.RowHeightDlg = New Design.RowHeightDlg()
            dlg.Text = rm.GetString("RowHeightDlg")
            dlg.LabelRowHeight.Text = rm.GetString("LabelRowHeight")

            dlg.InputRowHeight.Text = val
            result = dlg.ShowDialog(Me)
            If result = DialogResult.OK Then
                val = dlg.InputRowHeight.Text
                If val <> "" Then
                    SetSelectionRowHeight(True, val)
                End If
            End If
            dlg.Dispose()
        End If
    End Sub

    Private Sub ContextHide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextHide.Click
        Dim isRow As Boolean = True
        ' The row-versus-column choice comes from the menu's item visibility. hide True with all
        ' False hides the selected whole rows or columns.
        HideSelection(ContextRowHeight.Visible = isRow, True, False)
    End Sub

    Private Sub ContextUnhideLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextUnhideLast.Click
        Dim isRow As Boolean = True
        HideSelection(ContextRowHeight.Visible = isRow, False, False)
    End Sub

    Private Sub ContextUnhideSpecific_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextUnhideSpecific.Click
        Dim isRow As Boolean = True
        ' The menu's visible items decide whether a row number or a column number is asked for.
        UnhideSpecific(ContextRowHeight.Visible = isRow)
    End Sub

    Private Sub ContextUnhideAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextUnhideAll.Click
        Dim isRow As Boolean = True
        HideSelection(ContextRowHeight.Visible = isRow, False, True)
    End Sub

#End Region

    ''' <summary>
    ''' hideRows chooses rows or columns, hide chooses hidden or shown, and all True ignores the
    ''' selection and shows every hidden row or column. A selection counts only if it spans whole
    ''' rows (Column = -1) or whole columns (Row = -1); plain cell ranges are skipped. isDirty is
    ''' set even if no selection qualifies.
    ''' </summary>
    Private Sub HideSelection(ByVal hideRows As Boolean, ByVal hide As Boolean, ByVal all As Boolean)
        Dim isRow As Boolean = True
        Dim i As Integer
        Dim cur As FarPoint.Win.Spread.Model.CellRange
        Dim curCol As Integer
        Dim curRow As Integer
        Dim spres As Integer

        If all = False Then
            spres = SpreadWrapper1.ActiveSheet.SelectionCount
            If spres > 0 Then
                isDirty = True
                For i = 0 To spres - 1
                    cur = SpreadWrapper1.ActiveSheet.GetSelection(i)
                    If cur.Column = -1 And hideRows = isRow Then
                        For curRow = 0 To cur.RowCount - 1
                            ' Example: a selection with Row 3 and RowCount 2 changes rows 3 and 4.
                            SpreadWrapper1.ActiveSheet.Rows(curRow + cur.Row).Visible = Not (hide)
                        Next curRow
                    ElseIf cur.Row = -1 And hideRows = False Then
                        For curCol = 0 To cur.ColumnCount - 1
                            SpreadWrapper1.ActiveSheet.Columns(curCol + cur.Column).Visible = Not (hide)
                        Next curCol
                    End If
                Next i
            End If
        Else
            isDirty = True
            If hideRows = isRow Then
                For i = 0 To SpreadWrapper1.ActiveSheet.RowCount - 1
                    If SpreadWrapper1.ActiveSheet.Rows(i).Visible = False Then
                        SpreadWrapper1.ActiveSheet.Rows(i).Visible = True
                    End If
                Next i
            Else
                For i = 0 To SpreadWrapper1.ActiveSheet.ColumnCount - 1
                    If SpreadWrapper1.ActiveSheet.Columns(i).Visible = False Then
                        SpreadWrapper1.ActiveSheet.Columns(i).Visible = True
                    End If
                Next i
            End If

        End If
    End Sub

    ''' <summary>
    ''' For callers that only need to know whether any whole row or column is selected; the size
    ''' found is discarded.
    ''' </summary>
    Private Function GetSelectionRowHeight(ByVal isRow As Boolean) As Boolean
        Dim val As String
        Return GetSelectionRowHeight(isRow, val)
    End Function

    ''' <summary>
    ''' The first qualifying row height (or column width) becomes value. Any later mismatch turns it
    ''' into "", which then stays "" because no CStr of a size equals "". For example, heights 20,
    ''' 20, 25 give "20", then "20", then "". The result is False, with value Nothing, when there is
    ''' no selection or no selection of the right kind.
    ''' </summary>
    Private Function GetSelectionRowHeight(ByVal isRow As Boolean, ByRef value As String) As Boolean
        Dim isFirst As Boolean = True
        Dim firstFound As Boolean = False
        Dim cur As FarPoint.Win.Spread.Model.CellRange
        Dim i As Integer
        Dim spres As Integer
        Dim colHeight As String
        Dim colWidth As String
        Dim curCol As Integer
        Dim curRow As Integer

        value = Nothing
        spres = SpreadWrapper1.ActiveSheet.SelectionCount
        If spres > 0 Then
            For i = 0 To spres - 1
                cur = SpreadWrapper1.ActiveSheet.GetSelection(i)
                If cur.Column = -1 And isRow = isFirst Then
                    For curRow = 0 To cur.RowCount - 1
                        colHeight = CStr(SpreadWrapper1.ActiveSheet.Rows(curRow + cur.Row).Height)
                        If firstFound = False Then
                            value = colHeight
                            firstFound = True
                        Else
                            If value <> colHeight Then
                                value = ""
                            End If
                        End If
                    Next curRow
                ElseIf cur.Row = -1 And isRow = False Then
                    For curCol = 0 To cur.ColumnCount - 1
                        colWidth = CStr(SpreadWrapper1.ActiveSheet.Columns(curCol + cur.Column).Width)
                        If firstFound = False Then
                            value = colWidth
                            firstFound = True
                        Else
                            If value <> colWidth Then
                                value = ""
                            End If
                        End If
                    Next curCol

                End If
            Next i
        End If

        Return firstFound
    End Function

    ''' <summary>
    ''' Applies the same size to every whole row or whole column in the selection, with the same
    ''' filtering as GetSelectionRowHeight. value is the dialog text, converted with CSng for each
    ''' row or column.
    ''' </summary>
    Private Sub SetSelectionRowHeight(ByVal isRow As Boolean, ByVal value As String)
        Dim isFirst As Boolean = True
        Dim cur As FarPoint.Win.Spread.Model.CellRange
        Dim i As Integer
        Dim spres As Integer
        Dim curCol As Integer
        Dim curRow As Integer

        spres = SpreadWrapper1.ActiveSheet.SelectionCount
        If spres > 0 Then
            isDirty = True
            For i = 0 To spres - 1
                cur = SpreadWrapper1.ActiveSheet.GetSelection(i)
                If cur.Column = -1 And isRow = isFirst Then
                    For curRow = 0 To cur.RowCount - 1
                        SpreadWrapper1.ActiveSheet.Rows(curRow + cur.Row).Height = CSng(value)
                    Next curRow
                ElseIf cur.Row = -1 And isRow = False Then
                    For curCol = 0 To cur.ColumnCount - 1
                        SpreadWrapper1.ActiveSheet.Columns(curCol + cur.Column).Width = CSng(value)
                    Next curCol
                End If
            Next i
        End If
    End Sub
End Class
