' Handles the designer's menu bar and other form events: applying or discarding changes on exit,
' picking what the property grid shows, opening option dialogs, row and column commands, help
' lookups, in-place sheet renaming and property edits. Most row and column commands forward to the
' selection helpers shared with the context menu, and every change sets the shared isDirty flag.
' On closing, CheckSpecialDirty compares counts saved in fields with the control's current state,
' since some changes set no flag. The form then asks to apply or save, and finally stores window
' and splitter settings through SaveSetting.
Imports Microsoft.Win32
Imports FarPoint.Win.Spread.UndoRedo

Partial Public Class MainForm

#Region "File Menu"
    Private Sub MenuFilePreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFilePreview.Click
        Preview()
    End Sub


    Private Sub MenuFileApplyAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFileApplyAll.Click
        ' False applies everything; the data-only menu passes True instead.
        ApplyChanges(False)
    End Sub

    Private Sub MenuFileApplyData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFileApplyData.Click
        ApplyChanges(True)
    End Sub

    ''' <summary>
    ''' Pane, sheet and named-style counts can change without any handler setting isDirty. Comparing
    ''' them with the rowPaneCount, colPaneCount, sheetCount and styleCount fields catches those
    ''' changes. Once isDirty is True, nothing is checked.
    ''' </summary>
    Private Sub CheckSpecialDirty()
        If isDirty = False Then
            If rowPaneCount <> SpreadWrapper1.GetRowViewportCount() Or colPaneCount <> SpreadWrapper1.GetColumnViewportCount() Then
                isDirty = True
            End If
            If sheetCount <> SpreadWrapper1.Sheets.Count Then
                isDirty = True
            End If

            If styleCount <> SpreadWrapper1.NamedStyles.Count Then
                isDirty = True
            End If
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        CheckSpecialDirty()
        Dim result As DialogResult
        If isDirty = True Then
            ' When the designer runs inside a host, changes are applied back to the host's
            ' control; run standalone, they are saved to a file instead.
            If Not invokedStandAlone Then
                result = MessageBox.Show("Would you like to apply changes to the fpSpread control?", "Apply changes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = System.Windows.Forms.DialogResult.Cancel Then
                    ' Cancelling keeps the form open, but execution still falls through to the
                    ' settings writes below.
                    e.Cancel = True
                ElseIf result = System.Windows.Forms.DialogResult.Yes Then
                    ' A failed apply cancels the close and returns before any settings are
                    ' written. Answering No closes without applying.
                    If ApplyChanges(False) = False Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            Else
                result = MessageBox.Show("Would you like to save your modifications?", "Save file", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = System.Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                ElseIf result = System.Windows.Forms.DialogResult.Yes Then
                    FileSave()
                End If
            End If
        End If
        ' SaveSetting writes under the current user's Visual Basic program settings in the
        ' registry. A minimized or maximized window keeps the bounds saved before.
        If (Me.WindowState = FormWindowState.Normal) Then
            SaveSetting("FarPoint.Win.Spread.Design", "Startup", "Top", Me.Top.ToString())
            SaveSetting("FarPoint.Win.Spread.Design", "Startup", "Left", Me.Left.ToString())
            SaveSetting("FarPoint.Win.Spread.Design", "Startup", "Height", Me.Height.ToString())
            SaveSetting("FarPoint.Win.Spread.Design", "Startup", "Width", Me.Width.ToString())
        End If
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "PropGridWidth", propGrid.Width.ToString())
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "ApplySplitBars", MenuPrefsApplySplits.Checked.ToString())
        ' The value in myDialogResult is handed to whoever showed this form as a dialog.
        Me.DialogResult = myDialogResult
    End Sub

    Private Sub MenuFileApplyExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFileApplyExit.Click
        CheckSpecialDirty()

        If isDirty Then
            If ApplyChanges(False) = False Then
                Exit Sub
            Else
                ' Cleared after a successful apply so the OnClosing check raised by Close does not
                ' ask again.
                isDirty = False
            End If
        End If
        Me.Close()
    End Sub

    Private Sub MenuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFileExit.Click
        Me.Close()
    End Sub

#End Region

#Region "Sheet List Menu"
    Private Sub SelectedObject_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles SelectedObject.SelectionChangeCommitted
        ' The list index is cast straight to the SelectedItem enum for entries 0 and 1, so the
        ' list order must match that enum. Clearing the selection first leaves the control or
        ' sheet itself in focus.
        Select Case SelectedObject.SelectedIndex
            Case 0       'control
                SpreadWrapper1.ActiveSheet.ClearSelection()
                ChangeSelectedObject(CType(SelectedObject.SelectedIndex, SelectedItem))
            Case 1      'sheet
                SpreadWrapper1.ActiveSheet.ClearSelection()
                ChangeSelectedObject(CType(SelectedObject.SelectedIndex, SelectedItem))
            Case 2      'special
                ' Only the last selection range is used. A range with both Row and Column at -1 is
                ' the whole sheet, Row -1 is a column, Column -1 is a row, and anything else shows
                ' its top-left cell.
                Dim lastRange As FarPoint.Win.Spread.Model.CellRange
                If SpreadWrapper1.ActiveSheet.SelectionCount > 0 Then
                    lastRange = SpreadWrapper1.ActiveSheet.GetSelection(SpreadWrapper1.ActiveSheet.SelectionCount - 1)
                    If lastRange.Row = -1 And lastRange.Column = -1 Then
                        ChangeSelectedObject(SelectedItem.Sheet)
                    ElseIf lastRange.Row = -1 Then
                        ChangeSelectedObject(SelectedItem.SelectedItem, SpreadWrapper1.ActiveSheet.Columns(lastRange.Column))
                    ElseIf lastRange.Column = -1 Then
                        ChangeSelectedObject(SelectedItem.SelectedItem, SpreadWrapper1.ActiveSheet.Rows(lastRange.Row))
                    Else
                        ChangeSelectedObject(SelectedItem.SelectedItem, SpreadWrapper1.ActiveSheet.Cells(lastRange.Row, lastRange.Column))
                    End If
                Else
                    ' With nothing selected, the active cell is shown.
                    ChangeSelectedObject(SelectedItem.SelectedItem, SpreadWrapper1.ActiveSheet.Cells(SpreadWrapper1.ActiveSheet.ActiveCell.Row.Index, SpreadWrapper1.ActiveSheet.ActiveCell.Column.Index))
                End If
        End Select
    End Sub

    Private Sub MenuSheetsRename_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSheetsRename.Click
        RenameSheetInPlace(SpreadWrapper1.ActiveSheetIndex)
    End Sub

    Private Sub MenuSheetsPrintOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSheetsPrintOptions.Click
        ' The dialog works directly on the wrapped control, so only OK marks the design dirty.
        ' Refresh makes the property grid show values the dialog changed.
        Dim dlg As PrintOptionsDlg = New PrintOptionsDlg(SpreadWrapper1)
        Dim result As DialogResult
        result = dlg.ShowDialog(Me)
        If result = System.Windows.Forms.DialogResult.OK Then
            isDirty = True
        End If
        dlg.Dispose()
        propGrid.Refresh()
    End Sub

#End Region

#Region "Format Menu"
    Private Sub MenuFormatSpreadOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFormatSpreadOptions.Click
        Dim dlg As SpreadOptionsDlg = New SpreadOptionsDlg(SpreadWrapper1)
        Dim result As DialogResult
        result = dlg.ShowDialog(Me)
        If result = System.Windows.Forms.DialogResult.OK Then
            isDirty = True
        End If
        dlg.Dispose()
        propGrid.Refresh()
    End Sub

    Private Sub MenuInsertRows_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFormatRowsInsert.Click
        ' Ends any cell edit in progress before rows are inserted; the context-menu versions of
        ' these commands skip this step.
        If SpreadWrapper1.EditMode = True Then
            SpreadWrapper1.StopCellEditing()
        End If
        InsertRows()
    End Sub

    Private Sub MenuInsertColumns_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFormatColumnsInsert.Click
        If SpreadWrapper1.EditMode = True Then
            SpreadWrapper1.StopCellEditing()
        End If
        InsertColumns()
    End Sub

    Private Sub MenuDeleteRows_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFormatRowsDelete.Click
        If SpreadWrapper1.EditMode = True Then
            SpreadWrapper1.StopCellEditing()
        End If
        DeleteRows()
    End Sub

    Private Sub MenuDeleteColumns_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFormatColumnsDelete.Click
        If SpreadWrapper1.EditMode = True Then
            SpreadWrapper1.StopCellEditing()
        End If
        DeleteColumns()
    End Sub

    Private Sub MenuFormatRowsHeight_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFormatRowsHeight.Click
        ChangeRowHeight()
    End Sub

    Private Sub MenuFormatColumnsWidth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFormatColumnsWidth.Click
        ChangeColumnWidth()
    End Sub

    Private Sub ColumnsHide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFormatColumnsHide.Click
        ' The format-menu versions name rows or columns directly instead of reading the context
        ' menu's item visibility.
        Dim isRow As Boolean = False
        HideSelection(isRow, True, False)
    End Sub

    Private Sub ColumnsUnhideLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuColumnsUnhideLast.Click
        Dim isRow As Boolean = False
        HideSelection(isRow, False, False)
    End Sub

    Private Sub ColumnsUnhideAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuColumnsUnhideAll.Click
        Dim isRow As Boolean = False
        HideSelection(isRow, False, True)
    End Sub

    Private Sub ColumnsUnhideSpecific_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuColumnsUnhideSpecific.Click
        Dim isRow As Boolean = False
        UnhideSpecific(isRow)
    End Sub

    Private Sub RowsUnhideSpecific_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuRowsUnhideSpecific.Click

        Dim isRow As Boolean = True
        UnhideSpecific(isRow)
    End Sub

    Private Sub RowsHide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFormatRowsHide.Click
        Dim isRow As Boolean = True
        HideSelection(isRow, True, False)
    End Sub

    Private Sub RowsUnhideLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuRowsUnhideLast.Click
        Dim isRow As Boolean = True
        HideSelection(isRow, False, False)
    End Sub


    Private Sub RowsUnhideAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuRowsUnhideAll.Click
        Dim isRow As Boolean = True
        HideSelection(isRow, False, True)
    End Sub

    ''' <summary>
    ''' A number names the row or column as its header shows it, from 1. For columns, text that is
    ''' not a number goes through ConvertLettersToIndex; for rows it gives -1. Any negative index
    ''' leaves everything unchanged.
    ''' </summary>
    Private Sub UnhideSpecific(ByVal isRow As Boolean)
        ' isFirst is just True, so isRow = isFirst means a row request.
        Dim isFirst As Boolean = True
        Dim ind As Integer
        Dim dlg As TextInput = New TextInput()
        ' Moving the box 120 right and narrowing it by 120 keeps its right edge in place and frees
        ' space for the prompt, which is two lines for columns.
        dlg.TextInputInputBox.Left += 120
        dlg.TextInputInputBox.Width -= 120
        If isRow = isFirst Then
            dlg.Text = rm.GetString("TextInputDlgA")
            dlg.TextInputPrompt.Text = rm.GetString("TextInputPromptA")
            dlg.TextInputInputBox.Text = ""
        Else
            dlg.Text = rm.GetString("TextInputDlgB")
            dlg.TextInputPrompt.Text = rm.GetString("TextInputPromptB1") + ControlChars.Lf + rm.GetString("TextInputPromptB2")
            dlg.TextInputInputBox.Text = ""
        End If
        If dlg.ShowDialog() = DialogResult.OK Then
            Try
                ' Example: "3" gives index 2, and "0" gives -1, so nothing is unhidden. CInt
                ' raises InvalidCastException on text such as "C", which is then read as column
                ' letters.
                ind = CInt(dlg.TextInputInputBox.Text) - 1
            Catch e As InvalidCastException
                If isRow = False Then
                    Dim letter As String = dlg.TextInputInputBox.Text
                    ind = ConvertLettersToIndex(letter)
                Else
                    ind = -1
                End If
            End Try
            If ind > -1 Then
                isDirty = True
                If isRow = isFirst Then
                    SpreadWrapper1.ActiveSheet.Rows(ind).Visible = True
                Else
                    SpreadWrapper1.ActiveSheet.Columns(ind).Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets each whole selected row to its preferred height, or each whole selected column to its
    ''' preferred width, as measured by the sheet. Cell-range selections are skipped.
    ''' </summary>
    Private Sub SetSelectionAutoFit(ByVal isRow As Boolean)
        Dim isFirst As Boolean = True
        Dim cur As FarPoint.Win.Spread.Model.CellRange
        Dim i As Integer
        Dim spres As Integer
        Dim curCol As Integer
        Dim curRow As Integer
        Dim height As Single

        spres = SpreadWrapper1.ActiveSheet.SelectionCount
        If spres > 0 Then
            isDirty = True
            For i = 0 To spres - 1
                Dim width As Single
                cur = SpreadWrapper1.ActiveSheet.GetSelection(i)
                If cur.Column = -1 And isRow = isFirst Then
                    For curRow = 0 To cur.RowCount - 1
                        height = SpreadWrapper1.ActiveSheet.GetPreferredRowHeight(curRow + cur.Row)
                        SpreadWrapper1.ActiveSheet.Rows(curRow + cur.Row).Height = height
                    Next curRow
                ElseIf cur.Row = -1 And isRow = False Then
                    For curCol = 0 To cur.ColumnCount - 1
                        width = SpreadWrapper1.ActiveSheet.GetPreferredColumnWidth(curCol + cur.Column)
                        SpreadWrapper1.ActiveSheet.Columns(curCol + cur.Column).Width = width
                    Next curCol
                End If
            Next i
        End If

    End Sub


    Private Sub MenuFormatRowsAutoFit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFormatRowsAutoFit.Click
        Dim isRow As Boolean = True
        ' Only the Boolean result is used: autofit runs only when at least one whole row is
        ' selected. isRow is True, so worked = isRow just tests worked.
        Dim worked As Boolean = GetSelectionRowHeight(isRow)
        If worked = isRow Then
            SetSelectionAutoFit(True)
        End If
    End Sub

    Private Sub MenuFormatColumnsAutoFit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFormatColumnsAutoFit.Click
        Dim isRow As Boolean = True
        ' Here the lookup asks about whole columns, while isRow, still True, only serves as the
        ' value worked must equal.
        Dim worked As Boolean = GetSelectionRowHeight(False)
        If worked = isRow Then
            SetSelectionAutoFit(False)
        End If
    End Sub

#End Region

#Region "Help Menu"
    Private Sub MenuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuHelpAbout.Click
        ' The dialog shows the product title and an update link.
        Dim dlg As New FarPoint.Win.AboutDialog(Nothing, "Spread Designer for Windows Forms", "", "http://www.updates.example/Support/Download/updates.aspx")
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub MenuHelpFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuHelpFile.Click
        ' The HTML Help registry key maps help file names to folders. If the key is missing, the
        ' command does nothing. If the key exists but has no entry, the default folder passed to
        ' GetValue is used.
        Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\HTML Help") 'NOTRANS
        Dim help As String
        If Nothing Is regKey Then
            Exit Sub
        Else
            help = CStr(regKey.GetValue("SpWin.chm", "C:\Program Files\FarPoint Technologies\Spread.WinForms\Docs")) 'NOTRANS
        End If
        ' Opens the designer chapter inside the compiled help file found in that folder.
        System.Windows.Forms.Help.ShowHelp(SpreadWrapper1, help + "\SpWin.chm", "SpreadDesignerChapter.html")
    End Sub
#End Region

#Region "Misc Menu Procedures"
    Private Sub SpreadWrapper1_SheetTabDoubleClick(ByVal sender As Object, ByVal e As SheetTabDoubleClickEventArgs) Handles SpreadWrapper1.SheetTabDoubleClick
        RenameSheetInPlace(e.SheetTabIndex)
        ' Cancel stops the control's own double-click handling once the in-place rename has
        ' started.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Opens the help topic that matches the focused item. Unlike the Help menu, a missing registry
    ''' key falls back to the default folder instead of giving up.
    ''' </summary>
    Private Sub Spread_HelpRequested(ByVal sender As Object, ByVal hlpevent As HelpEventArgs) Handles SpreadWrapper1.HelpRequested, SelectedObject.HelpRequested, propGrid.HelpRequested
        Dim reg As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\HTML Help") 'NOTRANS
        Dim help As String

        If Not IsNothing(reg) Then
            help = CStr(Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\HTML Help").GetValue("SpWin.chm", "C:\Program Files\FarPoint Technologies\Spread.WinForms\Docs")) 'NOTRANS
        Else
            help = "C:\Program Files\FarPoint Technologies\Spread.WinForms\Docs" 'NOTRANS
        End If

        If TypeOf (sender) Is PropertyGrid Then
            ' Label is the property name shown in the grid.
            Dim helpPath As String = propGrid.SelectedGridItem.Label
            ' A top-level property (no parent, or a parent that is a category and not a property)
            ' gets a topic built from the selected object's type. Example: RowCount on a SheetView
            ' gives FarPoint.Win.Spread~FarPoint.Win.Spread.SheetView~RowCount.html. Selected
            ' objects of other types open no help.
            If propGrid.SelectedGridItem.Parent Is Nothing Or propGrid.SelectedGridItem.Parent.GridItemType <> GridItemType.[Property] Then

                If TypeOf (propGrid.SelectedObject) Is FpSpread Then
                    System.Windows.Forms.Help.ShowHelp(SpreadWrapper1, help + "\SpWin.chm", "FarPoint.Win.Spread~FarPoint.Win.Spread.FpSpread~" + helpPath + ".html")
                ElseIf TypeOf (propGrid.SelectedObject) Is SheetView Then
                    System.Windows.Forms.Help.ShowHelp(SpreadWrapper1, help + "\SpWin.chm", "FarPoint.Win.Spread~FarPoint.Win.Spread.SheetView~" + helpPath + ".html")
                ElseIf TypeOf (propGrid.SelectedObject) Is Row Then
                    System.Windows.Forms.Help.ShowHelp(SpreadWrapper1, help + "\SpWin.chm", "FarPoint.Win.Spread~FarPoint.Win.Spread.Row~" + helpPath + ".html")
                ElseIf TypeOf (propGrid.SelectedObject) Is Column Then
                    System.Windows.Forms.Help.ShowHelp(SpreadWrapper1, help + "\SpWin.chm", "FarPoint.Win.Spread~FarPoint.Win.Spread.Column~" + helpPath + ".html")
                ElseIf TypeOf (propGrid.SelectedObject) Is Cell Then
                    System.Windows.Forms.Help.ShowHelp(SpreadWrapper1, help + "\SpWin.chm", "FarPoint.Win.Spread~FarPoint.Win.Spread.Cell~" + helpPath + ".html")
                End If
            Else
                ' A nested property takes its topic from the parent value's full type name, e.g.
                ' ParentType~Label, under the FarPoint.Win.Spread~ prefix.
                helpPath = propGrid.SelectedGridItem.Parent.Value.GetType.ToString + "~" + helpPath
                System.Windows.Forms.Help.ShowHelp(SpreadWrapper1, help + "\SpWin.chm", "FarPoint.Win.Spread~" + helpPath + ".html")
            End If
        ElseIf TypeOf (sender) Is FpSpread Or TypeOf (sender) Is ComboBox Then
            If TypeOf (propGrid.SelectedObject) Is FpSpread Then
                System.Windows.Forms.Help.ShowHelp(SpreadWrapper1, help + "\SpWin.chm", "FarPoint.Win.Spread~FarPoint.Win.Spread.FpSpread.html")
            ElseIf TypeOf (propGrid.SelectedObject) Is SheetView Then
                System.Windows.Forms.Help.ShowHelp(SpreadWrapper1, help + "\SpWin.chm", "FarPoint.Win.Spread~FarPoint.Win.Spread.SheetView.html")
            ElseIf TypeOf (propGrid.SelectedObject) Is Row Then
                System.Windows.Forms.Help.ShowHelp(SpreadWrapper1, help + "\SpWin.chm", "FarPoint.Win.Spread~FarPoint.Win.Spread.Row.html")
            ElseIf TypeOf (propGrid.SelectedObject) Is Column Then
                System.Windows.Forms.Help.ShowHelp(SpreadWrapper1, help + "\SpWin.chm", "FarPoint.Win.Spread~FarPoint.Win.Spread.Column.html")
            ElseIf TypeOf (propGrid.SelectedObject) Is Cell Then
                System.Windows.Forms.Help.ShowHelp(SpreadWrapper1, help + "\SpWin.chm", "FarPoint.Win.Spread~FarPoint.Win.Spread.Cell.html")
            End If
        End If
    End Sub

    Private Sub SpreadWrapper1_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles SpreadWrapper1.Resize
        ' Any rename in progress is dropped. Text is cleared before the box is hidden, so the
        ' LostFocus handler finds nothing to commit.
        RenameTextBox.Text = Nothing
        RenameTextBox.Visible = False
        RenameTextBox.SendToBack()
    End Sub

    Private Sub RenameTextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RenameTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The typed name goes to the active sheet, even if it is empty.
            SpreadWrapper1.ActiveSheet.SheetName = RenameTextBox.Text
            RenameTextBox.Visible = False
            RenameTextBox.SendToBack()
            RenameTextBox.Text = Nothing
            isDirty = True
        ElseIf e.KeyCode = Keys.Escape Then
            ' Text is cleared first, so a LostFocus raised by hiding the box renames nothing.
            RenameTextBox.Text = Nothing
            RenameTextBox.Visible = False
            RenameTextBox.SendToBack()
        End If
    End Sub

    ''' <summary>
    ''' Losing focus commits a non-empty typed text as well, so clicking elsewhere renames the sheet.
    ''' </summary>
    Private Sub RenameTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles RenameTextBox.LostFocus
        If RenameTextBox.Text.Length > 0 Then
            SpreadWrapper1.ActiveSheet.SheetName = RenameTextBox.Text
            isDirty = True
        End If
        RenameTextBox.Visible = False
        RenameTextBox.SendToBack()
        RenameTextBox.Text = Nothing
    End Sub

    Private Sub PGContextReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PGContextReset.Click
        ' Resets the selected property to its default value through the grid's own reset.
        propGrid.ResetSelectedProperty()
    End Sub

    Private Sub propGrid_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles propGrid.PropertyValueChanged
        ' The designer keeps headers visible while editing. A change to Visible under ColumnHeader
        ' or RowHeader is stored in the wrapper sheet's ColumnHeaderVisible or RowHeaderVisible,
        ' and the real header is forced back to visible.
        If e.ChangedItem.Label = "Visible" AndAlso Not e.ChangedItem.Parent Is Nothing Then
            If e.ChangedItem.Parent.Label = "ColumnHeader" Then
                MessageBox.Show("Spread Designer always displays the column headers to assist you with design. If you change this property, the ColumnHeaderVisible property is changed, but this property remains True, and the column headers remain displayed.", "Header visibility")
                CType(SpreadWrapper1.ActiveSheet, FarPoint.SpreadWrapper.SheetViewWrapper).ColumnHeaderVisible = CBool(e.ChangedItem.Value)
                SpreadWrapper1.ActiveSheet.ColumnHeader.Visible = True
            ElseIf e.ChangedItem.Parent.Label = "RowHeader" Then
                MessageBox.Show("Spread Designer always displays the row headers to assist you with design. If you change this property, the RowHeaderVisible property is changed, but this property remains True, and the row headers remain displayed.", "Header visibility")
                CType(SpreadWrapper1.ActiveSheet, FarPoint.SpreadWrapper.SheetViewWrapper).RowHeaderVisible = CBool(e.ChangedItem.Value)
                SpreadWrapper1.ActiveSheet.RowHeader.Visible = True
            End If
        End If
        ' Every property edit marks the design dirty and repaints the control, whether or not a
        ' value actually changed.
        isDirty = True
        SpreadWrapper1.Invalidate()
    End Sub


#End Region

End Class
