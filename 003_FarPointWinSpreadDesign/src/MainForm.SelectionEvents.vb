' Keeps the designer's property grid, status bar, toolbar alignment and span buttons, and context
' and Edit menus in step with what the user clicks or selects in SpreadWrapper1, and runs the
' sheet, file and clipboard menu commands. Clicks and cell entry go through ChangeSelectedCell,
' which sets the button states and calls ChangeSelectedObject to choose the selected-object index
' and status text. Selection-change events pass through VerifyLargeSelection, then SelectionChange
' for the coordinate text and SelectionChangedUpdate, which loads Cell, Column or Row objects into
' propGrid.SelectedObjects. Throughout, -1 as a row or column index or count means the whole
' dimension, so a range with both counts -1 is the whole sheet. Holding Ctrl or Shift appends to
' the grid's current objects, but only when they are the same kind as the new ones; sheet, cut,
' clear and paste commands set isDirty.
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports FarPoint.SpreadWrapper
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The loop enables every toolbar button, except that the button tagged "tbApply" is disabled
    ''' when StandAlone is true. The header flags then pick the target: both flags mean the corner
    ''' header (sheet), one flag means a whole column or row, and neither means a single cell.
    ''' </summary>
    Private Sub SpreadWrapper1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles SpreadWrapper1.CellClick
        Dim i As Integer

        For i = 0 To toolBar.Buttons.Count - 1
            If StandAlone And toolBar.Buttons(i).Tag = "tbApply" Then
                toolBar.Buttons(i).Enabled = False
            Else
                toolBar.Buttons(i).Enabled = True
            End If
        Next i

        If e.ColumnHeader And e.RowHeader Then
            ChangeSelectedCell(-1, -1)
        ElseIf e.ColumnHeader Then
            ChangeSelectedCell(-1, e.Column)
        ElseIf e.RowHeader Then
            ChangeSelectedCell(e.Row, -1)
        Else
            ' A right-click on a cell outside the current selection makes that cell active and
            ' adds a one-cell selection for it. A right-click inside an existing selection leaves
            ' a multi-cell selection as it is, so the context menu acts on all of it.
            If e.Button = Windows.Forms.MouseButtons.Right AndAlso Not SpreadWrapper1.ActiveSheet.Models.Selection.IsSelected(e.Row, e.Column) Then
                SpreadWrapper1.ActiveSheet.SetActiveCell(e.Row, e.Column)
                SpreadWrapper1.ActiveSheet.AddSelection(e.Row, e.Column, 1, 1)
            End If

            ' For combo box, check box, multi-option, slider and button cells, setting e.Cancel
            ' cancels the control's default processing of the click. The cell is then made active
            ' and its one-cell selection pushed to the property grid here.
            If TypeOf SpreadWrapper1.ActiveSheet.Cells(e.Row, e.Column).CellType Is ComboBoxCellType Or TypeOf SpreadWrapper1.ActiveSheet.Cells(e.Row, e.Column).CellType Is CheckBoxCellType Or TypeOf SpreadWrapper1.ActiveSheet.Cells(e.Row, e.Column).CellType Is MultiOptionCellType Or TypeOf SpreadWrapper1.ActiveSheet.Cells(e.Row, e.Column).CellType Is SliderCellType Or TypeOf SpreadWrapper1.ActiveSheet.Cells(e.Row, e.Column).CellType Is ButtonCellType Then
                e.Cancel = True
                SpreadWrapper1.ActiveSheet.SetActiveCell(e.Row, e.Column)
                ChangeSelectedCell(e.Row, e.Column)
                SelectionChangedUpdate(e.Row, 1, e.Column, 1)
            End If
            ' Runs for every plain cell click, including after the special-cell branch above,
            ' where it repeats the same update.
            ChangeSelectedCell(e.Row, e.Column)
        End If

        ' On right-click, sets which context items are visible. The corner and plain cells hide
        ' the insert, delete, size and hide group. A column header shows column width but not row
        ' height, and a row header shows the reverse. SpreadContextMenu_Popup later reads
        ' ContextRowHeight.Visible to decide whether to look for hidden rows or hidden columns.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If e.ColumnHeader = True And e.RowHeader = True Then
                ContextSeparator2.Visible = False
                ContextInsert.Visible = False
                ContextDelete.Visible = False
                ContextColumnWidth.Visible = False
                ContextRowHeight.Visible = False
                ContextHide.Visible = False
                ContextUnHide.Visible = False
            ElseIf e.ColumnHeader = True Then
                ContextSeparator2.Visible = True
                ContextInsert.Visible = True
                ContextDelete.Visible = True
                ContextColumnWidth.Visible = True
                ContextRowHeight.Visible = False
                ContextHide.Visible = True
                ContextUnHide.Visible = True
                ' If the right-clicked column is not already selected, the selection is replaced
                ' by that whole column (row -1, row count -1), with the active cell at row 0. A
                ' column that is already selected keeps any wider column selection intact.
                If Not SpreadWrapper1.ActiveSheet.Models.Selection.IsSelected(-1, e.Column) Then
                    SpreadWrapper1.ActiveSheet.ClearSelection()
                    SpreadWrapper1.ActiveSheet.SetActiveCell(0, e.Column)
                    SpreadWrapper1.ActiveSheet.AddSelection(-1, e.Column, -1, 1)
                End If
            ElseIf e.RowHeader = True Then
                ContextSeparator2.Visible = True
                ContextInsert.Visible = True
                ContextDelete.Visible = True
                ContextColumnWidth.Visible = False
                ContextRowHeight.Visible = True
                ContextHide.Visible = True
                ContextUnHide.Visible = True
                ' Same rule for rows: an unselected row replaces the selection with that whole row
                ' (column -1, column count -1), with the active cell at column 0.
                If Not SpreadWrapper1.ActiveSheet.Models.Selection.IsSelected(e.Row, -1) Then
                    SpreadWrapper1.ActiveSheet.ClearSelection()
                    SpreadWrapper1.ActiveSheet.SetActiveCell(e.Row, 0)
                    SpreadWrapper1.ActiveSheet.AddSelection(e.Row, -1, 1, -1)
                End If
            Else
                ContextSeparator2.Visible = False
                ContextInsert.Visible = False
                ContextDelete.Visible = False
                ContextColumnWidth.Visible = False
                ContextRowHeight.Visible = False
                ContextHide.Visible = False
                ContextUnHide.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the active cell moves to a real cell, this shows that single cell in the grid. It skips
    ''' that step when the first selection range is a whole row or column, so moving inside a header
    ''' selection does not replace the Row or Column objects with one Cell. Only range index 0 is
    ''' checked.
    ''' </summary>
    Private Sub SpreadWrapper1_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles SpreadWrapper1.EnterCell
        Dim IsRange As Boolean = False

        If e.Column <> -1 And e.Row <> -1 Then
            If SpreadWrapper1.ActiveSheet.SelectionCount > 0 Then
                Dim TempRange As FarPoint.Win.Spread.Model.CellRange
                TempRange = SpreadWrapper1.ActiveSheet.GetSelection(0)
                If TempRange.Column = -1 Or TempRange.Row = -1 Then
                    IsRange = True
                End If
            End If

            If IsRange = False Then
                ChangeSelectedCell(e.Row, e.Column)
                SelectionChangedUpdate(e.Row, 1, e.Column, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' -1 for both arguments means the sheet, -1 for the column means a row, and -1 for the row
    ''' means a column. Alignment is read from the sheet's default style, the row, the column or the
    ''' cell to match. Exactly one of Left, Center or Right is pushed when the alignment equals that
    ''' value, and any other value leaves all three up. tbImage is disabled on every call.
    ''' </summary>
    Private Sub ChangeSelectedCell(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer)
        Dim HorizAlign As CellHorizontalAlignment
        Dim Span As Boolean = False

        tbImage.Enabled = False

        If ColumnIndex = -1 And RowIndex = -1 Then
            HorizAlign = SpreadWrapper1.ActiveSheet.DefaultStyle.HorizontalAlignment
            ' For rows, columns and cells, ChangeSelectedObject only sets the selector index, so
            ' the status text is set here. The grid's objects come from SelectionChangedUpdate
            ' instead.
            ChangeSelectedObject(SelectedItem.Sheet)
        ElseIf ColumnIndex = -1 Then
            HorizAlign = SpreadWrapper1.ActiveSheet.Rows(RowIndex).HorizontalAlignment
            ChangeSelectedObject(SelectedItem.SelectedItem, SpreadWrapper1.ActiveSheet.Rows(RowIndex))
            statusBar.Panels(0).Text = "Row"
        ElseIf RowIndex = -1 Then
            HorizAlign = SpreadWrapper1.ActiveSheet.Columns(ColumnIndex).HorizontalAlignment
            ChangeSelectedObject(SelectedItem.SelectedItem, SpreadWrapper1.ActiveSheet.Columns(ColumnIndex))
            statusBar.Panels(0).Text = "Column"
        Else
            ' tbSpan shows pushed when the cell spans more than one column or more than one row,
            ' for example a cell with ColumnSpan 2 and RowSpan 1.
            If SpreadWrapper1.ActiveSheet.Cells(RowIndex, ColumnIndex).ColumnSpan > 1 Or SpreadWrapper1.ActiveSheet.Cells(RowIndex, ColumnIndex).RowSpan > 1 Then
                Span = True
            End If
            HorizAlign = SpreadWrapper1.ActiveSheet.Cells(RowIndex, ColumnIndex).HorizontalAlignment
            ChangeSelectedObject(SelectedItem.SelectedItem, SpreadWrapper1.ActiveSheet.Cells(RowIndex, ColumnIndex))
            statusBar.Panels(0).Text = "Cells"
        End If

        If Span = True Then
            tbSpan.Pushed = True
        Else
            tbSpan.Pushed = False
        End If

        If HorizAlign = CellHorizontalAlignment.Left Then
            tbLeft.Pushed = True
        Else
            tbLeft.Pushed = False
        End If

        If HorizAlign = CellHorizontalAlignment.Center Then
            tbCenter.Pushed = True
        Else
            tbCenter.Pushed = False
        End If

        If HorizAlign = CellHorizontalAlignment.Right Then
            tbRight.Pushed = True
        Else
            tbRight.Pushed = False
        End If

    End Sub

    ''' <summary>
    ''' Supplies the object for each kind: the active sheet for Sheet, and SpreadWrapper1 for Spread
    ''' and for any other value.
    ''' </summary>
    Private Sub ChangeSelectedObject(ByVal Item As SelectedItem)
        Select Case Item
            Case SelectedItem.Spread
                ChangeSelectedObject(Item, SpreadWrapper1)
            Case SelectedItem.Sheet
                ChangeSelectedObject(Item, SpreadWrapper1.ActiveSheet)
            Case Else
                ChangeSelectedObject(Item, SpreadWrapper1)
        End Select
    End Sub

    ''' <summary>
    ''' Index 0, 1 or 2 of the SelectedObject selector stands for spread, sheet or selected item.
    ''' Only the spread and sheet cases set the status panels and propGrid.SelectedObject. They
    ''' clear the selection coordinate panel because no range applies.
    ''' </summary>
    Private Sub ChangeSelectedObject(ByVal Item As SelectedItem, ByVal SelObject As Object)
        Select Case Item
            Case SelectedItem.Spread
                Me.SelectedObject.SelectedIndex = 0
                statusBar.Panels(0).Text = "Spread"
                statusBar.Panels(1).Text = ""
                propGrid.SelectedObject = SelObject
            Case SelectedItem.Sheet
                Me.SelectedObject.SelectedIndex = 1
                statusBar.Panels(0).Text = "Sheet(" & SpreadWrapper1.ActiveSheet.SheetName & ")"
                statusBar.Panels(1).Text = ""
                propGrid.SelectedObject = SelObject
            Case SelectedItem.SelectedItem
                Me.SelectedObject.SelectedIndex = 2
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the submenu on each call, numbering items from 1 as "n - name".
    ''' MenuSheetsActivate_Click parses that leading number back, so the text format and the order
    ''' must match the sheet order. Delete is disabled while only one sheet exists, and with zero
    ''' sheets the submenu is disabled.
    ''' </summary>
    Private Sub UpdateActiveSheetMenu()
        Dim MenuText As String
        Dim TempSheetIndex As Integer
        MenuSheetsActivateSheet.MenuItems.Clear()

        If SpreadWrapper1.Sheets.Count >= 1 Then
            MenuSheetsActivateSheet.Enabled = True
            For TempSheetIndex = 1 To SpreadWrapper1.Sheets.Count
                MenuText = TempSheetIndex.ToString & " - " & SpreadWrapper1.Sheets(TempSheetIndex - 1).SheetName
                MenuSheetsActivateSheet.MenuItems.Add(MenuText, AddressOf MenuSheetsActivate_Click)
            Next
            If SpreadWrapper1.Sheets.Count = 1 Then
                MenuSheetsDelete.Enabled = False
            Else
                MenuSheetsDelete.Enabled = True
            End If
        Else
            MenuSheetsActivateSheet.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the rebuild before checking items, so the check marks apply to the fresh list. The item
    ''' at ActiveSheetIndex is checked because item i stands for sheet i.
    ''' </summary>
    Private Sub MenuSheetsActivate_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSheetsActivateSheet.Popup
        UpdateActiveSheetMenu()

        Dim MenuItemTemp As MenuItem = CType(sender, MenuItem)
        Dim CurrMenuItem As System.Windows.Forms.MenuItem
        For Each CurrMenuItem In MenuItemTemp.MenuItems
            CurrMenuItem.Checked = False
        Next CurrMenuItem
        MenuItemTemp.MenuItems(SpreadWrapper1.ActiveSheetIndex).Checked = True
    End Sub

    ' This method routes the active sheet menu selection
    ' to the proper sheet change.
    Private Sub MenuSheetsActivate_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Only the first space-separated token is parsed, so sheet names with spaces do not
        ' matter. For example, "3 - My Sheet" gives "3", which minus 1 is sheet index 2.
        Dim Temp As MenuItem = CType(sender, MenuItem)
        Dim TempMenuText As String = Temp.Text
        Dim SheetIndex As Integer = CType(TempMenuText.Split(New Char() {" "c})(0), Integer) - 1
        SpreadWrapper1.ActiveSheetIndex = SheetIndex
        ChangeSelectedObject(SelectedItem.Sheet)
    End Sub

    ' Adds a sheet to the spread.
    Private Sub MenuSheetsAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSheetsAdd.Click
        ' Raising Count appends a plain sheet. A SheetViewWrapper built from that new sheet is
        ' then added after it and has SetOverridesFromBase called. The plain sheet, now second to
        ' last, is removed, leaving the wrapper as the last sheet. The order matters: the plain
        ' sheet must exist before the wrapper is built from it, and the -2 index must be taken
        ' after the Add.
        SpreadWrapper1.Sheets.Count = SpreadWrapper1.Sheets.Count + 1
        SpreadWrapper1.Sheets.Add(New FarPoint.SpreadWrapper.SheetViewWrapper(SpreadWrapper1.Sheets(SpreadWrapper1.Sheets.Count - 1)))
        CType(SpreadWrapper1.Sheets(SpreadWrapper1.Sheets.Count - 1), FarPoint.SpreadWrapper.SheetViewWrapper).SetOverridesFromBase()
        SpreadWrapper1.Sheets.Remove(SpreadWrapper1.Sheets(SpreadWrapper1.Sheets.Count - 2))
        ' Moves the active sheet index forward by one.
        SpreadWrapper1.ActiveSheetIndex += 1
        isDirty = True
    End Sub

    ' Deletes the active sheet from the spread.
    Private Sub MenuSheetsDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSheetsDelete.Click
        Dim TempActiveSheetIndex As Integer

        ' Requires at least two sheets, matching the Delete menu rule in UpdateActiveSheetMenu.
        ' The confirmation's default button is No.
        If SpreadWrapper1.Sheets.Count > 1 Then
            If MessageBox.Show("Are you sure you want to delete the active sheet?", "Sheet Delete Confirmation", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Exclamation, System.Windows.Forms.MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                'Remove Sheet Model from SheetModel Listeners.
                TempActiveSheetIndex = SpreadWrapper1.ActiveSheetIndex
                SpreadWrapper1.SheetModelListeners(SpreadWrapper1.Sheets(SpreadWrapper1.ActiveSheetIndex), False)
                SpreadWrapper1.Sheets.RemoveAt(SpreadWrapper1.ActiveSheetIndex)
                ' The new active sheet is the one before the deleted one, clamped at 0. Deleting
                ' sheet 2 activates sheet 1, and deleting sheet 0 activates the new sheet 0
                ' (formerly sheet 1).
                SpreadWrapper1.ActiveSheetIndex = Math.Max(TempActiveSheetIndex - 1, 0)
                isDirty = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a sheet switch, this shows the new sheet in the grid and records its row and column
    ''' viewport counts in rowPaneCount and colPaneCount.
    ''' </summary>
    Private Sub SpreadWrapper1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpreadWrapper1.ActiveSheetChanged
        CheckSpecialDirty()
        ChangeSelectedObject(SelectedItem.Sheet)
        rowPaneCount = SpreadWrapper1.GetRowViewportCount()
        colPaneCount = SpreadWrapper1.GetColumnViewportCount()
    End Sub

    Private Sub MenuFileOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFileOpen.Click
        ' A cell still in edit mode is taken out of editing before the file operation runs; the
        ' Save, Reset and Revert handlers below do the same.
        If SpreadWrapper1.EditMode = True Then
            SpreadWrapper1.StopCellEditing()
        End If
        FileOpen()
    End Sub

    Private Sub MenuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFileSave.Click
        If SpreadWrapper1.EditMode = True Then
            SpreadWrapper1.StopCellEditing()
        End If

        FileSave()
    End Sub

    Private Sub MenuFileReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileReset.Click
        If SpreadWrapper1.EditMode = True Then
            SpreadWrapper1.StopCellEditing()
        End If
        SpreadReset()
    End Sub

    Private Sub MenuFileRevert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileRevert.Click
        If SpreadWrapper1.EditMode = True Then
            SpreadWrapper1.StopCellEditing()
        End If
        SpreadRevert()
    End Sub

    ''' <summary>
    ''' With no range in the event, one is built from the current row and column: a whole row in
    ''' RowMode, otherwise a single cell. The status coordinates are updated before the change is
    ''' known to go ahead.
    ''' </summary>
    Private Sub SpreadWrapper1_SelectionChanging(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangingEventArgs) Handles SpreadWrapper1.SelectionChanging
        Dim TempRange As FarPoint.Win.Spread.Model.CellRange = e.Range
        If TempRange Is Nothing Then
            If SpreadWrapper1.ActiveSheet.OperationMode = OperationMode.RowMode Then
                TempRange = New FarPoint.Win.Spread.Model.CellRange(e.CurrentRow, -1, 1, -1)
            Else
                TempRange = New FarPoint.Win.Spread.Model.CellRange(e.CurrentRow, e.CurrentColumn, 1, 1)
            End If

        End If

        SelectionChange(TempRange.Row, TempRange.RowCount, TempRange.Column, TempRange.ColumnCount)

        ' The check uses equality, so it applies only when Ctrl alone or Shift alone is held;
        ' Ctrl+Shift together matches neither. The range kind is read from the -1 markers and must
        ' match the type of the first object in the grid, or the change is cancelled.
        If ModifierKeys = Keys.Control Or ModifierKeys = Keys.Shift Then
            If propGrid.SelectedObjects Is Nothing Then Exit Sub

            ' Both counts not -1 means cells, RowCount and Row -1 means whole columns, and
            ' ColumnCount and Column -1 means whole rows.
            If TempRange.RowCount <> -1 And TempRange.ColumnCount <> -1 And Not TypeOf propGrid.SelectedObjects(0) Is Cell Then
                MessageBox.Show("You must select items of the same type, that is, cells, columns or rows.", "Spread.Net Designer")
                e.Cancel = True
            ElseIf TempRange.RowCount = -1 And TempRange.Row = -1 And Not TypeOf propGrid.SelectedObjects(0) Is Column Then
                MessageBox.Show("You must select items of the same type, that is, cells, columns or rows.", "Spread.Net Designer")
                e.Cancel = True
            ElseIf TempRange.ColumnCount = -1 And TempRange.Column = -1 And Not TypeOf propGrid.SelectedObjects(0) Is Row Then
                MessageBox.Show("You must select items of the same type, that is, cells, columns or rows.", "Spread.Net Designer")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills propGrid.SelectedObjects with a Cell for each cell in the range, a Column for each
    ''' column, or a Row for each row. Both counts -1 means the sheet. With Ctrl or Shift alone
    ''' held, the grid's current objects stay in front and the new ones are appended. If the grid
    ''' holds a different kind, the method exits and leaves the grid unchanged.
    ''' </summary>
    Private Sub SelectionChangedUpdate(ByVal Row As Integer, ByVal RowCount As Integer, ByVal Column As Integer, ByVal ColumnCount As Integer)
        Dim intCurrentCol, intCurrentRow As Integer

        If RowCount = -1 And ColumnCount = -1 Then
            ChangeSelectedObject(SelectedItem.Sheet)
            ChangeSelectedCell(-1, -1)
            Exit Sub
        ElseIf RowCount <> -1 And ColumnCount <> -1 Then
            ' In VB the bound is the upper index, so the array holds exactly RowCount *
            ' ColumnCount items.
            Dim varSelection(RowCount * ColumnCount - 1) As Object
            Dim intIndex As Integer = 0

            If ModifierKeys = Keys.Control Or ModifierKeys = Keys.Shift Then
                If Not propGrid.SelectedObjects Is Nothing Then
                    'Only add object to selection array if cell is currently selected in PropertyGrid also.
                    If Not TypeOf propGrid.SelectedObjects(0) Is Cell Then Exit Sub
                    intIndex = propGrid.SelectedObjects.Length
                    ' ReDim without Preserve makes a fresh array sized for the old objects plus
                    ' the new ones. CopyTo then fills the first intIndex slots, and the grid is
                    ' cleared before it is reassigned.
                    ReDim varSelection(RowCount * ColumnCount - 1 + intIndex)
                    propGrid.SelectedObjects.CopyTo(varSelection, 0)
                    propGrid.SelectedObjects = Nothing
                End If
            End If

            'Create new array of new selected cells and all of the previous selected items.
            For intCurrentRow = Row To Row + RowCount - 1
                For intCurrentCol = Column To Column + ColumnCount - 1
                    Dim TempCell As Cell = SpreadWrapper1.ActiveSheet.Cells(intCurrentRow, intCurrentCol)
                    ' Row-major placement after any existing objects. For example, with Row 2,
                    ' Column 1, ColumnCount 3 and intIndex 4, cell (3,2) goes to slot (1*3)+1+4 =
                    ' 8.
                    varSelection((intCurrentRow - Row) * ColumnCount + (intCurrentCol - Column) + intIndex) = TempCell
                Next intCurrentCol
            Next intCurrentRow
            propGrid.SelectedObjects = varSelection
        ElseIf RowCount = -1 And Row = -1 Then
            Dim varSelection(ColumnCount - 1) As Object
            Dim intIndex As Integer = 0

            If ModifierKeys = Keys.Control Or ModifierKeys = Keys.Shift Then
                If Not propGrid.SelectedObjects Is Nothing Then
                    'Only add object to selection array if column is currently selected in PropertyGrid also.
                    If Not TypeOf propGrid.SelectedObjects(0) Is Column Then Exit Sub
                    intIndex = propGrid.SelectedObjects.Length
                    ' Same append scheme as for cells, with each column at slot (column - Column)
                    ' + intIndex.
                    ReDim varSelection(ColumnCount - 1 + intIndex)
                    propGrid.SelectedObjects.CopyTo(varSelection, 0)
                    propGrid.SelectedObjects = Nothing
                End If
            End If

            ' Create new array of new selected columns and all of the previous selected items.
            For intCurrentCol = Column To Column + ColumnCount - 1
                Dim TempColumn As Column = SpreadWrapper1.ActiveSheet.Columns(intCurrentCol)
                varSelection(intCurrentCol - Column + intIndex) = TempColumn
            Next intCurrentCol
            propGrid.SelectedObjects = varSelection
        ElseIf ColumnCount = -1 And Column = -1 Then
            Dim varSelection(RowCount - 1) As Object
            Dim intIndex As Integer = 0

            If ModifierKeys = Keys.Control Or ModifierKeys = Keys.Shift Then
                If Not propGrid.SelectedObjects Is Nothing Then
                    'Only add object to selection array if row is currently selected in PropertyGrid also.
                    If Not TypeOf propGrid.SelectedObjects(0) Is Row Then Exit Sub
                    intIndex = propGrid.SelectedObjects.Length
                    ' Same append scheme for rows, with each row at slot (row - Row) + intIndex.
                    ReDim varSelection(RowCount - 1 + intIndex)
                    propGrid.SelectedObjects.CopyTo(varSelection, 0)
                    propGrid.SelectedObjects = Nothing
                End If
            End If

            ' Create new array of new selected rows and all of the previous selected items.
            For intCurrentRow = Row To Row + RowCount - 1
                Dim TempRow As Row = SpreadWrapper1.ActiveSheet.Rows(intCurrentRow)
                varSelection(intCurrentRow - Row + intIndex) = TempRow
            Next intCurrentRow
            propGrid.SelectedObjects = varSelection
        End If
    End Sub

    ''' <summary>
    ''' With no range in the event, the fallback uses the sheet's ActiveRowIndex and
    ''' ActiveColumnIndex. If the user declines the large-selection prompt, neither the status bar
    ''' nor the grid is updated, but the spread's own selection is not undone here.
    ''' </summary>
    Private Sub SpreadWrapper1_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles SpreadWrapper1.SelectionChanged
        Dim TempRange As FarPoint.Win.Spread.Model.CellRange = e.Range
        If TempRange Is Nothing Then
            If SpreadWrapper1.ActiveSheet.OperationMode = OperationMode.RowMode Then
                TempRange = New FarPoint.Win.Spread.Model.CellRange(SpreadWrapper1.ActiveSheet.ActiveRowIndex, -1, 1, -1)
            Else
                TempRange = New FarPoint.Win.Spread.Model.CellRange(SpreadWrapper1.ActiveSheet.ActiveRowIndex, SpreadWrapper1.ActiveSheet.ActiveColumnIndex, 1, 1)
            End If
        End If
        If VerifyLargeSelection(TempRange.RowCount, TempRange.ColumnCount) = True Then
            SelectionChange(TempRange.Row, TempRange.RowCount, TempRange.Column, TempRange.ColumnCount)
            SelectionChangedUpdate(TempRange.Row, TempRange.RowCount, TempRange.Column, TempRange.ColumnCount)
        End If
    End Sub

    ''' <summary>
    ''' Writes the first and last row and column of the range, keeping -1 for a whole dimension. For
    ''' example, Row 2, RowCount 3, Column 1 and ColumnCount 2 gives "Selection (2,1),(4,2)", and a
    ''' whole column 5 gives "(-1,5),(-1,5)".
    ''' </summary>
    Private Sub SelectionChange(ByVal Row As Integer, ByVal RowCount As Integer, ByVal Column As Integer, ByVal ColumnCount As Integer)
        Dim intColLast As Integer
        Dim intRowLast As Integer

        If Row = -1 Then
            intRowLast = -1
        Else
            intRowLast = Row + RowCount - 1
        End If

        If Column = -1 Then
            intColLast = -1
        Else
            intColLast = Column + ColumnCount - 1
        End If

        statusBar.Panels(1).Text = "Selection (" & Row.ToString & "," & Column.ToString & "),(" & intRowLast.ToString & "," & intColLast.ToString & ")"
    End Sub

    ''' <summary>
    ''' Cut, Copy and Clear need at least one selection range. Paste depends on the clipboard:
    ''' CellInfoRange data enables every paste variant, while a string enables only plain paste and
    ''' values. A clipboard holding neither format leaves the paste items as they were.
    ''' </summary>
    Private Sub EditMenuEnable()
        If SpreadWrapper1.ActiveSheet.SelectionCount > 0 Then
            ContextCut.Enabled = True
            ContextCopy.Enabled = True
            ContextClear.Enabled = True
            MenuEditCut.Enabled = True
            MenuEditCopy.Enabled = True
            MenuEditClear.Enabled = True

            If Clipboard.GetDataObject Is Nothing Then
                ContextPaste.Enabled = False
                MenuEditPaste.Enabled = False
            ElseIf Clipboard.GetDataObject.GetDataPresent(GetType(CellInfoRange)) Then

                ContextPaste.Enabled = True
                ContextPasteAll.Enabled = True
                ContextPasteData.Enabled = True
                ContextPasteFormat.Enabled = True
                ContextPasteFormulas.Enabled = True
                ContextPasteAsLink.Enabled = True

                MenuEditPaste.Enabled = True
                MenuEditPasteAll.Enabled = True
                MenuEditPasteData.Enabled = True
                MenuEditPasteFormat.Enabled = True
                MenuEditPasteFormulas.Enabled = True
                MenuEditPasteAsLink.Enabled = True

            ElseIf Clipboard.GetDataObject.GetDataPresent(GetType(String)) Then

                ContextPaste.Enabled = True
                ContextPasteAll.Enabled = False
                ContextPasteData.Enabled = True
                ContextPasteFormat.Enabled = False
                ContextPasteFormulas.Enabled = False
                ContextPasteAsLink.Enabled = False

                MenuEditPaste.Enabled = True
                MenuEditPasteAll.Enabled = False
                MenuEditPasteData.Enabled = True
                MenuEditPasteFormat.Enabled = False
                MenuEditPasteFormulas.Enabled = False
                MenuEditPasteAsLink.Enabled = False
            End If
        Else
            ' With no selection, only the four main items are disabled; the paste sub-items keep
            ' their last state.
            ContextCut.Enabled = False
            ContextCopy.Enabled = False
            ContextPaste.Enabled = False
            ContextClear.Enabled = False

            MenuEditCut.Enabled = False
            MenuEditCopy.Enabled = False
            MenuEditPaste.Enabled = False
            MenuEditClear.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shared by the context menu and the Edit menu. ContextHeaders is shown only when the grid's
    ''' single selected object is a Column or a Row. Unhide is enabled when at least one hidden row
    ''' exists (row-header layout) or, otherwise, one hidden column; each scan stops at the first
    ''' hidden one found.
    ''' </summary>
    Private Sub SpreadContextMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpreadContextMenu.Popup, MenuEdit.Popup
        Dim i As Integer

        If TypeOf propGrid.SelectedObject Is Column Or TypeOf propGrid.SelectedObject Is Row Then
            ContextHeaders.Visible = True
        Else
            ContextHeaders.Visible = False
        End If

        ContextUnHide.Enabled = False
        If ContextRowHeight.Visible = True Then
            'Row header is selected.
            For i = 0 To SpreadWrapper1.ActiveSheet.RowCount - 1
                If SpreadWrapper1.ActiveSheet.Rows(i).Visible = False Then
                    ContextUnHide.Enabled = True
                    Exit For
                End If
            Next i
        Else
            For i = 0 To SpreadWrapper1.ActiveSheet.ColumnCount - 1
                If SpreadWrapper1.ActiveSheet.Columns(i).Visible = False Then
                    ContextUnHide.Enabled = True
                    Exit For
                End If
            Next i
        End If

        EditMenuEnable()
    End Sub

    Private Sub ContextCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextCut.Click, MenuEditCut.Click
        ' Cut changes the sheet, so it sets isDirty; Copy below does not.
        SpreadWrapper1.ActiveSheet.ClipboardCut()
        isDirty = True
    End Sub

    Private Sub ContextCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextCopy.Click, MenuEditCopy.Click
        SpreadWrapper1.ActiveSheet.ClipboardCopy()
    End Sub

    Private Sub ContextClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextClear.Click, MenuEditClear.Click
        If SpreadWrapper1.ActiveSheet.SelectionCount > 0 Then
            ' Only the last range in the selection list is cleared; any other selected ranges are
            ' left alone.
            Dim TempSelection As FarPoint.Win.Spread.Model.CellRange = SpreadWrapper1.ActiveSheet.GetSelection(SpreadWrapper1.ActiveSheet.SelectionCount - 1)
            SpreadWrapper1.ActiveSheet.ClearRange(TempSelection.Row, TempSelection.Column, TempSelection.RowCount, TempSelection.ColumnCount, False)
            isDirty = True
        End If
    End Sub

    Private Sub SpreadWrapper1_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles SpreadWrapper1.CellDoubleClick
        ' A double-click on the corner header shows the whole spread in the grid, drops any
        ' selection, and cancels the control's default handling.
        If e.ColumnHeader = True And e.RowHeader = True Then
            ChangeSelectedObject(SelectedItem.Spread)
            If SpreadWrapper1.ActiveSheet.SelectionCount > 0 Then
                SpreadWrapper1.ActiveSheet.ClearSelection()
            End If
            e.Cancel = True
        End If
    End Sub

    Private Sub ContextSelectAllSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextSelectAllSheet.Click, MenuEditSelectAllSheet.Click
        SpreadWrapper1.ActiveSheet.ClearSelection()
        ' All four -1 values mark the whole sheet as one range.
        SpreadWrapper1.ActiveSheet.AddSelection(-1, -1, -1, -1)
        ChangeSelectedObject(SelectedItem.Sheet)
    End Sub

    Private Function VerifyLargeSelection(ByVal RowCount As Integer, ByVal ColumnCount As Integer) As Boolean
        Dim Result As System.Windows.Forms.DialogResult


        ' Math.Abs is needed because whole-row or whole-column counts are -1. A whole column (-1 x
        ' 1) gives 1 and a whole sheet (-1 x -1) gives 1, so neither is warned. The test is
        ' strictly greater than 100: 10x10 passes silently and 10x11 prompts. The prompt defaults
        ' to No.
        If Math.Abs(RowCount * ColumnCount) > 100 Then
            Result = MessageBox.Show("You have selected more than 100 items to modify. This may be very time consuming. Do you want to continue?", "Large Selection Warning", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Exclamation, System.Windows.Forms.MessageBoxDefaultButton.Button2)
            If Result = System.Windows.Forms.DialogResult.No Then Return False Else Return True
        End If

        Return True
    End Function

    Private Sub ContextSelectAllCells_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextSelectAllCells.Click, MenuEditSelectAllCells.Click
        Dim TrueResult As Boolean = True

        ' Uses explicit counts instead of -1 markers, so the grid receives every Cell object
        ' rather than the sheet. That is why this path goes through the large-selection prompt.
        ' SelectionChange and SelectionChangedUpdate are called directly, and the selector is then
        ' set to the selected-item index.
        If VerifyLargeSelection(SpreadWrapper1.ActiveSheet.RowCount, SpreadWrapper1.ActiveSheet.ColumnCount) = TrueResult Then
            SpreadWrapper1.ActiveSheet.ClearSelection()
            SpreadWrapper1.ActiveSheet.AddSelection(0, 0, SpreadWrapper1.ActiveSheet.RowCount, SpreadWrapper1.ActiveSheet.ColumnCount)
            SelectionChange(0, SpreadWrapper1.ActiveSheet.RowCount, 0, SpreadWrapper1.ActiveSheet.ColumnCount)
            SelectionChangedUpdate(0, SpreadWrapper1.ActiveSheet.RowCount, 0, SpreadWrapper1.ActiveSheet.ColumnCount)
            ChangeSelectedObject(SelectedItem.SelectedItem)
        End If
    End Sub

    Private Sub ContextSelectAllData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextSelectAllData.Click, MenuEditSelectAllData.Click
        Dim intRow, intColumn, intColumnLast, intRowLast As Integer
        Dim boolVerify As Boolean = True

        ' Finds the last row and column holding data, then adds a separate one-cell selection for
        ' each cell from row 0 to intRowLast and column 0 to intColumnLast, both inclusive, whose
        ' Value is not Nothing.
        intRowLast = SpreadWrapper1.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        intColumnLast = SpreadWrapper1.ActiveSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)
        If VerifyLargeSelection(intRowLast, intColumnLast) = boolVerify Then
            SpreadWrapper1.ActiveSheet.ClearSelection()
            For intRow = 0 To intRowLast
                For intColumn = 0 To intColumnLast
                    If Not SpreadWrapper1.ActiveSheet.Cells(intRow, intColumn).Value Is Nothing Then
                        SpreadWrapper1.ActiveSheet.AddSelection(intRow, intColumn, 1, 1)
                    End If
                Next intColumn
            Next intRow

            SelectionChange(0, intRowLast, 0, intColumnLast)
            SelectionChangedUpdate(0, intRowLast, 0, intColumnLast)
            ChangeSelectedObject(SelectedItem.SelectedItem)
        End If
    End Sub

    Private Sub PasteWithOptions(ByVal options As FarPoint.Win.Spread.ClipboardPasteOptions)
        ' After the paste, the grid is refreshed so it shows the pasted values, and the sheet is
        ' marked dirty.
        SpreadWrapper1.ActiveSheet.ClipboardPaste(options)
        propGrid.Refresh()
        isDirty = True
    End Sub

    Private Sub ContextPasteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextPasteAll.Click, MenuEditPasteAll.Click
        ' Each paste handler below is wired to both a context item and an Edit menu item, and
        ' differs only in the ClipboardPasteOptions value it passes.
        PasteWithOptions(ClipboardPasteOptions.All)
    End Sub

    Private Sub ContextPasteData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextPasteData.Click, MenuEditPasteData.Click
        PasteWithOptions(ClipboardPasteOptions.Values)
    End Sub

    Private Sub ContextPasteFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextPasteFormat.Click, MenuEditPasteFormat.Click
        PasteWithOptions(ClipboardPasteOptions.Formatting)
    End Sub

    Private Sub ContextPasteFormulas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextPasteFormulas.Click, MenuEditPasteFormulas.Click
        PasteWithOptions(ClipboardPasteOptions.Formulas)
    End Sub

End Class
