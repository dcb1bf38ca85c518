' Keeps the designer's property grid, toolbar buttons, menus and status bar consistent with the
' scope picked in cboSelect, whose index is used directly as a SelectedItem value (0 spread, 1
' sheet, 2 selected cells). Choosing a scope runs cboSelect_SelectedIndexChanged, which puts the
' matching object into propGrid through ChangeSelectedObject and then calls SetupMenus to enable
' commands. ChangeSelectedObject itself writes the combo index, which raises the handler again, so
' the two call each other until the index stops changing. Switching the active sheet and reverting
' the spread both feed back into the same path.
#Region " Imports "
Imports FarPoint.Win.Spread.Model
#End Region

Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form
    Implements IApplyEvents

#Region " Variables "
#End Region

#Region " Controls "
#End Region

    ''' <summary>
    ''' Command availability depends on two things: whether any sheet exists, and which scope the
    ''' combo shows.
    ''' </summary>
    Private Sub SetupMenus()
        If Me.SpreadWrapper1.Sheets.Count > 0 Then
            tbCellType.Enabled = True
            tbnSortAsc.Enabled = True
            tbnSortDec.Enabled = True
            ' Format, cell type and sorting only apply in cell scope; span further needs a single
            ' Cell in the property grid, for example not a whole row or column.
            If cboSelect.SelectedIndex = 2 Then
                tbFormat.Enabled = True
                If TypeOf (propGrid.SelectedObject) Is Cell Then
                    tbnSpan.Enabled = True
                Else
                    tbnSpan.Enabled = False
                End If
            Else
                tbCellType.Enabled = False
                tbnSortAsc.Enabled = False
                tbnSortDec.Enabled = False
                ' Format is switched off only in sheet scope; spread scope leaves its current
                ' state, which ChangeSelectedObject has already set.
                If cboSelect.SelectedIndex = 1 Then
                    tbFormat.Enabled = False
                End If
            End If
            tbnPrintPreview.Enabled = True
            tbnPrint.Enabled = True
            menuFile_PrintPreview.Enabled = True
            menuFile_Print.Enabled = True
            tbnSkin.Enabled = True
            menuFormat_FrozenFrame.Enabled = True
            tbFormula.Enabled = True
            SpreadWrapper1.Invalidate()
        Else
            ' With no sheets only spread scope makes sense, so the combo is forced to 0, which
            ' raises the change handler if it was elsewhere.
            cboSelect.SelectedIndex = 0
            tbFormat.Enabled = False
            tbCellType.Enabled = False
            tbnPrintPreview.Enabled = False
            tbnPrint.Enabled = False
            menuFile_PrintPreview.Enabled = False
            menuFile_Print.Enabled = False
            tbnSortAsc.Enabled = False
            tbnSortDec.Enabled = False
            tbnSkin.Enabled = False
            menuFormat_FrozenFrame.Enabled = False
            tbFormula.Enabled = False
        End If
        UpdateSheetMenu()
        EditMenuEnable()
    End Sub

    Private Sub SpreadRevert()
        ' Reverting is offered only when the designer was not launched stand-alone, and the prompt
        ' defaults to No so an accidental Enter keeps the edits.
        If invokedStandAlone = False Then
            If MessageBox.Show(common.rm.GetString("RevertPrompt"), common.rm.GetString("DesignerErrorTitle"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                SpreadWrapper1.Reset()
                ' After the reset the menus are recomputed and the dirty flag cleared, since the
                ' spread now matches its initial settings.
                ResetSpreadToInitialSettings(True)
                txtEdit.Text = ""
                Me.SetupMenus()
                isDirty = False
            End If
        End If
    End Sub

    Private Sub cboSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSelect.SelectedIndexChanged
        Dim b As Boolean = True
        Select Case cboSelect.SelectedIndex
            Case 0
                sbpSelect.Text = "Spread"
                sbpRange.Text = ""
                If Not SpreadWrapper1.ActiveSheet Is Nothing Then
                    SpreadWrapper1.ActiveSheet.ClearSelection()
                End If
                ChangeSelectedObject(cboSelect.SelectedIndex)

            Case 1
                If Not SpreadWrapper1.ActiveSheet Is Nothing Then
                    ' A whole-sheet selection left over from cell scope is dropped unless it is
                    ' the only selection.
                    If (Not SpreadWrapper1.ActiveSheet.SelectionCount = 1) And SpreadWrapper1.ActiveSheet.IsSelected(-1, -1) = b Then
                        SpreadWrapper1.ActiveSheet.ClearSelection()
                    End If
                    ChangeSelectedObject(cboSelect.SelectedIndex)
                    sbpSelect.Text = "Sheet(" & SpreadWrapper1.ActiveSheet.SheetName & ")"
                    sbpRange.Text = ""
                Else
                    ' Sheet scope with no active sheet falls back to spread scope, re-entering
                    ' this handler with index 0.
                    cboSelect.SelectedIndex = 0
                End If

            Case 2
                If Not SpreadWrapper1.ActiveSheet Is Nothing Then
                    If SpreadWrapper1.ActiveSheet.SelectionCount > 0 Then
                        ' Only the last selection range is shown; a range with Row and Column both
                        ' -1 covers the whole sheet and is shown as the sheet.
                        Dim cr As CellRange = SpreadWrapper1.ActiveSheet.GetSelection(SpreadWrapper1.ActiveSheet.SelectionCount - 1)
                        If cr.Row = -1 And cr.Column = -1 Then
                            ChangeSelectedObject(SelectedItem.Sheet)
                        Else
                            ' Columns, rows or cells go into the grid, toolbar and status bar as a
                            ' selection change puts them.
                            SelectionChangedUpdate(cr.Row, cr.RowCount, cr.Column, cr.ColumnCount)
                        End If
                    Else
                        ' With nothing selected, the active cell stands in, provided the sheet has
                        ' at least one row and one column.
                        If SpreadWrapper1.ActiveSheet.RowCount > 0 And SpreadWrapper1.ActiveSheet.ColumnCount > 0 Then
                            ChangeSelectedObject(SelectedItem.SelectedItem, SpreadWrapper1.ActiveSheet.Cells(SpreadWrapper1.ActiveSheet.ActiveRowIndex, SpreadWrapper1.ActiveSheet.ActiveColumnIndex))
                            ' The SelectedItem branch of ChangeSelectedObject does not fill the
                            ' property grid, so the cell is assigned here.
                            propGrid.SelectedObject = SpreadWrapper1.ActiveSheet.Cells(SpreadWrapper1.ActiveSheet.ActiveRowIndex, SpreadWrapper1.ActiveSheet.ActiveColumnIndex)
                            ChangeSelectedCell(SpreadWrapper1.ActiveSheet.ActiveRowIndex, SpreadWrapper1.ActiveSheet.ActiveColumnIndex)
                        End If
                    End If
                Else
                    cboSelect.SelectedIndex = 0
                End If
        End Select
        ' Runs after every branch so span and format states follow whatever ended up in propGrid.
        SetupMenus()
    End Sub

    ''' <summary>
    ''' Picks the object that belongs to a scope; any scope other than sheet gets the whole spread.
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

    Private Sub ChangeSelectedObject(ByVal Item As SelectedItem, ByVal SelObject As Object)
        ' The guard stops the combo's change handler from being raised again when the index
        ' already matches, ending the mutual recursion.
        If cboSelect.SelectedIndex <> Item Then
            cboSelect.SelectedIndex = Item
        End If
        ' Format stays enabled only for the selected-item scope; the spread and sheet scopes also
        ' replace the grid's object.
        tbFormat.Enabled = False
        Select Case Item
            Case SelectedItem.Spread
                propGrid.SelectedObject = SelObject
            Case SelectedItem.Sheet
                propGrid.SelectedObject = SelObject
            Case SelectedItem.SelectedItem
                tbFormat.Enabled = True
        End Select
        If TypeOf (propGrid.SelectedObject) Is Cell Then
            tbnSpan.Enabled = True
        Else
            tbnSpan.Enabled = False
        End If

    End Sub

    Private Sub SpreadWrapper1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpreadWrapper1.ActiveSheetChanged
        If Not SpreadWrapper1.ActiveSheet Is Nothing Then
            CheckSpecialDirty()
            ChangeSelectedObject(SelectedItem.Sheet)
            ' Pane counts are read again because each sheet can have its own split viewports, and
            ' the cell position display is then refreshed for the new sheet.
            rowPaneCount = SpreadWrapper1.GetRowViewportCount()
            colPaneCount = SpreadWrapper1.GetColumnViewportCount()
            SetCellPosition()
            sbpSelect.Text = "Sheet(" & SpreadWrapper1.ActiveSheet.SheetName & ")"
        End If
    End Sub

End Class
