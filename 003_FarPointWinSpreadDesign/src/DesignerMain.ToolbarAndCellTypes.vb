' Implements the designer form's toolbar and menu handlers: it turns toolbar clicks, menu picks
' and dialog results into edits on the active sheet of Spreadwrapper1, then refreshes propGrid.
' Most edits act on every range in the sheet's selection list and fall back to the active cell
' when nothing is selected. A Column of -1 means whole rows and a Row of -1 means whole columns.
' Any change sets the shared isDirty flag, which OnClosing and menuFile_ApplyExit_Click read,
' together with changesApplied, to decide whether to prompt before the form closes.
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread

' Designer Window
Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form
    Implements IApplyEvents

#Region " Common Dialog Invokers "
    ''' <summary>
    ''' Opens the border dialog on the most recent selection, or on the active cell as a 1 by 1
    ''' range when nothing is selected. A whole-sheet selection, or any cboSelect index other than
    ''' 2, shows the selected-items-only error and releases tbnBorder so the toolbar button does not
    ''' stay pressed.
    ''' </summary>
    Private Sub BorderEditor()
        If cboSelect.SelectedIndex = 2 Then
            Dim dlg As New BorderEditor(Spreadwrapper1)
            Dim range As FarPoint.Win.Spread.Model.CellRange

            If Spreadwrapper1.ActiveSheet.SelectionCount > 0 Then
                ' Only the last selection is used, because the dialog takes a single rectangle;
                ' earlier ranges in a multi-range selection are ignored.
                range = Spreadwrapper1.ActiveSheet.GetSelection(Spreadwrapper1.ActiveSheet.SelectionCount - 1)
                ' All four values are -1 only when the whole sheet is selected. Whole-row or
                ' whole-column selections pass through with their -1 column or row.
                If (range.Column = -1) And (range.ColumnCount = -1) And (range.Row = -1) And (range.RowCount = -1) Then
                    common.ErrorSelectedItemsOnly()
                    tbnBorder.Pushed = False
                    Exit Sub
                End If
            Else
                range = New FarPoint.Win.Spread.Model.CellRange(Spreadwrapper1.ActiveSheet.ActiveRowIndex, Spreadwrapper1.ActiveSheet.ActiveColumnIndex, 1, 1)
            End If

            ' Row and column selections reach the dialog with -1 start values and counts as they
            ' stand. For example, rows 3 to 5 arrive as StartRow 3, RowCount 3, StartColumn -1.
            dlg.StartRow = range.Row
            dlg.StartColumn = range.Column
            dlg.RowCount = range.RowCount
            dlg.ColumnCount = range.ColumnCount
            ' isDirty changes only on OK; cancelling leaves the flag as it was.
            If (dlg.ShowDialog() = DialogResult.OK) Then
                isDirty = True
            End If
        Else
            common.ErrorSelectedItemsOnly()
            tbnBorder.Pushed = False
        End If
    End Sub
#End Region

#Region " Toolbar "

    ''' <summary>
    ''' Buttons are identified by their ImageIndex, not by their position or name, so reordering the
    ''' toolbar's image list changes which action each button runs.
    ''' </summary>
    Private Sub tbFormat_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbFormat.ButtonClick
        Select Case e.Button.ImageIndex
            Case 0 ' font
                ChooseFont()
            Case 1 ' background
                ChooseBackColor()
            Case 2 ' foreground
                ChooseForeColor()
            Case 3 ' font size
            Case 4 ' align left
                ' Each alignment button passes itself and its pushed state, so
                ' SetPropOnSelectedItems can tell which alignment was toggled and whether it is
                ' being set or cleared.
                SetPropOnSelectedItems(e.Button, e.Button.Pushed)
            Case 5 ' align center
                SetPropOnSelectedItems(e.Button, e.Button.Pushed)
            Case 6 ' align right
                SetPropOnSelectedItems(e.Button, e.Button.Pushed)
            Case 7 ' align top
                SetPropOnSelectedItems(e.Button, e.Button.Pushed)
            Case 8 ' align middle
                SetPropOnSelectedItems(e.Button, e.Button.Pushed)
            Case 9 ' align bottom
                SetPropOnSelectedItems(e.Button, e.Button.Pushed)
            Case 10 ' Span
                ' Span and Lock get the toggle state so that releasing the button undoes the
                ' action.
                Span(e.Button.Pushed)
            Case 11 ' Lock
                Lock(e.Button.Pushed)
            Case 12 ' Border
                BorderEditor()
        End Select

        ' Runs after every button, including ones that change nothing, so the property grid always
        ' shows the values left by the action.
        propGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Dispatches on ImageIndex, in the same way as tbFormat_ButtonClick.
    ''' </summary>
    Private Sub tbGeneral_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbGeneral.ButtonClick
        Select Case e.Button.ImageIndex
            Case 0 ' new sheet
                SpreadReset(True)
            Case 1 ' file open
                FileOpen()
            Case 2 ' file save
                FileSave()
            Case 3 ' applyChanges & exit
                ApplyChanges()
            Case 4 ' Preview
                Preview()
            Case 5 ' Print
                ' Printing is skipped when the workbook has no sheets, because ActiveSheet has
                ' nothing to return then.
                If SpreadWrapper1.Sheets.Count > 0 Then
                    ' The active sheet's PrintInfo.Preview flag is recorded in prevPreview before
                    ' PrintSheet starts.
                    prevPreview = SpreadWrapper1.ActiveSheet.PrintInfo.Preview
                    SpreadWrapper1.PrintSheet(SpreadWrapper1.ActiveSheetIndex)
                End If
            Case 6 ' PrintPreview
                PrintPreview()
            Case 7 ' cut
                ClipboardCut()
            Case 8 ' copy()
                ClipboardCopy()
            Case 9 ' Paste
                ClipboardPaste()
            Case 10 ' sort data
                Sort(True)
            Case 11 ' sort formulas
                Sort(False)
            Case 12 ' DataBind
                Databind()
            Case 13
                SkinDesigner()
        End Select
    End Sub

    ''' <summary>
    ''' Cuts the selection through the sheet, but only when no cell editor is open. During editing
    ''' the cut is left to the editor, so only the selected text is cut.
    ''' </summary>
    Private Sub ClipboardCut()
        If SpreadWrapper1.EditMode <> True Then ' not while editing else text is cut 
            SpreadWrapper1.ActiveSheet.ClipboardCut()
            If SpreadWrapper1.ActiveSheet.SelectionCount > 0 Then
                Dim selection As FarPoint.Win.Spread.Model.CellRange = SpreadWrapper1.ActiveSheet.GetSelection(spreadWrapper1.ActiveSheet.SelectionCount - 1)
                ' Re-reports the last selection after the cut so that the views tied to the
                ' selection reflect the emptied cells.
                SelectionChangedUpdate(selection.Row, selection.RowCount, selection.Column, selection.ColumnCount)
            End If
        End If
        EditMenuEnable()
        propGrid.Refresh() ' update props to reflect rowheight width changes
        ' Set even when the cut was skipped because a cell was being edited.
        isDirty = True
    End Sub

    ''' <summary>
    ''' Copying does not change the sheet, so isDirty is left alone; only the edit menu's enabled
    ''' state is updated.
    ''' </summary>
    Private Sub ClipboardCopy()
        SpreadWrapper1.ActiveSheet.ClipboardCopy()
        EditMenuEnable()
    End Sub

    ''' <summary>
    ''' In edit mode the paste goes through as text only. Any exception is swallowed, so pasting
    ''' non-text content while editing does nothing instead of failing.
    ''' </summary>
    Private Sub ClipboardPaste()
        If Spreadwrapper1.EditMode = True Then ' while editing assume paste means paste text 
            Try
                PasteWithOptions(ClipboardPasteOptions.AsString) ' WORKAROUND paste dynamically puts spread in editmode
            Catch ' throws exception if pasting non-text (because spread is put into editmode)
            End Try
        Else
            ' Outside edit mode the default paste brings in values, formatting and formulas
            ' together.
            PasteWithOptions(ClipboardPasteOptions.All)
        End If
    End Sub

    Private Sub PasteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEdit_PasteAll.Click, menuContext_PasteAll.Click
        ClipboardPaste()
    End Sub

    Private Sub PasteData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEdit_PasteData.Click, menuContext_PasteData.Click
        ' The menu bar and the context menu share each of these handlers, so both routes run the
        ' same paste.
        PasteWithOptions(ClipboardPasteOptions.Values)
    End Sub

    Private Sub PasteFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEdit_PasteFormatting.Click, menuContext_PasteFormatting.Click
        PasteWithOptions(ClipboardPasteOptions.Formatting)
    End Sub

    Private Sub PasteFormulas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEdit_PasteFormulas.Click, menuContext_PasteFormulas.Click
        PasteWithOptions(ClipboardPasteOptions.Formulas)
    End Sub

    Private Sub PasteAsLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEdit_PasteAsLink.Click, menuContext_PasteAsLink.Click
        PasteWithOptions(ClipboardPasteOptions.AsLink)
    End Sub

    ''' <summary>
    ''' Common path for every paste: runs the sheet's ClipboardPaste with the given options, then
    ''' refreshes the grid, the cell-position display and the dirty flag. A wait cursor is shown
    ''' while the paste runs.
    ''' </summary>
    Private Sub PasteWithOptions(ByVal options As ClipboardPasteOptions)
        Cursor.Current = Cursors.WaitCursor
        SpreadWrapper1.ActiveSheet.ClipboardPaste(options)
        ' Pasting can change row heights and column widths, which propGrid shows.
        propGrid.Refresh() ' update props to reflect rowheight width changes
        ' Updates the cell-position display after the paste.
        SetCellPosition()
        isDirty = True
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Databind()
    End Sub

    ''' <summary>
    ''' The property grid's current object picks what is frozen: a Column freezes columns, a Row
    ''' freezes rows and a Cell freezes both, up to and including the active index. For example,
    ''' active column 2 gives FrozenColumnCount 3 (columns 0 to 2). Any other object leaves the
    ''' sheet unchanged and not dirty.
    ''' </summary>
    Private Sub menuSheet_Frozen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFormat_FrozenFrame.Click
        If TypeOf (propGrid.SelectedObject) Is Column Then
            Spreadwrapper1.ActiveSheet.FrozenColumnCount = Spreadwrapper1.ActiveSheet.ActiveColumnIndex + 1
        ElseIf TypeOf (propGrid.SelectedObject) Is Row Then
            SpreadWrapper1.ActiveSheet.FrozenRowCount = SpreadWrapper1.ActiveSheet.ActiveRowIndex + 1
        ElseIf TypeOf (propGrid.SelectedObject) Is Cell Then
            SpreadWrapper1.ActiveSheet.FrozenColumnCount = Spreadwrapper1.ActiveSheet.ActiveColumnIndex + 1
            SpreadWrapper1.ActiveSheet.FrozenRowCount = SpreadWrapper1.ActiveSheet.ActiveRowIndex + 1
        Else
            Exit Sub
        End If
        isDirty = True
    End Sub

    ''' <summary>
    ''' Clears frozen columns, rows or both, chosen the same way as in menuSheet_Frozen_Click. It
    ''' also scrolls viewport 0 back to the first row or column, so cells that were scrolled under
    ''' the frozen area come back into view.
    ''' </summary>
    Private Sub menuSheet_Unfrozen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFormat_UnfrozenFrame.Click
        If TypeOf (propGrid.SelectedObject) Is Column Then
            Spreadwrapper1.ActiveSheet.FrozenColumnCount = 0
            Spreadwrapper1.SetViewportLeftColumn(0, 0)
        ElseIf TypeOf (propGrid.SelectedObject) Is Row Then
            Spreadwrapper1.ActiveSheet.FrozenRowCount = 0
            Spreadwrapper1.SetViewportTopRow(0, 0)
        ElseIf TypeOf (propGrid.SelectedObject) Is Cell Then
            Spreadwrapper1.ActiveSheet.FrozenColumnCount = 0
            Spreadwrapper1.ActiveSheet.FrozenRowCount = 0
            Spreadwrapper1.SetViewportTopRow(0, 0)
            Spreadwrapper1.SetViewportLeftColumn(0, 0)
        Else
            Exit Sub
        End If
        isDirty = True
    End Sub

#End Region

#Region " View Menu "

    ''' <summary>
    ''' Each View toggle flips its menu check and copies the new state to the control's visibility.
    ''' OnClosing saves these checks as startup settings.
    ''' </summary>
    Private Sub menuView_ToolbarsGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuView_ToolbarsGeneral.Click
        menuView_ToolbarsGeneral.Checked = Not menuView_ToolbarsGeneral.Checked
        tbGeneral.Visible = menuView_ToolbarsGeneral.Checked
    End Sub

    Private Sub menuView_ToolbarsFormatting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuView_ToolbarsFormatting.Click
        menuView_ToolbarsFormatting.Checked = Not menuView_ToolbarsFormatting.Checked
        tbFormat.Visible = menuView_ToolbarsFormatting.Checked
    End Sub

    Private Sub menuView_ToolbarsCelltypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuView_ToolbarsCelltypes.Click
        menuView_ToolbarsCelltypes.Checked = Not menuView_ToolbarsCelltypes.Checked
        tbCellType.Visible = menuView_ToolbarsCelltypes.Checked
    End Sub

    Private Sub menuView_FormulaBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuView_FormulaBar.Click
        menuView_FormulaBar.Checked = Not menuView_FormulaBar.Checked
        pnlFormulaBar.Visible = menuView_FormulaBar.Checked
    End Sub

    Private Sub menuView_StatusBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuView_StatusBar.Click
        menuView_StatusBar.Checked = Not menuView_StatusBar.Checked
        statusBar1.Visible = menuView_StatusBar.Checked
    End Sub

    ''' <summary>
    ''' Ends any open cell edit before opening a file, so the editor is not left active over the
    ''' sheet being replaced.
    ''' </summary>
    Private Sub menuFile_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFile_Open.Click
        If SpreadWrapper1.EditMode = True Then
            SpreadWrapper1.StopCellEditing()
        End If
        FileOpen()
    End Sub

    Private Sub menuFile_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFile_SaveAs.Click
        If SpreadWrapper1.EditMode = True Then
            SpreadWrapper1.StopCellEditing()
        End If
        ' True always requests the save-as path, unlike menuFile_Save_Click, which passes True
        ' only when no file name is known yet.
        FileSave(True)
    End Sub

    ''' <summary>
    ''' Shows the zoom dialog seeded with the current factor and clamps the result to 0.1 to 4.0.
    ''' For example, 5.0 shows the maximum-zoom error and applies 4.0, 0.05 shows the minimum error
    ''' and applies 0.1, and 1.5 is applied as it is. Cancel changes nothing.
    ''' </summary>
    Private Sub menuView_Zoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuView_Zoom.Click
        Dim zDlg As New ZoomDlg
        zDlg.ZoomFactor = SpreadWrapper1.ActiveSheet.ZoomFactor
        If (zDlg.ShowDialog(Me) = DialogResult.OK) Then
            If zDlg.ZoomFactor > 4.0F Then
                MessageBox.Show(common.rm.GetString("ZoomMaxError"), common.rm.GetString("DesignerErrorTitle"), MessageBoxButtons.OK)
                Spreadwrapper1.ActiveSheet.ZoomFactor = 4.0F
            ElseIf zdlg.ZoomFactor < 0.1F Then
                MessageBox.Show(common.rm.GetString("ZoomMinError"), common.rm.GetString("DesignerErrorTitle"), MessageBoxButtons.OK)
                Spreadwrapper1.ActiveSheet.ZoomFactor = 0.1F
            Else
                spreadWrapper1.ActiveSheet.ZoomFactor = zDlg.ZoomFactor
            End If
            propGrid.Refresh()
            isDirty = True
        End If
    End Sub

#End Region

#Region " Format ActiveSheet "

    ''' <summary>
    ''' The dialog gets the form itself and changes the sheet directly. On OK the grid, the dirty
    ''' flag and the cell-position display are refreshed, because sheet settings can change any of
    ''' them.
    ''' </summary>
    Private Sub menuSheet_SheetSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFormat_SheetSettings.Click
        Dim dlg As New SheetSettingsDlg(Me)
        If (dlg.ShowDialog(Me) = DialogResult.OK) Then
            propGrid.Refresh()
            isDirty = True
            SetCellPosition()
        End If
    End Sub

    Private Sub menuCellType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuContext_Button.Click, _
        menuContext_Checkbox.Click, menuContext_Combobox.Click, menuContext_Currency.Click, menuContext_DateTime.Click, _
        menuContext_Text.Click, menuContext_Hyperlink.Click, menuContext_Label.Click, menuContext_Mask.Click, _
        menuContext_Number.Click, menuContext_Percent.Click, menuContext_MultiOption.Click, menuContext_Progress.Click, _
        menuContext_Slider.Click, menuContext_Image.Click, menuContext_General.Click, menuContext_ClearCellType.Click, _
        menu_Celltypes_Clear.Click, menu_Celltypes_Text.Click, menu_Celltypes_Slider.Click, menu_Celltypes_Progress.Click, _
        menu_Celltypes_Percent.Click, menu_Celltypes_Number.Click, menu_Celltypes_Multioption.Click, menu_Celltypes_Mask.Click, _
        menu_Celltypes_Label.Click, menu_Celltypes_Image.Click, menu_Celltypes_Button.Click, menu_Celltypes_Checkbox.Click, _
        menu_Celltypes_Hyperlink.Click, menu_Celltypes_Combobox.Click, menu_Celltypes_Currency.Click, menu_Celltypes_Datetime.Click, _
        menu_Celltypes_General.Click
        ' Holds the dialog index. Any menu Index not listed below, such as 16, leaves it at 0.
        Dim selectedMenu As Integer = 0
        ' The sender's Index is its position inside its parent menu. The context menu and the Cell
        ' Types menu therefore need the same item order for one handler to serve both.
        Select Case CType(sender, MenuItem).Index
            Case 0  'button
                selectedMenu = 0
            Case 1  'checkbox
                selectedMenu = 1
            Case 2  'combobox 
                selectedMenu = 2
            Case 3  'currency
                selectedMenu = 3
            Case 4  'Date/Time
                selectedMenu = 4
            Case 5  'Hyperlink
                selectedMenu = 5
            Case 6  'Image
                selectedMenu = 6
            Case 7  'Label
                selectedMenu = 7
            Case 8  'Mask
                selectedMenu = 8
            Case 9  'Number
                selectedMenu = 9
            Case 10 'Percent
                selectedMenu = 10
            Case 11  'MultiOption
                selectedMenu = 11
            Case 12 'Progress
                selectedMenu = 12
            Case 13  'slider
                selectedMenu = 13
            Case 14  'Text
                selectedMenu = 14
            Case 15  'general
                selectedMenu = 15
            Case 17 ' clear
                ' Index 17 clears the cell type and does not open a dialog. Passing False as
                ' locked leaves each target's Locked setting untouched.
                ApplyCellType(Nothing, False)
                Return
        End Select
        ShowCellTypeDialog(selectedMenu)
    End Sub

    ''' <summary>
    ''' Returns the one cell type that every selected target shares, or Nothing if any two differ or
    ''' if a missing type follows one already found. Types are compared by reference with Is, so two
    ''' equal-looking but separate instances count as different. With no selection, the active
    ''' cell's type is returned.
    ''' </summary>
    Public Function MergeSelectedCellTypes() As FarPoint.Win.Spread.CellType.ICellType
        Dim selection As FarPoint.Win.Spread.Model.CellRange
        Dim i, j, k As Integer
        Dim baseCellType, cellType As FarPoint.Win.Spread.CellType.ICellType
        Dim count As Integer

        baseCellType = Nothing

        count = Spreadwrapper1.ActiveSheet.SelectionCount
        If count > 0 Then
            For i = 0 To count - 1
                selection = Spreadwrapper1.ActiveSheet.GetSelection(i)
                ' A whole-sheet range replaces whatever base was found so far with the sheet's
                ' default style type and is not compared against it.
                If selection.Column = -1 And selection.Row = -1 Then
                    baseCellType = Spreadwrapper1.ActiveSheet.DefaultStyle.CellType
                ElseIf selection.Column = -1 Then
                    For j = 0 To selection.RowCount - 1
                        ' A Column of -1 means whole rows are selected, so each row's own CellType
                        ' is read.
                        cellType = spreadWrapper1.ActiveSheet.Rows(j + selection.Row).CellType
                        ' Leading targets with no cell type are skipped until one has a type. So
                        ' [Nothing, A, A] gives A, [A, Nothing] gives Nothing and [A, B] gives
                        ' Nothing.
                        If baseCellType Is Nothing Then
                            baseCellType = cellType
                        Else
                            If Not cellType Is Nothing Then
                                If Not baseCellType Is cellType Then
                                    Return Nothing
                                End If
                            Else
                                Return Nothing
                            End If
                        End If
                    Next
                ElseIf selection.Row = -1 Then
                    For j = 0 To selection.ColumnCount - 1
                        ' A Row of -1 means whole columns are selected, so each column's CellType
                        ' is read.
                        cellType = spreadWrapper1.ActiveSheet.Columns(j + selection.Column).CellType
                        If baseCellType Is Nothing Then
                            baseCellType = cellType
                        Else
                            If Not cellType Is Nothing Then
                                If Not baseCellType Is cellType Then
                                    Return Nothing
                                End If
                            Else
                                Return Nothing
                            End If
                        End If
                    Next
                Else
                    For k = 0 To selection.RowCount - 1
                        For j = 0 To selection.ColumnCount - 1
                            ' A plain block is checked cell by cell, row by row, and returns as
                            ' soon as one cell differs.
                            cellType = Spreadwrapper1.ActiveSheet.Cells(k + selection.Row, j + selection.Column).CellType
                            If baseCellType Is Nothing Then
                                baseCellType = cellType
                            Else
                                If Not cellType Is Nothing Then
                                    If Not baseCellType Is cellType Then
                                        Return Nothing
                                    End If
                                Else
                                    Return Nothing
                                End If
                            End If
                        Next
                    Next
                End If
            Next
        ElseIf baseCellType Is Nothing Then
            ' Reached only when the selection list is empty; the active cell stands in for the
            ' selection.
            baseCellType = spreadWrapper1.ActiveSheet.Cells(Spreadwrapper1.ActiveSheet.ActiveRowIndex, Spreadwrapper1.ActiveSheet.ActiveColumnIndex).CellType
        End If

        Return baseCellType
    End Function

    ' IApplyEvents
    Public Sub SetDirty(ByVal dirtyFlag As Boolean) Implements IApplyEvents.SetDirty
        ' Lets dialogs that receive this form through IApplyEvents set or clear the dirty flag
        ' directly.
        isDirty = dirtyFlag
    End Sub

    ''' <summary>
    ''' Interface entry point: marks the sheet dirty, applies to this form's spread, then refreshes
    ''' the property grid so the new cell type shows there.
    ''' </summary>
    Public Sub ApplyCellType(ByVal ct As FarPoint.Win.Spread.CellType.ICellType, ByVal locked As Boolean) Implements IApplyEvents.ApplyCellType
        isDirty = True
        ApplyCellType(Spreadwrapper1, ct, locked)
        propGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Writes ct to every selected target on spreadInput's active sheet. A whole-sheet range sets
    ''' the default style, row or column ranges set each row or column, and a block sets each cell.
    ''' With no selection, only the active cell is set. Locked is written only when True, so passing
    ''' False never unlocks anything.
    ''' </summary>
    Public Sub ApplyCellType(ByVal spreadInput As FarPoint.Win.Spread.FpSpread, ByVal ct As FarPoint.Win.Spread.CellType.ICellType, ByVal locked As Boolean)
        Dim range As FarPoint.Win.Spread.Model.CellRange
        Dim j, x, y, z As Integer

        j = spreadInput.ActiveSheet.SelectionCount
        If j > 0 Then
            For x = 0 To j - 1
                range = spreadInput.ActiveSheet.GetSelection(x)
                If (range.Column = -1) And (range.Row = -1) Then
                    ' Setting the default style changes every cell that has no cell type of its
                    ' own.
                    spreadInput.ActiveSheet.DefaultStyle.CellType = ct
                    If locked Then
                        spreadInput.ActiveSheet.DefaultStyle.Locked = locked
                    End If
                ElseIf range.Column = -1 Then
                    For y = 0 To range.RowCount - 1
                        spreadInput.ActiveSheet.Rows(y + range.Row).CellType = ct
                        If locked Then
                            spreadInput.ActiveSheet.Rows(y + range.Row).Locked = locked
                        End If
                    Next
                ElseIf range.Row = -1 Then
                    For z = 0 To range.ColumnCount - 1
                        spreadInput.ActiveSheet.Columns(z + range.Column).CellType = ct
                        If locked Then
                            spreadInput.ActiveSheet.Columns(z + range.Column).Locked = locked
                        End If
                    Next
                Else
                    For y = 0 To range.RowCount - 1
                        For z = 0 To range.ColumnCount - 1
                            spreadInput.ActiveSheet.Cells(y + range.Row, z + range.Column).CellType = ct
                            If locked Then
                                spreadInput.ActiveSheet.Cells(y + range.Row, z + range.Column).Locked = locked
                            End If
                        Next
                    Next
                End If
            Next
        Else
            spreadInput.ActiveSheet.Cells(spreadInput.ActiveSheet.ActiveRowIndex, spreadInput.ActiveSheet.ActiveColumnIndex).CellType = ct
            If locked Then
                spreadInput.ActiveSheet.Cells(spreadInput.ActiveSheet.ActiveRowIndex, spreadInput.ActiveSheet.ActiveColumnIndex).Locked = locked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets a formula on each selected range in one call per range. For example, Row 2 with
    ''' RowCount 3 sets Rows(2, 4). Any exception shows the formula error message. Ranges processed
    ''' before the failure keep their new formula, and isDirty and the refresh are then skipped.
    ''' </summary>
    Public Sub ApplyFormula(ByVal formula As String) Implements IApplyEvents.ApplyFormula
        Try
            Dim range As FarPoint.Win.Spread.Model.CellRange
            Dim j, x As Integer
            j = Spreadwrapper1.ActiveSheet.SelectionCount
            If j > 0 Then
                For x = 0 To j - 1
                    range = Spreadwrapper1.ActiveSheet.GetSelection(x)
                    If (range.Column = -1) And (range.Row = -1) Then
                        ' A whole-sheet range ends the method at once: earlier ranges keep the
                        ' formula, later ranges are not visited, and the sheet is not marked
                        ' dirty.
                        Exit Sub
                    ElseIf (range.Column = -1) Then
                        Spreadwrapper1.ActiveSheet.Rows(range.Row, range.Row + range.RowCount - 1).Formula = formula
                    ElseIf (range.Row = -1) Then
                        Spreadwrapper1.ActiveSheet.Columns(range.Column, range.Column + range.ColumnCount - 1).Formula = formula
                    Else
                        Spreadwrapper1.ActiveSheet.Cells(range.Row, range.Column, range.Row + range.RowCount - 1, range.Column + range.ColumnCount - 1).Formula = formula
                    End If
                Next
            Else
                Spreadwrapper1.ActiveSheet.Cells(Spreadwrapper1.ActiveSheet.ActiveRowIndex, Spreadwrapper1.ActiveSheet.ActiveColumnIndex).Formula = Formula
            End If
            isDirty = True
            propGrid.Refresh()
        Catch
            MessageBox.Show(common.rm.GetString("FormulaEvalError"), common.rm.GetString("DesignerErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stores one value into every cell of each selected block, or into the active cell when
    ''' nothing is selected. Whole-sheet, whole-row and whole-column ranges are passed over, so they
    ''' receive no value. isDirty is set first, whether or not any cell is written.
    ''' </summary>
    Public Sub ApplyData(ByVal data As Object) Implements IApplyEvents.ApplyData
        isDirty = True
        Dim range As FarPoint.Win.Spread.Model.CellRange
        Dim j, x, y As Integer
        j = Spreadwrapper1.ActiveSheet.SelectionCount
        If j > 0 Then
            For x = 0 To j - 1
                range = Spreadwrapper1.ActiveSheet.GetSelection(x)
                If Not ((range.Column = -1) And (range.Row = -1)) Then
                    ' Both indexes must be real, which limits writing to plain cell blocks.
                    If (range.Column <> -1) And (range.Row <> -1) Then
                        For y = 0 To range.RowCount - 1
                            For j = 0 To range.ColumnCount - 1
                                spreadWrapper1.ActiveSheet.SetValue(y + range.Row, j + range.Column, data)
                            Next
                        Next
                    End If
                End If
            Next
        Else
            spreadwrapper1.ActiveSheet.SetValue(spreadWrapper1.ActiveSheet.ActiveRowIndex, spreadWrapper1.ActiveSheet.ActiveColumnIndex, data)
        End If

        propGrid.Refresh()
    End Sub

#End Region

#Region " Cell Type Menu "

    ''' <summary>
    ''' The cell-type toolbar passes its button's ImageIndex straight to ShowCellTypeDialog. Here
    ''' index 16, not 17 as in the menus, clears the cell type.
    ''' </summary>
    Private Sub tbCellType_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbCellType.ButtonClick
        If e.Button.ImageIndex = 16 Then ' clear celltype
            ApplyCellType(Nothing, False)
        Else
            ShowCellTypeDialog(e.Button.ImageIndex)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Decides whether the close goes ahead, then saves window and view preferences. Unless changes
    ''' were already applied, CheckSpecialDirty runs first so it can update isDirty before the test.
    ''' When hosted, the prompt offers to apply changes. When run standalone, it offers to save to a
    ''' file. Cancel, or a failed apply, sets e.Cancel.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim result As DialogResult
        Dim formPreview As PrintPreviewDialog

        If Not (changesApplied) Then
            CheckSpecialDirty()
        End If
        If isDirty = True Then
            ' spread wasn't applied
            If Not (invokedStandAlone) Then
                result = MessageBox.Show(common.rm.GetString("ApplyChangesPrompt"), common.rm.GetString("DesignerErrorTitle"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                ElseIf result = Windows.Forms.DialogResult.Yes Then
                    ' The only path that ends the method early: a failed apply keeps the form open
                    ' and skips saving the preferences.
                    If (ApplyChanges() = False) Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            Else
                result = MessageBox.Show(common.rm.GetString("SaveChangesPrompt"), common.rm.GetString("DesignerErrorTitle"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                ElseIf result = Windows.Forms.DialogResult.Yes Then
                    ' Saving in standalone mode always takes the save-as path, and its outcome
                    ' does not cancel the close.
                    FileSave(True)
                End If
            End If
        End If

        'save the current position of the window
        If (Me.WindowState = FormWindowState.Normal) Then
            ' VB's SaveSetting stores each value as a string under the given application, section
            ' and key. These run even when the close was cancelled above.
            SaveSetting("FarPoint.Win.Spread.Design", "Startup", "Top", Me.Top.ToString())
            SaveSetting("FarPoint.Win.Spread.Design", "Startup", "Left", Me.Left.ToString())
            SaveSetting("FarPoint.Win.Spread.Design", "Startup", "Height", Me.Height.ToString())
            SaveSetting("FarPoint.Win.Spread.Design", "Startup", "Width", Me.Width.ToString())
        End If
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "PropGridWidth", propGrid.Width.ToString())
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "ApplySplitBars", menuFile_PrefApplySplits.Checked.ToString())
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "ToolbarGeneral", menuView_ToolbarsGeneral.Checked.ToString)
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "ToolbarFormatting", menuView_ToolbarsFormatting.Checked.ToString)
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "ToolbarCelltypes", menuView_ToolbarsCelltypes.Checked.ToString)
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "FormulaBar", menuView_FormulaBar.Checked.ToString)
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "StatusBar", menuView_StatusBar.Checked.ToString)

        If Not e.Cancel AndAlso Not formPreview Is Nothing Then
            formPreview.Close()
        End If

        ' Restores the DialogResult kept in myDialogResult, so the caller sees that value and not
        ' one left by the prompts above.
        Me.DialogResult = myDialogResult   ' make sure the dialogresult is what it originally was
    End Sub

    Private Sub menuFile_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFile_Exit.Click
        Me.Close()
    End Sub

    Private Sub menuFile_PrefApplySplits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFile_PrefApplySplits.Click
        menuFile_PrefApplySplits.Checked = Not menuFile_PrefApplySplits.Checked
        ' Toggling split-bar application counts as a pending change, so closing will prompt.
        isDirty = True  ' this should be the only setting that marks the sheet dirty
    End Sub

    Private Sub menuFile_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFile_Save.Click
        If SpreadWrapper1.EditMode = True Then
            Spreadwrapper1.StopCellEditing()
        End If
        ' Goes to the save-as path only when glbFileName has never been set. Otherwise the current
        ' file is written again.
        FileSave(glbFileName Is Nothing)
    End Sub

    Private Sub menuFile_ApplyAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFile_ApplyAll.Click
        ApplyChanges()
    End Sub

    Private Sub menuFile_ApplyData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFile_ApplyData.Click
        ' True is passed here and nothing is passed for Apply All, so this route uses
        ' ApplyChanges' data-only form.
        ApplyChanges(True)
    End Sub

    ''' <summary>
    ''' Applies pending changes, then closes. It clears isDirty and sets changesApplied on success,
    ''' so OnClosing skips both CheckSpecialDirty and the prompt. If ApplyChanges returns False the
    ''' form stays open.
    ''' </summary>
    Private Sub menuFile_ApplyExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFile_ApplyExit.Click
        CheckSpecialDirty()
        If (isDirty = True) Then
            If (ApplyChanges() = False) Then
                Exit Sub
            Else
                isDirty = False
                changesApplied = True
            End If
        End If
        Me.Close()
    End Sub

    Private Sub menuFile_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFile_Reset.Click
        SpreadReset(True)
    End Sub

    Private Sub menuFile_Revert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFile_Revert.Click
        SpreadRevert()
    End Sub

    Private Sub menuFile_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFile_Preview.Click
        Preview()
    End Sub

    Private Sub menuSheet_SkinDesigner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFormat_SheetSkinDesigner.Click
        SkinDesigner()
    End Sub

    Private Sub menuSheet_PrintOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFormat_SheetPrintOptions.Click
        ' The dialog works on the spread itself. It is disposed explicitly because a form shown
        ' with ShowDialog is not disposed when it closes.
        Dim optionsDlg As New PrintOptionsDlg(Me.SpreadWrapper1)
        If (optionsDlg.ShowDialog(Me) = DialogResult.OK) Then
            isDirty = True
        End If
        optionsDlg.Dispose()
        propGrid.Refresh()
    End Sub

#Region " Activate Sheet "

    ''' <summary>
    ''' Rebuilds the Activate Sheet submenu with one item per sheet, in sheet order, each labelled
    ''' with its 1-based number and name, such as "1 - Sheet1". It must be rerun after sheets are
    ''' added, removed, reordered or renamed, because the popup and click handlers depend on the
    ''' items matching the sheets.
    ''' </summary>
    Private Sub UpdateActiveSheetMenu()
        Dim i As Integer

        menuFormat_SheetActivate.MenuItems.Clear()
        If spreadWrapper1.Sheets.Count >= 1 Then
            For i = 1 To spreadWrapper1.Sheets.Count
                menuFormat_SheetActivate.MenuItems.Add(i.ToString + " - " + SpreadWrapper1.Sheets(i - 1).SheetName, New EventHandler(AddressOf menuFormat_ActivateSheet_Click))
            Next
        End If
    End Sub

    Private Sub menuFormat_ActivateSheet_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFormat_SheetActivate.Popup
        Dim mnui As MenuItem

        ' Unchecks every item first, so only the active sheet's item is checked after the loop.
        For Each mnui In CType(sender, MenuItem).MenuItems
            mnui.Checked = False
        Next

        If (spreadWrapper1.ActiveSheetIndex >= 0) Then
            ' Indexes the submenu by ActiveSheetIndex, which depends on the one-item-per-sheet
            ' order that UpdateActiveSheetMenu builds.
            CType(sender, MenuItem).MenuItems(spreadWrapper1.ActiveSheetIndex).Checked = True
        End If
    End Sub

    Private Sub menuFormat_ActivateSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFormat_SheetActivate.Click
        ' Reads the sheet number back from the label text before the first space and makes it
        ' 0-based. For example, "3 - Sales" gives sheet index 2.
        Dim sheetNum As integer = CInt(CType(sender, MenuItem).Text.Split(" "c)(0)) - 1

        spreadWrapper1.ActiveSheetIndex = sheetNum
        ' Switches the property grid to the newly active sheet.
        ChangeSelectedObject(SelectedItem.Sheet)
    End Sub


#End Region
End Class
