' Menu, context-menu and toolbar handlers that turn designer commands into changes on the active
' sheet of SpreadWrapper1 and keep menu items enabled or checked to match the current selection
' and clipboard. Handlers that change sheets, rows, columns, cells or properties set the shared
' isDirty flag. On the shared context menu, the visibility of menuContext_RowHeight decides
' whether a row action or a column action runs. Selection-based operations walk every range from
' SelectionCount and GetSelection, and act only on ranges covering whole rows (Column = -1) or
' whole columns (Row = -1). The popup handler refreshes checks first and then calls
' EditMenuEnable, so cut, copy, paste and clear follow the property grid's selected object and the
' clipboard format.
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports FarPoint.CalendarBase.Design

Imports FarPoint.SpreadWrapper
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.ConstrainJ
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.UI

Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form
    Implements IApplyEvents

#Region " Methods "

#Region " Menu Event Handlers "

#Region " Sheet "
    ''' <summary>
    ''' Appends a sheet that is a SheetViewWrapper. Raising Count by one makes the control create a
    ''' plain sheet at the end. A wrapper constructed from that sheet is then added after it, its
    ''' overrides are reset, and the plain sheet, now second to last, is removed. With two sheets,
    ''' Count becomes 3, Add makes 4 with the wrapper at index 3, and removing index 2 leaves 3
    ''' sheets with the wrapper at index 2, which becomes active.
    ''' </summary>
    Private Sub menuFormat_AddSheet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_SheetAdd.Click
        SpreadWrapper1.Sheets.Count = SpreadWrapper1.Sheets.Count + 1
        SpreadWrapper1.Sheets.Add(New SheetViewWrapper(SpreadWrapper1.Sheets(SpreadWrapper1.Sheets.Count - 1)))
        ' Count - 1 is the wrapper just added; the DirectCast fails if the last sheet is not a
        ' SheetViewWrapper.
        DirectCast(SpreadWrapper1.Sheets(SpreadWrapper1.Sheets.Count - 1), SheetViewWrapper).ResetOverrides()
        ' Count - 2 is the plain sheet created by raising Count; removing it leaves the wrapper as
        ' the last sheet.
        SpreadWrapper1.Sheets.Remove(SpreadWrapper1.Sheets(SpreadWrapper1.Sheets.Count - 2))
        SpreadWrapper1.ActiveSheetIndex = SpreadWrapper1.Sheets.Count - 1
        isDirty = True
    End Sub

    ''' <summary>
    ''' Deletes the active sheet after a Yes/No warning whose default button is No, then chooses the
    ''' new active sheet: the one that moved into the deleted slot if there is one, otherwise the
    ''' previous one. Deleting index 1 of three sheets keeps index 1 active (the old index 2);
    ''' deleting index 2 of three makes index 1 active.
    ''' </summary>
    Private Sub menuFormat_DeleteSheet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_SheetDelete.Click
        If SpreadWrapper1.Sheets.Count > 0 Then
            Dim response As DialogResult = MessageBox.Show(common.rm.GetString("DeleteSheetPrompt"), common.rm.GetString("DesignerErrorTitle"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If response = DialogResult.Yes Then
                ' Kept so the next active sheet can be chosen relative to the deleted position.
                Dim selectedSheetIndex As Integer = SpreadWrapper1.ActiveSheetIndex
                ' remove event handlers
                Me.SpreadWrapper1.SheetModelListeners(Me.SpreadWrapper1.Sheets(Me.SpreadWrapper1.ActiveSheetIndex), False)
                ' Listeners were detached just before this while the sheet was still reachable
                ' through ActiveSheetIndex; after RemoveAt that index refers to a different sheet
                ' or to none.
                SpreadWrapper1.Sheets.RemoveAt(SpreadWrapper1.ActiveSheetIndex)
                If SpreadWrapper1.Sheets.Count > selectedSheetIndex Then
                    If Not SpreadWrapper1.Sheets(selectedSheetIndex) Is Nothing Then
                        SpreadWrapper1.ActiveSheetIndex = selectedSheetIndex
                    ElseIf selectedSheetIndex > 0 Then
                        SpreadWrapper1.ActiveSheetIndex = selectedSheetIndex - 1
                    End If
                ElseIf selectedSheetIndex > 0 Then
                    SpreadWrapper1.ActiveSheetIndex = selectedSheetIndex - 1
                End If

                ' With no sheets left, the selector combo box is reset to its first entry.
                If SpreadWrapper1.Sheets.Count = 0 Then
                    cboSelect.SelectedIndex = 0
                End If
                isDirty = True
            End If
        End If
    End Sub
#End Region

#End Region

#Region " property grid reset "
    ''' <summary>
    ''' Resets the property selected in the grid to its default and marks the document changed,
    ''' whether or not the value actually differed.
    ''' </summary>
    Private Sub PGContextReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PGContextReset.Click
        propGrid.ResetSelectedProperty()
        isDirty = True
    End Sub
#End Region

#Region " EditMenuEnable "

    ''' <summary>
    ''' Sets Enabled on cut, copy, paste, clear and select-all across the context menu, the Edit
    ''' menu and the toolbar buttons. Every paste variant starts disabled, so only the clipboard
    ''' checks below can turn one on. Cut and copy are available only when the property grid shows a
    ''' Cell; row and column selections allow only Clear.
    ''' </summary>
    Private Sub EditMenuEnable()
        menuContext_Paste.Enabled = False
        menuContext_PasteAll.Enabled = False
        menuContext_PasteData.Enabled = False
        menuContext_PasteFormatting.Enabled = False
        menuContext_PasteFormulas.Enabled = False
        menuContext_PasteAsLink.Enabled = False
        menuEdit_Paste.Enabled = False
        menuEdit_PasteAll.Enabled = False
        menuEdit_PasteData.Enabled = False
        menuEdit_PasteFormatting.Enabled = False
        menuEdit_PasteFormulas.Enabled = False
        menuEdit_PasteAsLink.Enabled = False

        ' With no active sheet every editing command is turned off and nothing further is
        ' evaluated.
        If SpreadWrapper1.ActiveSheet Is Nothing Then
            menuContext_Cut.Enabled = False
            menuContext_Copy.Enabled = False
            menuContext_Paste.Enabled = False
            menuContext_Clear.Enabled = False
            menuContext_SelectAll.Enabled = False
            menuEdit_Cut.Enabled = False
            menuEdit_Copy.Enabled = False
            menuEdit_Paste.Enabled = False
            menuEdit_Clear.Enabled = False
            menuEdit_SelectAll.Enabled = False
            tbnCut.Enabled = False
            tbnCopy.Enabled = False
            tbnPaste.Enabled = False
            Exit Sub
        Else
            menuContext_SelectAll.Enabled = True
            menuEdit_SelectAll.Enabled = True
        End If

        If SpreadWrapper1.ActiveSheet.RowCount = 0 Or SpreadWrapper1.ActiveSheet.ColumnCount = 0 Then
            menuContext_Clear.Enabled = False
            menuEdit_Clear.Enabled = False
        End If

        ' A cell selection enables cut, copy and clear; which paste items are enabled depends on
        ' the clipboard format.
        If TypeOf propGrid.SelectedObject Is Cell Then
            menuContext_Cut.Enabled = True
            menuContext_Copy.Enabled = True
            menuContext_Clear.Enabled = True
            menuEdit_Cut.Enabled = True
            menuEdit_Copy.Enabled = True
            menuEdit_Clear.Enabled = True
            tbnCut.Enabled = True
            tbnCopy.Enabled = True

            ' The paste button starts off and is turned on only by a recognized clipboard format
            ' below; with any other format every paste item stays disabled.
            tbnPaste.Enabled = False

            ' Set Paste options based on type of data (in Clipboard)
            If Clipboard.GetDataObject() Is Nothing Then
                menuContext_Paste.Enabled = False
                menuEdit_Paste.Enabled = False
                tbnPaste.Enabled = False
            ElseIf Clipboard.GetDataObject.GetDataPresent(GetType(CellInfoRange)) Then
                menuContext_Paste.Enabled = True
                menuContext_PasteAll.Enabled = True
                menuContext_PasteData.Enabled = True
                menuContext_PasteFormatting.Enabled = True
                menuContext_PasteFormulas.Enabled = True
                menuContext_PasteAsLink.Enabled = True
                menuEdit_Paste.Enabled = True
                menuEdit_PasteAll.Enabled = True
                menuEdit_PasteData.Enabled = True
                menuEdit_PasteFormatting.Enabled = True
                menuEdit_PasteFormulas.Enabled = True
                menuEdit_PasteAsLink.Enabled = True
                tbnPaste.Enabled = True
            ElseIf Clipboard.GetDataObject.GetDataPresent(GetType(String)) Then
                menuContext_Paste.Enabled = True
                menuContext_PasteAll.Enabled = False
                menuContext_PasteData.Enabled = True
                menuContext_PasteFormatting.Enabled = False
                menuContext_PasteFormulas.Enabled = False
                menuContext_PasteAsLink.Enabled = False
                menuEdit_Paste.Enabled = True
                menuEdit_PasteAll.Enabled = False
                menuEdit_PasteData.Enabled = True
                menuEdit_PasteFormatting.Enabled = False
                menuEdit_PasteFormulas.Enabled = False
                menuEdit_PasteAsLink.Enabled = False
                tbnPaste.Enabled = True
            End If
        Else
            menuContext_Cut.Enabled = False
            menuContext_Copy.Enabled = False
            menuContext_Paste.Enabled = False
            menuEdit_Cut.Enabled = False
            menuEdit_Copy.Enabled = False
            menuEdit_Paste.Enabled = False
            tbnCut.Enabled = False
            tbnCopy.Enabled = False
            tbnPaste.Enabled = False

            ' Row and column selections cannot be cut, copied or pasted but can be cleared; any
            ' other selected object disables Clear as well.
            If TypeOf propGrid.SelectedObject Is Row Or TypeOf propGrid.SelectedObject Is Column Then
                menuContext_Clear.Enabled = True
                menuEdit_Clear.Enabled = True
            Else
                menuContext_Clear.Enabled = False
                menuEdit_Clear.Enabled = False
            End If
        End If
    End Sub

#End Region

#Region "Context Menu"

    ''' <summary>
    ''' Shared popup handler for the spreadsheet context menu and the Edit menu. It enables Lock and
    ''' the Headers submenu for row, column or cell selections, and enables UnHide when the sheet
    ''' has any hidden row or column of the kind in context. It then checks the menu item for the
    ''' selection's cell type and hands off to EditMenuEnable. With no active sheet it returns
    ''' before any of this, so menu states from the previous popup remain.
    ''' </summary>
    Private Sub SpreadContextMenu_Popup(ByVal sender As System.Object, ByVal e As EventArgs) Handles contextMenu1.Popup, menuEdit.Popup
        ' context menu for spread or for the grid
        ' disable properties that should not be active
        ' check for those properties that are selected and disable them
        Dim j As Integer
        Dim res, res2 As String

        If SpreadWrapper1.ActiveSheet Is Nothing Then
            Exit Sub
        End If

        menuContext_UnHide.Enabled = False
        If TypeOf propGrid.SelectedObject Is Column Or TypeOf propGrid.SelectedObject Is Row Then
            menuContext_Lock.Enabled = True
            menuContext_Headers.Visible = True

            ' A visible RowHeight item marks a row context, so hidden rows are scanned; otherwise
            ' columns are. The scan stops at the first hidden entry, so at most RowCount or
            ' ColumnCount checks are made.
            If menuContext_RowHeight.Visible = True Then
                For j = 0 To SpreadWrapper1.ActiveSheet.RowCount - 1
                    If Not SpreadWrapper1.ActiveSheet.Rows(j).Visible Then
                        menuContext_UnHide.Enabled = True
                        Exit For
                    End If
                Next j
            Else
                For j = 0 To SpreadWrapper1.ActiveSheet.ColumnCount - 1
                    If Not SpreadWrapper1.ActiveSheet.Columns(j).Visible Then
                        menuContext_UnHide.Enabled = True
                        Exit For
                    End If
                Next j
            End If

        ElseIf TypeOf propGrid.SelectedObject Is Cell Then
            ' Cell selections enable Lock but leave the Headers submenu visibility as it was.
            menuContext_Lock.Enabled = True
        Else
            menuContext_Lock.Enabled = False
            menuContext_Headers.Visible = False
        End If

        ' The result is lowercased once and matched against cell type names and the two markers
        ' handled at the end of the chain.
        res = SelectionCellType()
        ' Every cell-type check is cleared first, so at most one is set below; ClearCellType
        ' starts enabled and is disabled only for an empty or Nothing result.
        menuContext_Button.Checked = False
        menuContext_Checkbox.Checked = False
        menuContext_Combobox.Checked = False
        menuContext_Currency.Checked = False
        menuContext_DateTime.Checked = False
        menuContext_General.Checked = False
        menuContext_Hyperlink.Checked = False
        menuContext_Image.Checked = False
        menuContext_Label.Checked = False
        menuContext_Mask.Checked = False
        menuContext_MultiOption.Checked = False
        menuContext_Number.Checked = False
        menuContext_Percent.Checked = False
        menuContext_Progress.Checked = False
        menuContext_Slider.Checked = False
        menuContext_Text.Checked = False
        menuContext_ClearCellType.Enabled = True
        If Not res Is Nothing Then
            res2 = res.ToLower
            If res2 = "buttoncelltype" Then
                menuContext_Button.Checked = True
            ElseIf res2 = "checkboxcelltype" Then
                menuContext_Checkbox.Checked = True
            ElseIf res2 = "comboboxcelltype" Then
                menuContext_Combobox.Checked = True
            ElseIf res2 = "currencycelltype" Then
                menuContext_Currency.Checked = True
            ElseIf res2 = "datetimecelltype" Then
                menuContext_DateTime.Checked = True
            ElseIf res2 = "generalcelltype" Then
                menuContext_General.Checked = True
            ElseIf res2 = "hyperlinkcelltype" Then
                menuContext_Hyperlink.Checked = True
            ElseIf res2 = "imagecelltype" Then
                menuContext_Image.Checked = True
            ElseIf res2 = "labelcelltype" Then
                menuContext_Label.Checked = True
            ElseIf res2 = "maskcelltype" Then
                menuContext_Mask.Checked = True
            ElseIf res2 = "multioptioncelltype" Then
                menuContext_MultiOption.Checked = True
            ElseIf res2 = "numbercelltype" Then
                menuContext_Number.Checked = True
            ElseIf res2 = "percentcelltype" Then
                menuContext_Percent.Checked = True
            ElseIf res2 = "progresscelltype" Then
                menuContext_Progress.Checked = True
            ElseIf res2 = "slidercelltype" Then
                menuContext_Slider.Checked = True
            ElseIf res2 = "textcelltype" Then
                menuContext_Text.Checked = True
            ElseIf res2 = "heterogeneous_selection" Then
                ' A mixed selection checks no single type but still allows clearing cell types.
                menuContext_ClearCellType.Enabled = True
            ElseIf res2 = "" Then
                ' An empty string, like Nothing, disables Clear Cell Type; a name not listed
                ' leaves every item unchecked with clearing enabled.
                menuContext_ClearCellType.Enabled = False
            End If
        Else
            menuContext_ClearCellType.Enabled = False
        End If

        ' Edit command states are recomputed on each popup, because the selection and clipboard
        ' may have changed since the last one.
        EditMenuEnable()
    End Sub

#End Region

#Region " Help "

    Private Sub menuHelp_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuHelp_About.Click
        Dim setupform As New AboutJp
        ' Shown modally and disposed afterwards, since a form shown with ShowDialog is hidden
        ' rather than disposed when it closes.
        setupform.ShowDialog(Me)
        setupform.Dispose()
    End Sub

    Private Sub menuHelp_GetHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuHelp_GetHelp.Click
        ' Opens the designer help page through the shared helper, passing the spread control.
        common.DisplayHelp(SpreadWrapper1, "spwin-spdesigner.html")
    End Sub
#End Region

#Region " Cut, Copy, Paste "
    Private Sub Cut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEdit_Cut.Click, menuContext_Cut.Click
        ' More than one selection range only triggers a warning; the cut still runs afterwards.
        If SpreadWrapper1.ActiveSheet.SelectionCount > 1 Then
            MessageBox.Show(common.rm.GetString("CutSelectionWarning"), common.rm.GetString("MultipleSelectionsTitle"))
        End If
        ClipboardCut()
    End Sub

    Private Sub Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEdit_Copy.Click, menuContext_Copy.Click
        ' As with cut, multiple ranges only produce a warning before the copy proceeds.
        If SpreadWrapper1.ActiveSheet.SelectionCount > 1 Then
            MessageBox.Show(common.rm.GetString("CopySelectionWarning"), common.rm.GetString("MultipleSelectionsTitle"))
        End If
        ClipboardCopy()
    End Sub

    ''' <summary>
    ''' Clears every selection range on the active sheet, not only the first, calling ClearRange
    ''' with each range's own origin and size. isDirty is set and the property grid refreshed only
    ''' when at least one range existed, so the grid reflects the change.
    ''' </summary>
    Private Sub Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEdit_Clear.Click, menuContext_Clear.Click
        Dim i, count As Integer
        count = SpreadWrapper1.ActiveSheet.SelectionCount
        If (count > 0) Then
            For i = 0 To count - 1
                Dim range As CellRange = SpreadWrapper1.ActiveSheet.GetSelection(i)
                SpreadWrapper1.ActiveSheet.ClearRange(range.Row, range.Column, range.RowCount, range.ColumnCount, False)
            Next i
            isDirty = True
            propGrid.Refresh()
        End If
    End Sub

#End Region

#Region " Select Cells dlg "
    ''' <summary>
    ''' A row context asks for a row count; otherwise the column count is asked when the
    ''' column-width item is visible. With neither visible the click does nothing.
    ''' </summary>
    Private Sub Insert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_Insert.Click
        ' insert items
        If menuContext_RowHeight.Visible = True Then
            InsertRows(Me.GetInsertDeleteCount(True, True))
        ElseIf menuContext_ColumnWidth.Visible = True Then
            InsertColumns(Me.GetInsertDeleteCount(False, True))
        End If
    End Sub
    ''' <summary>
    ''' Asks the user how many rows or columns to insert or delete and returns that number, or 0
    ''' when the dialog is cancelled or the text is not a valid Integer. The isRow and isInsert
    ''' flags pick one of four resource-string pairs for title and prompt. The box is prefilled with
    ''' the first selection's row or column count, so a selection of rows 4 to 6 proposes 3.
    ''' </summary>
    Private Function GetInsertDeleteCount(ByVal isRow As Boolean, ByVal isInsert As Boolean) As Integer
        Dim count As Integer = 1
        Dim tid As New TextInput
        ' The input box moves right by 120 and shrinks by 120, so its right edge stays in place
        ' while its left side gives way to the prompt.
        tid.TextInputInputBox.Left = tid.TextInputInputBox.Left + 120
        tid.TextInputInputBox.Width = tid.TextInputInputBox.Width - 120
        If isRow = True Then
            If isInsert = True Then
                tid.Text = common.rm.GetString("InsertDeleteA")
                tid.TextInputPrompt.Text = common.rm.GetString("InsertDeletePromptA")
            Else
                tid.Text = common.rm.GetString("InsertDeleteB")
                tid.TextInputPrompt.Text = common.rm.GetString("InsertDeletePromptB")
            End If
            ' GetSelection(0) expects the active sheet to have at least one selection range; only
            ' that first range sets the default.
            tid.TextInputInputBox.Text = (SpreadWrapper1.ActiveSheet.GetSelection(0).RowCount).ToString()
            tid.NumbersOnly = True
        Else
            If isInsert = True Then
                tid.Text = common.rm.GetString("InsertDeleteC")
                tid.TextInputPrompt.Text = common.rm.GetString("InsertDeletePromptC")
            Else
                tid.Text = common.rm.GetString("InsertDeleteD")
                tid.TextInputPrompt.Text = common.rm.GetString("InsertDeletePromptD")
            End If
            tid.TextInputInputBox.Text = (SpreadWrapper1.ActiveSheet.GetSelection(0).ColumnCount).ToString()
            tid.NumbersOnly = True
        End If
        tid.HelpTopic = "SDInsertDelete.html"
        ' CType from String to Integer rounds fractional text to the nearest even value, so "2.5"
        ' becomes 2 and "3.5" becomes 4. Empty or non-numeric text throws InvalidCastException and
        ' out-of-range numbers throw OverflowException; both map to 0.
        If tid.ShowDialog = DialogResult.OK Then
            Try
                count = CType(tid.TextInputInputBox.Text, Integer)
            Catch ex As OverflowException
                count = 0
            Catch ex2 As InvalidCastException
                count = 0
            End Try
        Else
            ' Cancelling also yields 0, which the insert and delete routines receive in place of a
            ' count.
            count = 0
        End If
        Return count
    End Function
    ''' <summary>
    ''' The Format-menu variants fix the direction rather than reading it from the context menu.
    ''' </summary>
    Private Sub InsertRows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_RowsInsert.Click
        InsertRows(Me.GetInsertDeleteCount(True, True))
    End Sub
    Private Sub InsertColumns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_ColumnsInsert.Click
        InsertColumns(Me.GetInsertDeleteCount(False, True))
    End Sub
    ''' <summary>
    ''' Mirrors Insert_Click: the row or column context decides which delete runs, and the count
    ''' comes from the same dialog in delete mode.
    ''' </summary>
    Private Sub Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_Delete.Click
        If menuContext_RowHeight.Visible = True Then
            DeleteRows(Me.GetInsertDeleteCount(True, False))
        ElseIf menuContext_ColumnWidth.Visible = True Then
            DeleteColumns(Me.GetInsertDeleteCount(False, False))
        End If
    End Sub
    Private Sub DeleteRows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_RowsDelete.Click
        DeleteRows(Me.GetInsertDeleteCount(True, False))
    End Sub
    Private Sub DeleteColumns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_ColumnsDelete.Click
        DeleteColumns(Me.GetInsertDeleteCount(False, False))
    End Sub
#End Region

#Region " Edit Button "

    Private Sub ColumnWidth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_ColumnWidth.Click, menuFormat_ColumnsWidth.Click
        ChangeColumnWidth()
    End Sub

    ''' <summary>
    ''' Edits column widths through the row-height dialog with column captions; the shared helpers
    ''' take isRow = False to read and write Width. The dialog opens only when the selection
    ''' contains at least one whole column, and is prefilled with the common width, or left blank
    ''' when widths differ.
    ''' </summary>
    Private Sub ChangeColumnWidth()
        Dim value As String = Nothing
        If Me.GetSelectionRowHeight(False, value) = True Then
            Dim dlg As New RowHeightDlg()
            dlg.Text = common.rm.GetString("RowHeightDlgB")
            dlg.LabelRowHeight.Text = common.rm.GetString("LabelRowHeightB")
            dlg.InputRowHeight.Text = value
            Dim res As DialogResult = dlg.ShowDialog(Me)
            If res = DialogResult.OK Then
                value = dlg.InputRowHeight.Text
                ' A blank entry, including the blank shown for mixed widths and left untouched,
                ' changes nothing.
                If value <> "" Then
                    Me.SetSelectionRowHeight(False, value)
                End If
            End If
            ' Disposed on both the OK and the cancel path, because ShowDialog does not dispose the
            ' form.
            dlg.Dispose()
        End If
    End Sub
    Private Sub RowHeight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_RowHeight.Click, menuFormat_RowsHeight.Click
        ChangeRowHeight()
    End Sub
    ''' <summary>
    ''' Same flow as ChangeColumnWidth, but for the heights of whole selected rows and with the row
    ''' captions.
    ''' </summary>
    Private Sub ChangeRowHeight()
        Dim value As String = Nothing
        If Me.GetSelectionRowHeight(True, value) = True Then
            Dim dlg As New RowHeightDlg()
            dlg.Text = common.rm.GetString("RowHeightDlg")
            dlg.LabelRowHeight.Text = common.rm.GetString("LabelRowHeight")
            dlg.InputRowHeight.Text = value
            Dim res As DialogResult = dlg.ShowDialog(Me)
            If res = DialogResult.OK Then
                value = dlg.InputRowHeight.Text
                ' Leaving the box empty keeps the existing heights.
                If value <> "" Then
                    Me.SetSelectionRowHeight(True, value)
                End If
            End If
            dlg.Dispose()
        End If
    End Sub
#End Region

#Region " Sheet "

#Region " Sheet General "

    Private Sub menuSheet_ColumnsHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_ColumnsHide.Click
        ' The Format-menu hide handlers fix the direction; the context-menu handlers take it from
        ' the visibility of the RowHeight item.
        HideSelection(False, True, False)
    End Sub

    Private Sub menuSheet_RowsHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_RowsHide.Click
        HideSelection(True, True, False)
    End Sub

    ''' <summary>
    ''' Dispatches to the row or column auto-fit handler of the Format menu depending on the
    ''' context, passing sender and arguments along.
    ''' </summary>
    Private Sub AutoFit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_AutoFit.Click
        If menuContext_RowHeight.Visible = True Then
            RowsAutoFit_Click(sender, e)
        Else
            ColumnsAutoFit_Click(sender, e)
        End If
    End Sub

    Private Sub Hide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_Hide.Click
        HideSelection(menuContext_RowHeight.Visible = True, True, False)
    End Sub

    Private Sub UnhideSelection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_UnHideSelection.Click
        HideSelection(menuContext_RowHeight.Visible = True, False, False)
    End Sub

    Private Sub UnhideSpecific_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_UnHideSpecific.Click
        UnhideSpecific(menuContext_RowHeight.Visible = True)
    End Sub

    Private Sub UnhideAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_UnHideAllHidden.Click
        ' Passing all = True unhides every hidden row or column of the sheet, regardless of the
        ' selection.
        HideSelection(menuContext_RowHeight.Visible = True, False, True)
    End Sub

    ''' <summary>
    ''' Reports whether any whole-row range (for isRows) or whole-column range selected on the given
    ''' sheet covers a hidden row or column. Ranges of plain cells are ignored, and an index past
    ''' the last sheet gives False. It returns at the first hidden entry: with rows 2 to 4 selected
    ''' and row 3 hidden, True comes after two checks.
    ''' </summary>
    Private Function SheetContainsHiddenRowsColumns(ByVal sheetIndex As Integer, ByVal isRows As Boolean) As Boolean
        Dim i, j As Integer
        If SpreadWrapper1.Sheets.Count > sheetIndex Then
            Dim count As Integer = SpreadWrapper1.Sheets.Item(sheetIndex).SelectionCount
            If (count > 0) Then
                For i = 0 To count - 1
                    Dim range As CellRange = SpreadWrapper1.Sheets.Item(sheetIndex).GetSelection(i)
                    ' Column = -1 marks a range of entire rows and Row = -1 one of entire columns;
                    ' range.Row or range.Column then gives the first index checked.
                    If range.Column = -1 And isRows = True Then
                        For j = 0 To range.RowCount - 1
                            If Not SpreadWrapper1.Sheets.Item(sheetIndex).Rows(j + range.Row).Visible Then
                                Return True
                            End If
                        Next
                    ElseIf range.Row = -1 And isRows = False Then
                        For j = 0 To range.ColumnCount - 1
                            If Not SpreadWrapper1.Sheets.Item(sheetIndex).Columns(j + range.Column).Visible Then
                                Return True
                            End If
                        Next
                    End If
                Next
            End If
        End If
        Return False
    End Function

    Private Sub menuFormat_ColumnsUnHide_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_ColumnsUnHide.Popup
        ' The Unhide Selection items are enabled only when the selection covers something hidden,
        ' recomputed each time the submenu opens.
        menuFormat_ColumnsUnHideSelection.Enabled = SheetContainsHiddenRowsColumns(SpreadWrapper1.ActiveSheetIndex, False)
    End Sub

    Private Sub menuFormat_RowsUnHide_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_RowsUnHide.Popup
        menuFormat_RowsUnHideSelection.Enabled = SheetContainsHiddenRowsColumns(SpreadWrapper1.ActiveSheetIndex, True)
    End Sub

    Private Sub menuContext_UnHide_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuContext_UnHide.Popup
        menuContext_UnHideSelection.Enabled = SheetContainsHiddenRowsColumns(SpreadWrapper1.ActiveSheetIndex, menuContext_RowHeight.Visible = True)
    End Sub

    Private Sub menuSheet_ColumnsUnhideSelection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_ColumnsUnHideSelection.Click
        HideSelection(False, False, False)
    End Sub

    Private Sub menuSheet_ColumnsUnhideSpecific_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_ColumnsUnHideSpecific.Click
        UnhideSpecific(False)
    End Sub

    Private Sub menuSheet_ColumnsUnhideAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_ColumnsUnHideAllHidden.Click
        HideSelection(False, False, True)
    End Sub

    Private Sub menuSheet_RowsUnhideSelection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_RowsUnHideSelection.Click
        HideSelection(True, False, False)
    End Sub

    Private Sub menuSheet_RowsUnhideSpecific_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_RowsUnHideSpecific.Click
        UnhideSpecific(True)
    End Sub

    Private Sub menuSheet_RowsUnhideAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_RowsUnHideAllHidden.Click
        HideSelection(True, False, True)
    End Sub

    ''' <summary>
    ''' Hides or shows rows or columns. With all False, only whole-row ranges (hideRows) or
    ''' whole-column ranges of the active selection are touched, and each index is set to Not hide.
    ''' With all True, every hidden row or column of the sheet is made visible and hide is ignored.
    ''' Example: rows 3 to 5 selected (Row 3, RowCount 3, Column -1) with hide True hides rows 3, 4
    ''' and 5.
    ''' </summary>
    Private Sub HideSelection(ByVal hideRows As Boolean, ByVal hide As Boolean, ByVal all As Boolean)
        Dim i, j As Integer
        If Not all Then
            Dim count As Integer = SpreadWrapper1.ActiveSheet.SelectionCount
            If (count > 0) Then
                ' Sheet-changed events are suppressed while many Visible flags change; a single
                ' SheetChanged call is made by hand afterwards.
                SpreadWrapper1.IgnoreSheetChangedEvent = True
                isDirty = True
                For i = 0 To count - 1
                    Dim range As CellRange = SpreadWrapper1.ActiveSheet.GetSelection(i)
                    If range.Column = -1 And hideRows = True Then
                        For j = 0 To range.RowCount - 1
                            SpreadWrapper1.ActiveSheet.Rows(j + range.Row).Visible = Not hide
                        Next
                    ElseIf range.Row = -1 And hideRows = False Then
                        For j = 0 To range.ColumnCount - 1
                            SpreadWrapper1.ActiveSheet.Columns(j + range.Column).Visible = Not hide
                        Next
                    End If
                Next
            End If
            ' These two lines run even with no selection, so on this path the flag is always
            ' cleared and the handler always runs.
            SpreadWrapper1.IgnoreSheetChangedEvent = False
            SpreadWrapper1_SheetChanged(SpreadWrapper1, EventArgs.Empty)
        Else
            ' The unhide-all path sets isDirty even when nothing was hidden, and neither touches
            ' IgnoreSheetChangedEvent nor calls the SheetChanged handler.
            isDirty = True
            If hideRows = True Then
                For i = 0 To SpreadWrapper1.ActiveSheet.RowCount - 1
                    ' Only hidden entries are written; visible ones are left untouched.
                    If Not SpreadWrapper1.ActiveSheet.Rows(i).Visible Then
                        SpreadWrapper1.ActiveSheet.Rows(i).Visible = True
                    End If
                Next
            Else
                For i = 0 To SpreadWrapper1.ActiveSheet.ColumnCount - 1
                    If Not SpreadWrapper1.ActiveSheet.Columns(i).Visible Then
                        SpreadWrapper1.ActiveSheet.Columns(i).Visible = True
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Overload that only reports whether the selection holds any whole row (isRow) or whole
    ''' column, discarding the size text.
    ''' </summary>
    Private Function GetSelectionRowHeight(ByVal isRow As Boolean) As Boolean
        Dim value As String = Nothing
        Return GetSelectionRowHeight(isRow, value)
    End Function

    ''' <summary>
    ''' Returns True when the selection includes at least one whole row (isRow) or whole column. It
    ''' sets value to their common height or width as text, or to "" once any two differ. Heights
    ''' 20, 20, 25 give "20", then "20", then ""; later entries compare against "" and keep it
    ''' empty. With no such row or column, value stays Nothing and the result is False.
    ''' </summary>
    Private Function GetSelectionRowHeight(ByVal isRow As Boolean, ByRef value As String) As Boolean
        Dim h As Boolean = False
        value = Nothing
        Dim j, k As Integer
        ' per Bug #61565
        ' traverse through everything, get row height
        ' if we find a different height, set it to empty
        Dim count As Integer = SpreadWrapper1.ActiveSheet.SelectionCount
        If (count > 0) Then
            For k = 0 To count - 1
                Dim range As CellRange = SpreadWrapper1.ActiveSheet.GetSelection(k)
                If range.Column = -1 And isRow = True Then
                    For j = 0 To range.RowCount - 1
                        ' CStr formats the Single with the current culture, so the comparison and
                        ' the dialog prefill use the same text.
                        Dim tmp As String = CStr(SpreadWrapper1.ActiveSheet.Rows(j + range.Row).Height)
                        If h = False Then
                            value = tmp
                            h = True
                        ElseIf value = tmp Then
                            ' so far is the same... do nothing
                        Else
                            value = ""
                        End If
                    Next
                ElseIf range.Row = -1 And isRow = False Then
                    For j = 0 To range.ColumnCount - 1
                        Dim tmp As String = CStr(SpreadWrapper1.ActiveSheet.Columns(j + range.Column).Width)
                        If h = False Then
                            value = tmp
                            h = True
                        ElseIf value = tmp Then
                            ' so far is the same... do nothing
                        Else
                            value = ""
                        End If
                    Next
                End If
            Next
        End If
        Return h
    End Function

    ''' <summary>
    ''' Applies one height (isRow) or width to every whole row or whole column in the selection;
    ''' "12.5" sets each selected row to 12.5. value must convert with CSng, and non-numeric text
    ''' throws an InvalidCastException that this method does not catch. Values below 0 or above
    ''' 9999999 are refused with a message and change nothing.
    ''' </summary>
    Private Sub SetSelectionRowHeight(ByVal isRow As Boolean, ByVal value As String)
        Dim j, k As Integer
        If CSng(value) < 0 Or CSng(value) > 9999999.0F Then
            MessageBox.Show(common.rm.GetString("HeightWidthWarning"), common.rm.GetString("DesignerErrorTitle"))
        Else
            Dim count As Integer = SpreadWrapper1.ActiveSheet.SelectionCount
            If (count > 0) Then
                ' isDirty is set whenever a selection exists, even when it holds only plain cells
                ' and nothing is changed.
                isDirty = True
                For k = 0 To count - 1
                    Dim range As CellRange = SpreadWrapper1.ActiveSheet.GetSelection(k)
                    If range.Column = -1 And isRow = True Then
                        For j = 0 To range.RowCount - 1
                            SpreadWrapper1.ActiveSheet.Rows(j + range.Row).Height = CSng(value)
                        Next
                    ElseIf range.Row = -1 And isRow = False Then
                        For j = 0 To range.ColumnCount - 1
                            SpreadWrapper1.ActiveSheet.Columns(j + range.Column).Width = CSng(value)
                        Next
                    End If
                Next
            End If
        End If
    End Sub
#End Region
#End Region

#End Region

End Class
