' Handles the designer form's property-grid, menu and spread-control events. It enables or
' disables toolbar buttons and menu items based on the current selection or sheet state, and opens
' the sort and header-edit dialogs against the active sheet's single selection. Edits are recorded
' in the shared isDirty flag. Sheet, viewport-size and edit-mode events from SpreadWrapper1 either
' set that flag or refresh propGrid so it shows current values. Each dialog is created for one
' use, shown modally with this form as owner, and disposed once it closes.
Imports FarPoint.Win.Spread.Model

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Structure ViewportInfo
        Dim extentA As Integer
        Dim extentB As Integer
        Dim prefSize As Integer
    End Structure

    ''' <summary>
    ''' Values choose the target passed to ChangeSelectedObject; this file passes only Sheet.
    ''' </summary>
    Public Enum SelectedItem
        Spread = 0
        Sheet = 1
        SelectedItem = 2
    End Enum

#Region " Event Methods "

#Region " PropertyGrid "

    ''' <summary>
    ''' Sort buttons need every selected object to be a Cell or Column, while the span button needs
    ''' every one to be a Cell.
    ''' </summary>
    Private Sub propGrid_SelectedObjectsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles propGrid.SelectedObjectsChanged
        Dim o As Object
        ' The first loop stops at the first object that is neither a Cell nor a Column, so sort state
        ' covers every object up to that point. An empty selection runs neither loop, and both buttons
        ' keep their previous state.
        For Each o In propGrid.SelectedObjects
            If TypeOf o Is Cell Or TypeOf o Is Column Then
                Me.tbSortAscending.Enabled = True
                Me.tbSortDescending.Enabled = True
            Else
                Me.tbSortAscending.Enabled = False
                Me.tbSortDescending.Enabled = False
                Exit For
            End If

            If Not TypeOf o Is Cell Then
                Me.tbSpan.Enabled = False
                Continue For
            Else
                Me.tbSpan.Enabled = True
            End If

        Next o

        ' This second pass alone decides tbSpan: it disables span at the first non-Cell object, so
        ' a selection of a Cell then a Column ends with sort enabled and span disabled.
        For Each o In propGrid.SelectedObjects
            If Not TypeOf o Is Cell Then
                Me.tbSpan.Enabled = False
                Exit For
            Else
                Me.tbSpan.Enabled = True
            End If
        Next o
    End Sub

#End Region

#Region " Menus "

    Private Sub MenuFormatSortDlg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFormatSortDlg.Click
        Dim strMsg As String

        ' Sorting needs exactly one selected block of more than one cell; each rejected case
        ' leaves a message for the end of the method.
        If SpreadWrapper1.ActiveSheet.SelectionCount = 0 Then
            strMsg = "Please select a block of cells then select sort again."
        ElseIf SpreadWrapper1.ActiveSheet.SelectionCount > 1 Then
            strMsg = "Please select a single block of cells then select sort again."
        Else
            Dim CellRange As FarPoint.Win.Spread.Model.CellRange
            CellRange = SpreadWrapper1.ActiveSheet.GetSelection(0)

            ' A single cell has nothing to reorder, so a 1x1 range is turned back like an empty
            ' selection.
            If CellRange.ColumnCount = 1 And CellRange.RowCount = 1 Then
                strMsg = "Please select a block of cells then select sort again"
            Else
                Dim sortDialog As New SortDlg(Me.SpreadWrapper1)
                If sortDialog.ShowDialog(Me) = DialogResult.OK Then
                    Me.isDirty = True
                End If
                sortDialog.Dispose()
            End If
        End If

        ' On the path that shows the sort dialog, strMsg is never assigned; Nothing compares equal
        ' to an empty string, so no message box appears.
        If strMsg <> Nothing Then
            MsgBox(strMsg, , "Spread Designer")
        End If
    End Sub
#End Region

#Region " SpreadWrapper "

    Private Sub SpreadWrapper1_SheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpreadWrapper1.SheetChanged
        Me.isDirty = True
    End Sub

    Private Sub MenuPrefsApplySplits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPrefsApplySplits.Click
        ' Toggling the preference counts as a design change, so the document is marked dirty as
        ' well.
        Me.MenuPrefsApplySplits.Checked = Not Me.MenuPrefsApplySplits.Checked
        Me.isDirty = True
    End Sub

    Private Sub SpreadWrapper1_RowViewportHeightChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.RowViewportHeightChangedEventArgs) Handles SpreadWrapper1.RowViewportHeightChanged
        Me.isDirty = True
    End Sub

    Private Sub SpreadWrapper1_ColumnViewportWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnViewportWidthChangedEventArgs) Handles SpreadWrapper1.ColumnViewportWidthChanged
        Me.isDirty = True
    End Sub

#End Region

#Region " Format Cells dialog "
    Private Sub ContextHeaders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextHeaders.Click
        Dim b As Boolean = True
        ' The comparison passes True, editing row headers, only when the ContextRowHeight item is
        ' visible; otherwise column headers are edited.
        Me.ModifyHeaders(Me.ContextRowHeight.Visible = b)

    End Sub

    Private Sub MenuFormatRowsHeaders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFormatRowsHeaders.Click
        Me.ModifyHeaders(True)
    End Sub

    Private Sub MenuFormatColumnsHeaders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFormatColumnsHeaders.Click
        Me.ModifyHeaders(False)
    End Sub

    ''' <summary>
    ''' Header editing requires one selected range that spans whole rows (Column = -1) for row
    ''' headers or whole columns (Row = -1) for column headers; any other range disposes the dialog
    ''' without showing it.
    ''' </summary>
    Private Sub ModifyHeaders(ByVal isRow As Boolean)
        Dim b As Boolean = True
        Dim myRange As CellRange
        If SpreadWrapper1.ActiveSheet.SelectionCount = 1 Then
            Dim HeaderDialog As New HeaderEditForm(SpreadWrapper1, isRow)

            myRange = SpreadWrapper1.ActiveSheet.GetSelection(0)
            If isRow = b And myRange.Column = -1 Then
                ' Example: rows 3 to 7 selected gives Row 3 and RowCount 5, so the header spinner
                ' runs 3 to 7 and starts at 3.
                HeaderDialog.HeaderNumberSpinScroll.Minimum = myRange.Row
                HeaderDialog.HeaderNumberSpinScroll.Maximum = myRange.Row + myRange.RowCount - 1
                HeaderDialog.HeaderNumberSpinScroll.Value = myRange.Row
                HeaderDialog.IndexSpinScroll.Minimum = 0
                ' The index spinner covers the row header's columns, for example 0 to 1 when the
                ' row header has two columns.
                HeaderDialog.IndexSpinScroll.Maximum = Me.SpreadWrapper1.ActiveSheet.RowHeader.Columns.Count - 1
                HeaderDialog.IndexSpinScroll.Value = 0

                If HeaderDialog.ShowDialog(Me) = DialogResult.OK Then
                    Me.isDirty = True
                End If

            ElseIf isRow = False And myRange.Row = -1 Then
                ' The column case mirrors the row case, using the selected columns and the rows of
                ' the column header.
                HeaderDialog.HeaderNumberSpinScroll.Minimum = myRange.Column
                HeaderDialog.HeaderNumberSpinScroll.Maximum = myRange.Column + myRange.ColumnCount - 1
                HeaderDialog.HeaderNumberSpinScroll.Value = myRange.Column
                HeaderDialog.IndexSpinScroll.Minimum = 0
                HeaderDialog.IndexSpinScroll.Maximum = Me.SpreadWrapper1.ActiveSheet.ColumnHeader.Rows.Count - 1
                HeaderDialog.IndexSpinScroll.Value = 0

                If HeaderDialog.ShowDialog(Me) = DialogResult.OK Then
                    ' Only a confirmed column-header edit resets the spread through
                    ' ResetSpreadToInitialSettings(False) before the form is marked dirty.
                    Me.ResetSpreadToInitialSettings(False)
                    Me.isDirty = True
                End If
            End If
            HeaderDialog.Dispose()
            ' The grid is refreshed even after Cancel so any header values shown in it are reread.
            Me.propGrid.Refresh()
        Else
            common.ErrorSingleSelectionOnly()
        End If

    End Sub

#End Region

    Private Sub MenuFormatSheetSkin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFormatSheetSkin.Click

        SkinDesigner()

    End Sub

    Private Sub MenuSheets_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSheets.Popup
        ' Delete is offered only while more than one sheet exists, so the last sheet cannot be
        ' removed from here.
        If SpreadWrapper1.Sheets.Count > 1 Then
            Me.MenuSheetsDelete.Enabled = True
        Else
            Me.MenuSheetsDelete.Enabled = False
        End If
    End Sub

    Private Sub SpreadWrapper1_EditModeOff(ByVal sender As Object, ByVal e As EventArgs) Handles SpreadWrapper1.EditModeOff
        Me.propGrid.Refresh()
    End Sub

    Private Sub MenuFormat_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFormat.Popup
        ' Uses the single SelectedObject, so the Rows or Columns submenu is enabled only when that
        ' object is a Row or a Column.
        If TypeOf Me.propGrid.SelectedObject Is Column Then
            Me.MenuFormatRows.Enabled = False
            Me.MenuFormatColumns.Enabled = True
        ElseIf TypeOf Me.propGrid.SelectedObject Is Row Then
            Me.MenuFormatRows.Enabled = True
            Me.MenuFormatColumns.Enabled = False
        Else
            Me.MenuFormatRows.Enabled = False
            Me.MenuFormatColumns.Enabled = False
        End If
    End Sub

    Private Sub MenuFormatColumns_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFormatColumns.Popup
        Dim idx As Integer

        ' Unhide starts disabled and is enabled at the first hidden column; a sheet with zero
        ' columns skips the loop and leaves it disabled.
        Me.MenuFormatColumnsUnhide.Enabled = False
        For idx = 0 To SpreadWrapper1.ActiveSheet.ColumnCount - 1
            If Not SpreadWrapper1.ActiveSheet.Columns(idx).Visible Then
                Me.MenuFormatColumnsUnhide.Enabled = True
                Exit For
            End If
        Next idx
    End Sub

    Private Sub MenuFormatRows_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFormatRows.Popup
        Dim idx As Integer

        ' Same scan over rows: Unhide is enabled only if at least one row is hidden.
        Me.MenuFormatRowsUnhide.Enabled = False
        For idx = 0 To SpreadWrapper1.ActiveSheet.RowCount - 1
            If Not SpreadWrapper1.ActiveSheet.Rows(idx).Visible Then
                Me.MenuFormatRowsUnhide.Enabled = True
                Exit For
            End If
        Next idx
    End Sub

    Private Sub SpreadWrapper1_SheetTabClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetTabClickEventArgs) Handles SpreadWrapper1.SheetTabClick
        ' Clicking the tab of the sheet that is already active hands the Sheet choice to
        ' ChangeSelectedObject; clicks on other tabs are ignored here.
        If e.SheetTabIndex = SpreadWrapper1.ActiveSheetIndex Then
            ChangeSelectedObject(SelectedItem.Sheet)
        End If
    End Sub

    Private Sub SpreadWrapper1_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles SpreadWrapper1.ColumnWidthChanged
        ' Both conditions are evaluated, because And does not short-circuit; the prompt appears
        ' only for a bound sheet that auto-sizes its columns.
        If Not IsNothing(SpreadWrapper1.ActiveSheet.DataSource) And SpreadWrapper1.ActiveSheet.DataAutoSizeColumns Then
            ' Only Yes turns DataAutoSizeColumns off; No and Cancel leave the property as it was.
            If MessageBox.Show(Me, _
                "This sheet is bound and the DataAutoSizeColumns property is set to true.  Do you want to change it to False?  If you say No, then your new column width will be lost.", _
                "Change DataAutoSizeColumns?", MessageBoxButtons.YesNoCancel) = DialogResult.Yes Then
                SpreadWrapper1.ActiveSheet.DataAutoSizeColumns = False
            End If
        End If
    End Sub

#End Region

End Class
