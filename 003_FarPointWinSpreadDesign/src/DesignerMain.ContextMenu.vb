' Handles the designer form's menus, context menu, formula-bar buttons, in-place sheet renaming
' and several spread control events, keeping the sheet selection, the property grid and the status
' bar in step. Most handlers work on SpreadWrapper1.ActiveSheet and set isDirty when they change
' the document. Selection handlers clear the sheet selection, add new ranges, then call
' SelectionChangedUpdate and ChangeSelectedObject so the property grid follows the new scope. The
' shared ignoreEnterCell flag lets the auto-sort handler skip the next EnterCell, and
' HideRenameTextBox runs whenever a menu opens so the rename box is closed first. Printing stores
' the Preview setting in prevPreview and puts it back when the print message event reports
' BeginPrinting as False.
Option Strict Off
Option Explicit On 
Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form
    Implements IApplyEvents
#Region " General Menu "

    ''' <summary>
    ''' Asks for one row number, or for columns a number or letters, and makes that row or column
    ''' visible. Input that can't be read becomes -1 and is ignored. Example: for columns, typing 3
    ''' shows Columns(2), because the one-based entry is reduced by one before indexing.
    ''' </summary>
    Private Sub UnhideSpecific(ByVal isRow As Boolean)
        ' Compared against isRow throughout; True selects the row branch.
        Dim NUMBER_DEFAULT As Boolean = True

        Dim iUnhide As Integer
        Dim tiDialog As New TextInput

        '/* set dialog box text */
        tiDialog.TextInputInputBox.Left = tiDialog.TextInputInputBox.Left + 120
        ' With the line before, the input box moves 120 pixels right and shrinks by 120, so its
        ' right edge stays where it was and space opens on its left.
        tiDialog.TextInputInputBox.Width = tiDialog.TextInputInputBox.Width - 120
        If isRow = NUMBER_DEFAULT Then

            '/* set text to rows */
            tiDialog.Text = common.rm.GetString("TextInputDlgA")
            tiDialog.TextInputPrompt.Text = common.rm.GetString("TextInputPromptA")
            tiDialog.TextInputInputBox.Text = ""
        Else
            '/* set text to columns */
            tiDialog.Text = common.rm.GetString("TextInputDlgB")
            ' The column prompt is two resource strings joined by a line feed, so it shows on two
            ' lines.
            tiDialog.TextInputPrompt.Text = common.rm.GetString("TextInputPromptB1") & Chr(10) & common.rm.GetString("TextInputPromptB2")
            tiDialog.TextInputInputBox.Text = ""
        End If

        '/* show dialog and read result */
        tiDialog.HelpTopic = "SDUnhideDialog.html"
        ' Nothing changes unless the dialog closes with OK.
        If tiDialog.ShowDialog = DialogResult.OK Then
            Try
                '/* user entered a number */
                iUnhide = CInt(tiDialog.TextInputInputBox.Text)
            Catch ex As OverflowException
                ' A number too large for Integer becomes -1, which the iUnhide > 0 check below
                ' rejects.
                iUnhide = -1
            Catch ex As InvalidCastException
                ' Text that isn't a number is read as column letters only for columns. One is
                ' added to the index from ConvertLettersToIndex so it lands on the same one-based
                ' scale as a typed number, since one is taken off again before indexing. For rows
                ' such text becomes -1.
                If isRow = False Then
                    Dim text As String = tiDialog.TextInputInputBox.Text
                    iUnhide = common.ConvertLettersToIndex(text) + 1
                Else
                    iUnhide = -1
                End If
            End Try

            '/* valid number entered */
            If iUnhide > 0 Then
                isDirty = True
                If (isRow = NUMBER_DEFAULT) Then
                    ' A number past RowCount is ignored without a message. Example: 5 on a sheet
                    ' with 10 rows shows Rows(4).
                    If iUnhide <= SpreadWrapper1.ActiveSheet.RowCount Then
                        SpreadWrapper1.ActiveSheet.Rows(iUnhide - 1).Visible = True
                    End If
                Else
                    ' Same rule for columns, checked against ColumnCount.
                    If iUnhide <= SpreadWrapper1.ActiveSheet.ColumnCount Then
                        SpreadWrapper1.ActiveSheet.Columns(iUnhide - 1).Visible = True
                    End If
                End If
            End If

        End If


    End Sub
    
    ''' <summary>
    ''' Rebuilds the Format menu each time it opens, from what the property grid currently shows.
    ''' Only the Rows, Columns or Cells submenu matching a selected Row, Column or Cell is visible,
    ''' and the Freeze and Unfreeze items are toggled from the sheet's frozen counts.
    ''' </summary>
    Private Sub menuFormat_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat.Popup
        Dim i As Integer
        Me.HideRenameTextBox()

        If TypeOf propGrid.SelectedObject Is Column Then
            menuFormat_Rows.Visible = False
            menuFormat_Columns.Visible = True
            menuFormat_Cells.Visible = False

            ' Unhide starts disabled and is enabled only if at least one column is hidden; the
            ' scan stops at the first hidden column it finds.
            menuFormat_ColumnsUnHide.Enabled = False
            For i = 0 To SpreadWrapper1.ActiveSheet.ColumnCount - 1
                If SpreadWrapper1.ActiveSheet.Columns(i).Visible = False Then
                    menuFormat_ColumnsUnHide.Enabled = True
                    Exit For
                End If
            Next i

            ' With any frozen columns only Unfreeze is offered, otherwise only Freeze.
            If SpreadWrapper1.ActiveSheet.FrozenColumnCount > 0 Then
                menuFormat_UnfrozenFrame.Enabled = True
                menuFormat_FrozenFrame.Enabled = False
            Else
                menuFormat_UnfrozenFrame.Enabled = False
                menuFormat_FrozenFrame.Enabled = True
            End If

        ElseIf TypeOf propGrid.SelectedObject Is Row Then
            menuFormat_Rows.Visible = True
            menuFormat_Columns.Visible = False
            menuFormat_Cells.Visible = False

            ' Same check as for columns: enabled only when some row is hidden.
            menuFormat_RowsUnHide.Enabled = False

            For i = 0 To SpreadWrapper1.ActiveSheet.RowCount - 1
                If SpreadWrapper1.ActiveSheet.Rows(i).Visible = False Then
                    menuFormat_RowsUnHide.Enabled = True
                    Exit For
                End If
            Next i

            ' Frozen rows decide the Freeze and Unfreeze items for a row selection.
            If SpreadWrapper1.ActiveSheet.FrozenRowCount > 0 Then
                menuFormat_UnfrozenFrame.Enabled = True
                menuFormat_FrozenFrame.Enabled = False
            Else
                menuFormat_UnfrozenFrame.Enabled = False
                menuFormat_FrozenFrame.Enabled = True
            End If
        ElseIf TypeOf propGrid.SelectedObject Is Cell Then
            menuFormat_Rows.Visible = False
            menuFormat_Columns.Visible = False
            menuFormat_Cells.Visible = True

            ' For a cell selection, Unfreeze needs both frozen rows and frozen columns; a sheet
            ' with only one of them frozen offers Freeze instead.
            If SpreadWrapper1.ActiveSheet.FrozenRowCount > 0 And SpreadWrapper1.ActiveSheet.FrozenColumnCount > 0 Then
                menuFormat_UnfrozenFrame.Enabled = True
                menuFormat_FrozenFrame.Enabled = False
            Else
                menuFormat_UnfrozenFrame.Enabled = False
                menuFormat_FrozenFrame.Enabled = True
            End If
        Else
            ' Any other selected object, such as the spread or a sheet, hides all three submenus
            ' and disables both frame items.
            menuFormat_Rows.Visible = False
            menuFormat_Columns.Visible = False
            menuFormat_Cells.Visible = False

            menuFormat_UnfrozenFrame.Enabled = False
            menuFormat_FrozenFrame.Enabled = False
        End If

        ' Sort is enabled only when the selection combo box is at index 2.
        If Me.cboSelect.SelectedIndex = 2 Then
            menuFormat_Sort.Enabled = True
        Else
            menuFormat_Sort.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Sheet and Add Sheet stay enabled in every case; the items that act on an existing sheet, and
    ''' View Zoom, are enabled only while at least one sheet exists.
    ''' </summary>
    Private Sub UpdateSheetMenu()
        menuFormat_Sheet.Enabled = True
        menuFormat_SheetAdd.Enabled = True
        If SpreadWrapper1.Sheets.Count > 0 Then
            menuFormat_SheetDelete.Enabled = True
            menuFormat_SheetActivate.Enabled = True
            menuFormat_SheetSettings.Enabled = True
            menuFormat_SheetRename.Enabled = True
            menuFormat_SheetPrintOptions.Enabled = True
            menuFormat_SheetSkinDesigner.Enabled = True
            menuView_Zoom.Enabled = True
        Else
            menuFormat_SheetDelete.Enabled = False
            menuFormat_SheetActivate.Enabled = False
            menuFormat_SheetSettings.Enabled = False
            menuFormat_SheetRename.Enabled = False
            menuFormat_SheetPrintOptions.Enabled = False
            menuFormat_SheetSkinDesigner.Enabled = False
            menuView_Zoom.Enabled = False
        End If

    End Sub
#End Region

#Region "Help Menu"


    ''' <summary>
    ''' Builds a help topic file name from the control that asked for help and from what the
    ''' property grid shows, then opens it with common.DisplayHelp. The property grid gives a
    ''' property topic, the form, spread or a combo box gives a topic for the selected object's
    ''' type, a text box gives the formula bar topic, and any other sender gives the general
    ''' designer topic.
    ''' </summary>
    Private Sub DesignerHelpRequested(ByVal sender As Object)
        Dim s As String
        If TypeOf sender Is PropertyGrid Then
            s = propGrid.SelectedGridItem.Label
            ' When the selected grid item sits under a parent property, the topic is built from
            ' the parent value's full runtime type name, a tilde and the item's label, so nested
            ' properties find their own type's page.
            If Not (propGrid.SelectedGridItem.Parent Is Nothing Or Not propGrid.SelectedGridItem.Parent.GridItemType = System.Windows.Forms.GridItemType.Property) Then
                s = propGrid.SelectedGridItem.Parent.Value.GetType.ToString & "~" & s
                common.DisplayHelp(SpreadWrapper1, "FarPoint.Win.Spread~" & s & ".html")
            Else
                ' Otherwise the label is taken as a property of the selected object, whose type
                ' picks the topic prefix; a selected object of none of these types opens no help.
                If TypeOf propGrid.SelectedObject Is FpSpread Then
                    common.DisplayHelp(SpreadWrapper1, "FarPoint.Win.Spread~FarPoint.Win.Spread.FpSpread~" & s & ".html")
                ElseIf TypeOf propGrid.SelectedObject Is SheetView Then
                    common.DisplayHelp(SpreadWrapper1, "FarPoint.Win.Spread~FarPoint.Win.Spread.SheetView~" & s & ".html")
                ElseIf TypeOf propGrid.SelectedObject Is Row Then
                    common.DisplayHelp(SpreadWrapper1, "FarPoint.Win.Spread~FarPoint.Win.Spread.Row~" & s & ".html")
                ElseIf TypeOf propGrid.SelectedObject Is Column Then
                    common.DisplayHelp(SpreadWrapper1, "FarPoint.Win.Spread~FarPoint.Win.Spread.Column~" & s & ".html")
                ElseIf TypeOf propGrid.SelectedObject Is Cell Then
                    common.DisplayHelp(SpreadWrapper1, "FarPoint.Win.Spread~FarPoint.Win.Spread.Cell~" & s & ".html")
                End If
            End If

        ElseIf TypeOf sender Is DesignerMain Or TypeOf sender Is FpSpread Or _
                TypeOf sender Is System.Windows.Forms.ComboBox Then

            ' Type-level topics, one per selectable object type; other types open nothing.
            If TypeOf propGrid.SelectedObject Is FpSpread Then
                common.DisplayHelp(SpreadWrapper1, "FarPoint.Win.Spread~FarPoint.Win.Spread.FpSpread.html")
            ElseIf TypeOf propGrid.SelectedObject Is SheetView Then
                common.DisplayHelp(SpreadWrapper1, "FarPoint.Win.Spread~FarPoint.Win.Spread.SheetView.html")
            ElseIf TypeOf propGrid.SelectedObject Is Row Then
                common.DisplayHelp(SpreadWrapper1, "FarPoint.Win.Spread~FarPoint.Win.Spread.Row.html")
            ElseIf TypeOf propGrid.SelectedObject Is Column Then
                common.DisplayHelp(SpreadWrapper1, "FarPoint.Win.Spread~FarPoint.Win.Spread.Column.html")
            ElseIf TypeOf propGrid.SelectedObject Is Cell Then
                common.DisplayHelp(SpreadWrapper1, "FarPoint.Win.Spread~FarPoint.Win.Spread.Cell.html")
            End If
        ElseIf TypeOf sender Is System.Windows.Forms.TextBox Then
            common.DisplayHelp(SpreadWrapper1, "SDFormulaBar.html")
        Else
            common.DisplayHelp(SpreadWrapper1, "spwin-spdesigner.html")
        End If
    End Sub

#End Region

#Region " Spread Events "
    ''' <summary>
    ''' Puts back the Preview value that menuFile_Print_Click stored in prevPreview, once the event
    ''' reports BeginPrinting as False.
    ''' </summary>
    Private Sub SpreadWrapper1_PrintMessageBox(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.PrintMessageBoxEventArgs) Handles SpreadWrapper1.PrintMessageBox
        If e.BeginPrinting = False Then
            SpreadWrapper1.ActiveSheet.PrintInfo.Preview = Me.prevPreview
        End If
    End Sub
    ''' <summary>
    ''' Any typing in a cell editor marks the document changed.
    ''' </summary>
    Private Sub SpreadWrapper1_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles SpreadWrapper1.EditChange
        isDirty = True
    End Sub
#End Region

#Region " Format Menu "
    ''' <summary>
    ''' The sort dialog opens only while something is selected, and only an OK result marks the
    ''' document changed.
    ''' </summary>
    Private Sub menuFormat_Sort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_Sort.Click
        If SpreadWrapper1.ActiveSheet.SelectionCount > 0 Then
            Dim sort As New SortDlg(SpreadWrapper1)
            If sort.ShowDialog(Me) = DialogResult.OK Then
                isDirty = True
            End If
        End If
    End Sub

#End Region

#Region " Formula Bar "
    ''' <summary>
    ''' The Set and Cancel buttons are enabled only while the formula bar holds text.
    ''' </summary>
    Private Sub txtEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.TextChanged
        Dim Enable As Boolean
        If txtEdit.Text.Length > 0 Then
            Enable = True
        Else
            Enable = False
        End If
        tbnSet.Enabled = Enable
        tbnCancel.Enabled = Enable
    End Sub
#End Region

#Region " Format Menu "
    Private Sub menuFormat_SpreadOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_SpreadOptions.Click
        Dim opts As New SpreadOptionsDlg(SpreadWrapper1)
        ' Cancelling the options dialog leaves isDirty as it was.
        If opts.ShowDialog(Me) = DialogResult.OK Then
            isDirty = True
        End If
    End Sub
#End Region

#Region " File Menu "
    Private Sub menuFile_PrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFile_PrintPreview.Click
        PrintPreview()
    End Sub

    ''' <summary>
    ''' With no sheets nothing is printed. The Preview setting is saved before printing so
    ''' SpreadWrapper1_PrintMessageBox can restore it afterwards.
    ''' </summary>
    Private Sub menuFile_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFile_Print.Click
        If (SpreadWrapper1.Sheets.Count > 0) Then
            prevPreview = SpreadWrapper1.ActiveSheet.PrintInfo.Preview
            SpreadWrapper1.PrintSheet(SpreadWrapper1.ActiveSheetIndex)
        End If
    End Sub

#End Region

#Region " Context Menu "
    ''' <summary>
    ''' Opens the header editor for one selection of whole rows or whole columns, limiting the
    ''' header number spinner to the selected range and the index spinner to the header's own rows
    ''' or columns. Example: rows 4 to 6 (Row 4, RowCount 3) give a header number range of 4 to 6
    ''' starting at 4, and a row header with 2 columns gives an index range of 0 to 1.
    ''' </summary>
    Private Sub ModifyHeaders(ByVal isRow As Boolean)
        Dim ROWS_DEFAULT As Boolean = True
        Dim Sel As FarPoint.Win.Spread.Model.CellRange

        ' Zero or several selected ranges show an error instead of the dialog.
        If SpreadWrapper1.ActiveSheet.SelectionCount = 1 Then
            Dim d As New HeaderEditForm(CType(SpreadWrapper1, FpSpread), isRow)

            Sel = SpreadWrapper1.ActiveSheet.GetSelection(0)
            ' A Column of -1 means the range spans whole rows; a row request on any other range
            ' opens no dialog, though the form is still created and disposed.
            If isRow = ROWS_DEFAULT And Sel.Column = -1 Then
                d.HeaderNumberSpinScroll.Minimum = Sel.Row
                d.HeaderNumberSpinScroll.Maximum = Sel.Row + Sel.RowCount - 1
                d.HeaderNumberSpinScroll.Value = Sel.Row
                d.IndexSpinScroll.Minimum = 0
                d.IndexSpinScroll.Maximum = SpreadWrapper1.ActiveSheet.RowHeader.Columns.Count - 1
                d.IndexSpinScroll.Value = 0
                If d.ShowDialog(Me) = DialogResult.OK Then
                    isDirty = True
                End If
            ElseIf isRow = False And Sel.Row = -1 Then
                d.HeaderNumberSpinScroll.Minimum = Sel.Column
                d.HeaderNumberSpinScroll.Maximum = Sel.Column + Sel.ColumnCount - 1
                d.HeaderNumberSpinScroll.Value = Sel.Column
                d.IndexSpinScroll.Minimum = 0
                d.IndexSpinScroll.Maximum = SpreadWrapper1.ActiveSheet.ColumnHeader.Rows.Count - 1
                d.IndexSpinScroll.Value = 0
                If d.ShowDialog(Me) = DialogResult.OK Then
                    isDirty = True
                End If
            End If
            ' The form is disposed whether or not it was shown, and the grid is refreshed so
            ' header changes appear.
            d.Dispose()
            propGrid.Refresh()
        Else
            common.ErrorSingleSelectionOnly()
        End If
    End Sub

    ''' <summary>
    ''' Decides rows or columns from the first selected range: a Column of -1 means whole rows, and
    ''' anything else is passed as a column request.
    ''' </summary>
    Private Sub menuContext_Headers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_Headers.Click, _
    menuFormat_RowsHeaders.Click, _
    menuFormat_ColumnsHeaders.Click


        Dim range As FarPoint.Win.Spread.Model.CellRange
        range = SpreadWrapper1.ActiveSheet.GetSelection(0)
        If Not range Is Nothing Then
            ModifyHeaders(range.Column = -1)
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole sheet. The selection is cleared, the status bar and property grid are
    ''' pointed at the sheet, then a range with -1 for row, column and both counts is added.
    ''' </summary>
    Private Sub ContextSelectAllSheet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEdit_SelectAllSheet.Click, _
    menuContext_SelectAllSheet.Click


        SpreadWrapper1.ActiveSheet.ClearSelection()
        sbpSelect.Text = "Sheet(" & SpreadWrapper1.ActiveSheet.SheetName & ")"
        sbpRange.Text = ""
        ChangeSelectedObject(DesignerMain.SelectedItem.Sheet)
        SpreadWrapper1.ActiveSheet.AddSelection(-1, -1, -1, -1)
    End Sub

    ''' <summary>
    ''' Selects every cell once VerifyLargeSelection approves the row count times the column count.
    ''' Example: 1000 rows by 50 columns passes 50000. The same full range is handed to the sheet,
    ''' the status bar and SelectionChangedUpdate so they agree.
    ''' </summary>
    Private Sub ContextSelectAllCells_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEdit_SelectAllCells.Click, _
    menuContext_SelectAllCells.Click
        ' The work continues only when VerifyLargeSelection returns this value.
        Dim PROMPT As Boolean = True

        If VerifyLargeSelection(SpreadWrapper1.ActiveSheet.RowCount * SpreadWrapper1.ActiveSheet.ColumnCount) = PROMPT Then
            ' warning dialog answered by user - continue
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            SpreadWrapper1.ActiveSheet.ClearSelection()
            SpreadWrapper1.ActiveSheet.AddSelection(0, 0, SpreadWrapper1.ActiveSheet.RowCount, SpreadWrapper1.ActiveSheet.ColumnCount)
            sbpSelect.Text = "Cells"
            SetStatusBarSelection(New FarPoint.Win.Spread.Model.CellRange(0, 0, SpreadWrapper1.ActiveSheet.RowCount, SpreadWrapper1.ActiveSheet.ColumnCount), True)
            SelectionChangedUpdate(0, SpreadWrapper1.ActiveSheet.RowCount, 0, SpreadWrapper1.ActiveSheet.ColumnCount)
            ChangeSelectedObject(DesignerMain.SelectedItem.SelectedItem)
            ' The wait cursor is reset only on this path; a refused selection never set it.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Selects only the cells that hold a value, inside the block from the top-left cell to the
    ''' last row and column with data, adding one 1-by-1 range per such cell.
    ''' </summary>
    Private Sub ContextSelectAllData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEdit_SelectAllData.Click, _
    menuContext_SelectAllData.Click
        Dim PROMPT As Boolean = True

        Dim iLastNonEmptyRow As Integer = SpreadWrapper1.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        Dim iLastNonEmptyColumn As Integer = SpreadWrapper1.ActiveSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)

        Dim r, c, iCount As Integer
        ' -1 from either call means no data, and the handler leaves the selection untouched.
        If iLastNonEmptyRow = -1 Or iLastNonEmptyColumn = -1 Then
            Exit Sub
        End If
        ' First pass only counts non-empty cells for the size check. It stops once the count
        ' exceeds maxItems, so the count handed to VerifyLargeSelection is at most maxItems plus
        ' one and a very large sheet is not scanned in full here.
        For r = 0 To iLastNonEmptyRow
            For c = 0 To iLastNonEmptyColumn
                If Not SpreadWrapper1.ActiveSheet.Cells(r, c).Value Is Nothing Then
                    iCount = iCount + 1
                    If iCount > maxItems Then
                        Exit For
                    End If
                End If
            Next c
            If iCount > maxItems Then
                Exit For
            End If
        Next r
        ' Only after approval is the selection replaced; refusing keeps the previous selection.
        If VerifyLargeSelection(iCount) = PROMPT Then
            ' warning dialog answered by user - continue
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            SpreadWrapper1.ActiveSheet.ClearSelection()
            For r = 0 To iLastNonEmptyRow
                For c = 0 To iLastNonEmptyColumn
                    If Not SpreadWrapper1.ActiveSheet.Cells(r, c).Value Is Nothing Then
                        ' Cells already selected don't get a second range.
                        If SpreadWrapper1.ActiveSheet.Models.Selection.IsSelected(r, c) = False Then
                            SpreadWrapper1.ActiveSheet.AddSelection(r, c, 1, 1)
                        End If
                    End If
                Next c
            Next r
            sbpSelect.Text = "Cells"
            ' If the data block held no values, no range is added and the property grid keeps its
            ' previous objects.
            If SpreadWrapper1.ActiveSheet.SelectionCount > 0 Then

                ' set properties grid scope to ActiveSelection
                Dim cellList(SpreadWrapper1.ActiveSheet.SelectionCount - 1) As Object

                Dim i As Integer
                Dim sel As FarPoint.Win.Spread.Model.CellRange
                For i = 0 To SpreadWrapper1.ActiveSheet.SelectionCount - 1
                    sel = SpreadWrapper1.ActiveSheet.GetSelection(i)
                    ' Each range's top-left corner names its cell, which is the whole range for
                    ' these 1-by-1 selections.
                    cellList(i) = SpreadWrapper1.ActiveSheet.Cells(sel.Row, sel.Column)
                Next i

                propGrid.SelectedObjects = cellList
                ' Toolbar font, alignment and lock buttons follow the active cell, not the whole
                ' selection.
                UpdateToolbarButtons(SpreadWrapper1.ActiveSheet.ActiveCell.Font, SpreadWrapper1.ActiveSheet.ActiveCell.HorizontalAlignment, SpreadWrapper1.ActiveSheet.ActiveCell.Locked)
                ChangeSelectedObject(DesignerMain.SelectedItem.SelectedItem)
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Any cell edit in progress ends before the menu shows, and the Span and Lock check marks are
    ''' copied from the toolbar buttons so menu and toolbar agree.
    ''' </summary>
    Private Sub contextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles contextMenu1.Popup
        SpreadWrapper1.StopCellEditing()
        menuContext_Span.Checked = tbnSpan.Pushed
        menuContext_Lock.Checked = tbnLock.Pushed
    End Sub

    ''' <summary>
    ''' Toggles from the toolbar button's state rather than the menu check mark, then stores the new
    ''' state back on the button, so the menu item and toolbar button stay in step.
    ''' </summary>
    Private Sub menuContext_Lock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_Lock.Click, _
    menu_CellsLock.Click
        Dim checked As Boolean = Not tbnLock.Pushed
        Lock(checked)
        tbnLock.Pushed = checked
    End Sub

    ''' <summary>
    ''' Same toggle pattern as locking, driven by the Span toolbar button.
    ''' </summary>
    Private Sub menuContext_Span_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_Span.Click, _
    menu_CellsSpan.Click
        Dim checked As Boolean = Not tbnSpan.Pushed
        Span(checked)
        tbnSpan.Pushed = checked
    End Sub

    Private Sub menuContext_Borders_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_Borders.Click, _
    menu_CellsBorders.Click
        BorderEditor()
        ' Refreshed so border changes made in the editor show in the property grid.
        propGrid.Refresh()
    End Sub
#End Region

#Region " Inplace Sheetname Editing "
    ''' <summary>
    ''' Lays RenameTextBox over the sheet tab at sheetIndex, sized to the tab and filled with the
    ''' active sheet's name. Its top is the tab's top plus caption and menu heights minus 4, plus
    ''' the height of each visible toolbar and the formula bar, minus the status bar height.
    ''' </summary>
    Private Sub RenameSheetInPlace(ByVal sheetIndex As Integer)
        Dim ENABLED As Boolean = True
        Dim rtb As Rectangle = SpreadWrapper1.GetSheetTabRectangle(sheetIndex)
        RenameTextBox.AutoSize = False
        RenameTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        RenameTextBox.Left = rtb.Left
        ' Example: a tab top of 10 with a caption of 23 and a menu of 19 gives 48 before toolbars
        ' are added.
        RenameTextBox.Top = rtb.Top + System.Windows.Forms.SystemInformation.CaptionHeight + System.Windows.Forms.SystemInformation.MenuHeight - 4

        ' Each visible bar above the spread pushes the box down by its own height; hidden ones add
        ' nothing.
        If tbGeneral.Visible = ENABLED Then
            RenameTextBox.Top = RenameTextBox.Top + tbGeneral.Height
        End If
        If tbFormat.Visible = ENABLED Then
            RenameTextBox.Top = RenameTextBox.Top + tbFormat.Height
        End If
        If tbCellType.Visible = ENABLED Then
            RenameTextBox.Top = RenameTextBox.Top + tbCellType.Height
        End If
        If pnlFormulaBar.Visible = ENABLED Then
            RenameTextBox.Top = RenameTextBox.Top + pnlFormulaBar.Height
        End If
        RenameTextBox.Top = RenameTextBox.Top - statusBar1.Height
        RenameTextBox.Width = rtb.Width
        RenameTextBox.Height = rtb.Height
        RenameTextBox.Text = SpreadWrapper1.ActiveSheet.SheetName
        ' All text is selected so typing replaces the old name.
        RenameTextBox.SelectAll()
        RenameTextBox.Visible = True
        RenameTextBox.BringToFront()
        RenameTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Enter with non-empty text renames the active sheet and updates the status bar; Escape, or
    ''' Enter on empty text, only closes the box. HideRenameTextBox empties the box before focus
    ''' returns to the spread, so a LostFocus that follows finds it empty and applies nothing again,
    ''' which is how Escape discards the edit.
    ''' </summary>
    Private Sub RenameTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RenameTextBox.KeyDown
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Escape) Then
            If e.KeyCode = Keys.Enter And RenameTextBox.Text.Length > 0 Then
                SpreadWrapper1.ActiveSheet.SheetName = RenameTextBox.Text
                sbpSelect.Text = "Sheet(" & SpreadWrapper1.Sheets(SpreadWrapper1.ActiveSheetIndex).SheetName & ")"
                isDirty = True
            End If
            Me.HideRenameTextBox()
            SpreadWrapper1.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Leaving the box while it still holds text commits that text as the active sheet's name, so
    ''' clicking elsewhere keeps the edit.
    ''' </summary>
    Private Sub RenameTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RenameTextBox.LostFocus
        If RenameTextBox.Text.Length > 0 Then
            SpreadWrapper1.ActiveSheet.SheetName = RenameTextBox.Text
            sbpSelect.Text = "Sheet(" & SpreadWrapper1.Sheets(SpreadWrapper1.ActiveSheetIndex).SheetName & ")"
            isDirty = True
        End If
        Me.HideRenameTextBox()
    End Sub


    Private Sub menuSheet_Rename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_SheetRename.Click
        RenameSheetInPlace(SpreadWrapper1.ActiveSheetIndex)
    End Sub


    ''' <summary>
    ''' The event is cancelled after the rename box is shown, stopping the control's own
    ''' double-click handling.
    ''' </summary>
    Private Sub SpreadWrapper1_SheetTabDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetTabDoubleClickEventArgs) Handles SpreadWrapper1.SheetTabDoubleClick
        RenameSheetInPlace(e.SheetTabIndex)
        e.Cancel = True
    End Sub
#End Region

#Region " Sheet Tab Click "
    ''' <summary>
    ''' Right-button clicks change nothing. A left click on the tab that is already active selects
    ''' the sheet in the property grid, and any left click writes the clicked tab's name to the
    ''' status bar.
    ''' </summary>
    Private Sub SpreadWrapper1_SheetTabClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetTabClickEventArgs) Handles SpreadWrapper1.SheetTabClick
        If System.Windows.Forms.Control.MouseButtons = System.Windows.Forms.MouseButtons.Right Then
            Return
        End If

        If e.SheetTabIndex = SpreadWrapper1.ActiveSheetIndex Then
            ChangeSelectedObject(DesignerMain.SelectedItem.Sheet)
        End If
        sbpSelect.Text = "Sheet(" & SpreadWrapper1.Sheets(e.SheetTabIndex).SheetName & ")"
    End Sub
#End Region

#Region " Row and Column Size "

    ''' <summary>
    ''' Resizes each row, or each column, of every whole-row or whole-column selected range to the
    ''' preferred size the sheet reports, skipping sizes of zero or less; ranges of the other kind
    ''' are passed over. Example: a range with Row 2 and RowCount 3 resizes rows 2, 3 and 4.
    ''' </summary>
    Private Sub SetSelectionAutoFit(ByVal isRow As Boolean)
        Dim ROW_DEFAULT As Boolean = True
        Dim sel As FarPoint.Win.Spread.Model.CellRange
        Dim i, c, r As Integer
        Dim avg As Single
        ' The outer loop's upper bound is fixed when it starts, so reusing c as the column counter
        ' below does not change how many ranges are visited.
        c = SpreadWrapper1.ActiveSheet.SelectionCount
        If c > 0 Then
            ' The document is marked changed as soon as any selection exists, before any size is
            ' applied.
            isDirty = True
            For i = 0 To c - 1
                sel = SpreadWrapper1.ActiveSheet.GetSelection(i)
                If sel.Column = -1 And isRow = ROW_DEFAULT Then
                    For r = 0 To sel.RowCount - 1
                        avg = SpreadWrapper1.ActiveSheet.GetPreferredRowHeight(r + sel.Row, True)
                        If avg > 0 Then
                            SpreadWrapper1.ActiveSheet.Rows(r + sel.Row).Height = avg
                        End If
                    Next r
                ElseIf sel.Row = -1 And isRow = False Then
                    For c = 0 To sel.ColumnCount - 1
                        avg = SpreadWrapper1.ActiveSheet.GetPreferredColumnWidth(c + sel.Column, True)
                        If avg > 0 Then
                            SpreadWrapper1.ActiveSheet.Columns(c + sel.Column).Width = avg
                        End If
                    Next c
                End If
            Next i
        End If


    End Sub

    Private Sub RowsAutoFit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_RowsAutoFit.Click
        ' Auto-fit runs only when GetSelectionRowHeight returns True; True is passed for rows and
        ' False for columns.
        If GetSelectionRowHeight(True) = True Then
            SetSelectionAutoFit(True)
        End If
    End Sub

    Private Sub ColumnsAutoFit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_ColumnsAutoFit.Click
        If GetSelectionRowHeight(False) = True Then
            SetSelectionAutoFit(False)
        End If
    End Sub
#End Region

#Region " Menu Events "
    ''' <summary>
    ''' Opening this menu, and each of the other three below, closes any open rename box first.
    ''' </summary>
    Private Sub menuFile_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFile.Popup
        Me.HideRenameTextBox()
    End Sub
    Private Sub menuView_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuView.Popup
        Me.HideRenameTextBox()
    End Sub
    Private Sub menuEdit_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEdit.Popup
        Me.HideRenameTextBox()
    End Sub
    Private Sub menuHelp_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuHelp.Popup
        Me.HideRenameTextBox()
    End Sub
#End Region

#Region " FormulaBar-Edit Methods "

    ''' <summary>
    ''' Does nothing when the box is already hidden. Clearing the text before hiding is what keeps
    ''' RenameTextBox_LostFocus from renaming the sheet again.
    ''' </summary>
    Private Sub HideRenameTextBox()
        Dim ENABLED As Boolean = True
        If Me.RenameTextBox.Visible = ENABLED Then
            Me.RenameTextBox.Text = Nothing
            Me.RenameTextBox.Visible = False
            Me.RenameTextBox.SendToBack()
        End If

    End Sub

    ''' <summary>
    ''' Entering the formula bar enables Edit and Cancel; the formula toolbar is enabled only while
    ''' a sheet exists.
    ''' </summary>
    Private Sub txtEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.Enter
        tbnEdit.Enabled = True
        tbnCancel.Enabled = True
        If (SpreadWrapper1.Sheets.Count > 0) Then
            tbFormula.Enabled = True
        End If
    End Sub

    Private Sub txtEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.Leave
        ' Cancel is only offered while the formula bar has focus.
        tbnCancel.Enabled = False
    End Sub

#End Region

#Region " EnterCell "

    ''' <summary>
    ''' Makes the entered cell the only selected one and points the selection handlers, property
    ''' grid and status bar at it. A pending ignoreEnterCell, set by the auto-sort handler, swallows
    ''' exactly one call and is reset here.
    ''' </summary>
    Private Sub SpreadWrapper1_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles SpreadWrapper1.EnterCell
        Dim SKIP As Boolean = True
        If ignoreEnterCell = SKIP Then
            ignoreEnterCell = False
            Exit Sub
        End If
        ' A sheet with no rows or no columns skips everything, including SetCellPosition.
        If SpreadWrapper1.ActiveSheet.RowCount = 0 Or SpreadWrapper1.ActiveSheet.ColumnCount = 0 Then
            Exit Sub
        End If

        ' A negative row or column index skips the selection update, but SetCellPosition still
        ' runs below.
        If e.Row >= 0 And e.Column >= 0 Then
            SpreadWrapper1.ActiveSheet.ClearSelection()
            SpreadWrapper1.ActiveSheet.SetActiveCell(e.Row, e.Column)
            If Not SpreadWrapper1.ActiveSheet.Models.Selection.IsSelected(e.Row, e.Column) Then
                SpreadWrapper1.ActiveSheet.AddSelection(e.Row, e.Column, 1, 1)
            End If
            SelectionChangedUpdate(e.Row, 1, e.Column, 1)
            sbpSelect.Text = "Cells"
            ChangeSelectedObject(DesignerMain.SelectedItem.SelectedItem, SpreadWrapper1.ActiveSheet.Cells(SpreadWrapper1.ActiveSheet.ActiveRowIndex, SpreadWrapper1.ActiveSheet.ActiveColumnIndex))
            propGrid.SelectedObject = SpreadWrapper1.ActiveSheet.Cells(SpreadWrapper1.ActiveSheet.ActiveRowIndex, SpreadWrapper1.ActiveSheet.ActiveColumnIndex)
            ChangeSelectedCell(SpreadWrapper1.ActiveSheet.ActiveRowIndex, SpreadWrapper1.ActiveSheet.ActiveColumnIndex)
        End If
        SetCellPosition()
    End Sub

#End Region

#Region " Mouse Click "
    ''' <summary>
    ''' Decides on each right-button press whether the spread shows contextMenu1. No active sheet
    ''' gives no menu, and neither does a sheet with no rows unless a Column is selected, or no
    ''' columns unless a Row is selected.
    ''' </summary>
    Private Sub SpreadWrapper1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SpreadWrapper1.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If SpreadWrapper1.ActiveSheet Is Nothing Then
                SpreadWrapper1.ContextMenu = Nothing
            ElseIf SpreadWrapper1.ActiveSheet.RowCount = 0 And Not TypeOf propGrid.SelectedObject Is Column Or SpreadWrapper1.ActiveSheet.ColumnCount = 0 And Not TypeOf propGrid.SelectedObject Is Row Then
                SpreadWrapper1.ContextMenu = Nothing
            Else
                SpreadWrapper1.ContextMenu = contextMenu1
            End If
        End If
    End Sub
#End Region

#Region " Prevent AutoSort On Column Button "
    ''' <summary>
    ''' Cancels the control's own sorting on a column header click and selects that whole column
    ''' instead: the active cell moves to row 0 of the column, and a range with Row -1 and
    ''' ColumnCount 1 is added. ignoreEnterCell is set so the next EnterCell is skipped instead of
    ''' narrowing the selection to one cell.
    ''' </summary>
    Private Sub SpreadWrapper1_AutoSortingColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoSortingColumnEventArgs) Handles SpreadWrapper1.AutoSortingColumn
        e.Cancel = True
        SpreadWrapper1.ActiveSheet.ClearSelection()
        SpreadWrapper1.ActiveSheet.ActiveColumnIndex = e.Column
        SpreadWrapper1.ActiveSheet.ActiveRowIndex = 0
        SpreadWrapper1.ActiveSheet.AddSelection(-1, e.Column, -1, 1)
        SelectionChangedUpdate(-1, -1, e.Column, 1)
        SetCellPosition()
        ignoreEnterCell = True
    End Sub
#End Region

#Region " Handle SheetChanged instead of looking for contextual changes. "
    ''' <summary>
    ''' Any sheet change rebuilds the menus through SetupMenus and marks the document changed.
    ''' </summary>
    Private Sub SpreadWrapper1_SheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpreadWrapper1.SheetChanged
        Me.SetupMenus()
        isDirty = True
    End Sub
#End Region
End Class
