' Keeps the designer form's property grid, toolbars, status bar, context menu and formula bar in
' step with what the user clicks and selects in SpreadWrapper1, which every method reaches by
' casting it to FpSpread. A click goes through SpreadWrapper1_CellClick, which adjusts the sheet's
' selection and passes the range to SelectionChangedUpdate. That method fills
' propGrid.SelectedObjects with Cell, Column or Row objects, sets the toolbar buttons from the
' active item, and ends in SetStatusBarSelection and SetCellPosition. Edits made in the property
' grid flow back through propGrid_PropertyValueChanged to the toolbar buttons and the formula box,
' and they mark the form dirty. The formula toolbar moves text between txtEdit, FormulaEditorUI
' and ApplyFormula; txtEdit holds a formula with a leading "=", and ApplyFormula receives it
' without that sign.
Imports FarPoint.SpreadWrapper
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Design.Formula
Imports FarPoint.Win.Spread.Model

Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form
    Implements IApplyEvents

    ''' <summary>
    ''' Sets the Bold, Italic and Underline buttons from a font. With Nothing it first finds a
    ''' default. All three buttons are released when the grid shows nothing. Otherwise the font
    ''' comes from the sheet's default style for a sheet or a cell, or from the column or row
    ''' defaults. When that source is empty, or the object is of another type, the control's own
    ''' font is used.
    ''' </summary>
    Private Sub ChangeFontToolbarButtons(ByVal font As System.Drawing.Font)
        If font Is Nothing Then
            If (propGrid.SelectedObject Is Nothing) Then
                tbnBold.Pushed = False
                tbnItalic.Pushed = False
                tbnUdrLine.Pushed = False
                Return
            End If

            Dim fpView As SheetView
            If TypeOf propGrid.SelectedObject Is SheetView Then
                fpView = CType(SpreadWrapper1, FpSpread).ActiveSheet
                font = fpView.DefaultStyle.Font

            ElseIf TypeOf propGrid.SelectedObject Is Column Then
                fpView = CType(SpreadWrapper1, FpSpread).ActiveSheet
                font = fpView.Columns.Default.Font
            ElseIf TypeOf propGrid.SelectedObject Is Row Then
                fpView = CType(SpreadWrapper1, FpSpread).ActiveSheet
                font = fpView.Rows.Default.Font
            ElseIf TypeOf propGrid.SelectedObject Is Cell Then
                fpView = CType(SpreadWrapper1, FpSpread).ActiveSheet
                font = fpView.DefaultStyle.Font
            End If
            If font Is Nothing Then
                font = CType(SpreadWrapper1, FpSpread).Font
            End If
        End If

        tbnBold.Pushed = font.Bold
        tbnItalic.Pushed = font.Italic
        tbnUdrLine.Pushed = font.Underline
    End Sub

    ''' <summary>
    ''' Turns a selection range into property-grid objects, where a count of -1 marks a whole
    ''' dimension. Both counts at -1 mean the whole sheet; RowCount and Row both at -1 mean columns;
    ''' ColumnCount and Column both at -1 mean rows; neither count at -1 means a block of cells.
    ''' Holding exactly Ctrl or exactly Shift appends the new objects to those already in the grid,
    ''' but only when they are of the same kind. Otherwise the new objects replace the old ones.
    ''' </summary>
    Private Sub SelectionChangedUpdate(ByVal Row As Integer, ByVal RowCount As Integer, ByVal Column As Integer, ByVal ColumnCount As Integer)
        Dim c As Integer
        Dim r As Integer
        'Set or Reset PropertyGrids selected object(s)
        If ((RowCount = -1) And (ColumnCount = -1)) Then
            'Set selected object in combo box and PropertyGrid
            Me.ChangeSelectedObject(SelectedItem.Sheet)
            'Update cell selection text box
            Me.ChangeSelectedCell(-1, -1)
            ' Update sheet view selected object cellalignment state and locked state
            UpdateToolbarButtons(CType(SpreadWrapper1, FpSpread).ActiveSheet.DefaultStyle.Font, CType(CType(SpreadWrapper1, FpSpread).ActiveSheet.DefaultStyle.HorizontalAlignment, Integer), CType(SpreadWrapper1, FpSpread).ActiveSheet.DefaultStyle.Locked)
            ' The sheet case returns here, so SetStatusBarSelection is not reached for it.
            Return
        End If

        'Set selected object in combo box and PropertyGrid
        Me.ChangeSelectedObject(SelectedItem.SelectedItem)

        Dim iStart As Integer
        If (Not (RowCount = -1) And Not (ColumnCount = -1)) Then 'Cells

            ' Holds one slot per cell, laid out row by row. For Row=2, RowCount=2, Column=3,
            ' ColumnCount=3 there are 6 slots, and cell (3,4) lands at (3-2)*3+(4-3)=4. If two
            ' cells were already selected with Ctrl held, iStart is 2, the array grows to 8 and
            ' that cell moves to slot 6.
            Dim objs(RowCount * ColumnCount - 1) As Object
            iStart = 0

            ' Keys values are compared for equality, so Ctrl and Shift held together match neither
            ' test and the selection is replaced.
            If (ModifierKeys = Keys.Control) Or (ModifierKeys = Keys.Shift) Then
                If Not Me.propGrid.SelectedObjects Is Nothing Then
                    ' Only the first existing object is checked. When it is a Cell, the old
                    ' objects are copied to the front of the larger array and the new cells are
                    ' written after them.
                    If (TypeOf propGrid.SelectedObjects(0) Is Cell) Then
                        iStart = propGrid.SelectedObjects.Length
                        ReDim objs(RowCount * ColumnCount - 1 + iStart)
                        propGrid.SelectedObjects.CopyTo(objs, 0)
                        propGrid.SelectedObjects = Nothing
                    End If
                End If
            End If

            For r = Row To (Row + RowCount - 1)
                For c = Column To (Column + ColumnCount - 1)
                    objs((r - Row) * ColumnCount + (c - Column) + iStart) = CType(SpreadWrapper1, FpSpread).ActiveSheet.Cells(r, c)
                Next c
            Next r
            ' The toolbar then reflects the sheet's active cell, not every selected cell.
            Me.propGrid.SelectedObjects = objs
            ' Update cell selected object cellalignment state and locked state
            UpdateToolbarButtons(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveCell.Font, CType(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveCell.HorizontalAlignment, Integer), CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveCell.Locked)

        ElseIf (RowCount = -1) And (Row = -1) Then 'Columns

            ' Uses the same append scheme as the cell branch, with one slot per column. A
            ' Ctrl-click on column 5 after columns 1 and 2 gives a three-slot array with column 5
            ' at slot 2.
            Dim objs(ColumnCount - 1) As Object
            iStart = 0

            If (ModifierKeys = Keys.Control) Or (ModifierKeys = Keys.Shift) Then
                If Not Me.propGrid.SelectedObjects Is Nothing Then
                    If (TypeOf propGrid.SelectedObjects(0) Is Column) Then
                        iStart = propGrid.SelectedObjects.Length
                        ReDim objs(ColumnCount - 1 + iStart)
                        propGrid.SelectedObjects.CopyTo(objs, 0)
                        propGrid.SelectedObjects = Nothing
                    End If
                End If
            End If

            For c = Column To (Column + ColumnCount - 1)
                objs(c - Column + iStart) = CType(SpreadWrapper1, FpSpread).ActiveSheet.Columns(c)
            Next c
            Me.propGrid.SelectedObjects = objs
            ' Update column selected object cellalignment state and locked state
            UpdateToolbarButtons(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumn.Font, CType(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumn.HorizontalAlignment, Integer), CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumn.Locked)

        ElseIf (ColumnCount = -1) And (Column = -1) Then 'Rows

            ' Row counterpart of the column branch: each selected Row object goes to slot r - Row
            ' + iStart.
            Dim objs(RowCount - 1) As Object
            iStart = 0

            If (ModifierKeys = Keys.Control) Or (ModifierKeys = Keys.Shift) Then
                If Not Me.propGrid.SelectedObjects Is Nothing Then
                    If (TypeOf propGrid.SelectedObjects(0) Is Row) Then
                        iStart = propGrid.SelectedObjects.Length
                        ReDim objs(RowCount - 1 + iStart)
                        propGrid.SelectedObjects.CopyTo(objs, 0)
                        propGrid.SelectedObjects = Nothing
                    End If
                End If
            End If

            For r = Row To (Row + RowCount - 1)
                objs(r - Row + iStart) = CType(SpreadWrapper1, FpSpread).ActiveSheet.Rows(r)
            Next r
            Me.propGrid.SelectedObjects = objs
            ' Update row selected object cellalignment state and locked state
            UpdateToolbarButtons(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveRow.Font, CType(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveRow.HorizontalAlignment, Integer), CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveRow.Locked)
        End If

        ' Passing True makes the status bar text follow the kind of object now in the grid rather
        ' than the raw counts.
        SetStatusBarSelection(New CellRange(Row, Column, RowCount, ColumnCount), True)
    End Sub
    ''' <summary>
    ''' Handles every click in the spread. Header clicks select whole columns, rows or the sheet,
    ''' and they update the designer only when that part was not already selected. Cell clicks load
    ''' the cell's formula into the formula box. Right clicks also configure the context menu and
    ''' set the selection it acts on.
    ''' </summary>
    Private Overloads Sub SpreadWrapper1_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles SpreadWrapper1.CellClick
        Dim bTrue As Boolean = True
        txtEdit.Text = Nothing
        'There is a bug with Microsoft designer code.... if the checkbox
        'is not checked and it comes in here - row headder = true, and
        'column header = false; therefore, it doesn't put the itemIndex = 1
        'Changed from e.RowHeader = true and 
        'e.ColumnHeader = false to follow the original state.
        If e.ColumnHeader And e.RowHeader Then       'Select whole sheet click
            ' IsSelected(-1, -1) tests for a whole-sheet selection. A repeat click on the corner
            ' leaves the grid as it is and only rewrites the status text.
            If Not CType(SpreadWrapper1, FpSpread).ActiveSheet.Models.Selection.IsSelected(-1, -1) Then
                sbpRange.Text = ""
                ' The position label shows the first cell in the sheet's reference style.
                If CType(SpreadWrapper1, FpSpread).ActiveSheet.ReferenceStyle.Equals(ReferenceStyle.A1) Then
                    lblCellPos.Text = "A1"
                Else
                    lblCellPos.Text = "R1C1"
                End If
                ' Index 1 is the entry that propGrid_PropertyValueChanged treats as a
                ' SheetViewWrapper.
                cboSelect.SelectedIndex = 1
                ' Change selected object in combo box and PropertyGrid
                ' Update Cell Position Label in property grid toolbar
                Me.ChangeSelectedCell(-1, -1)
                SelectionChangedUpdate(-1, -1, -1, -1)
                'Causes focus to leave spread if true
                Me.ignoreEnterCell = True
            End If
            sbpSelect.Text = "Sheet(" & CType(SpreadWrapper1, FpSpread).ActiveSheet.SheetName & ")"
        ElseIf e.ColumnHeader Then       'View column header click
            If Not CType(SpreadWrapper1, FpSpread).ActiveSheet.Models.Selection.IsSelected(-1, e.Column) Then
                ' When Alt is held on a column that allows automatic sorting, the column becomes
                ' the active, selected column. The SelectionChanged handler is then called
                ' directly with that range before the grid is updated below.
                If ((ModifierKeys And Keys.Alt) And (CType(SpreadWrapper1, FpSpread).ActiveSheet.Columns(e.Column).AllowAutoSort = bTrue)) <> False Then
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.SetActiveCell(0, e.Column)
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.AddSelection(-1, e.Column, -1, 1)

                    'if column header and MultiSort activated, fire selection change event
                    'then continue on to display the selection changes
                    SpreadWrapper1_SelectionChanged(CType(SpreadWrapper1, FpSpread), New SelectionChangedEventArgs(e.View, New CellRange(-1, e.Column, -1, 1)))
                End If
                Me.ChangeSelectedCell(-1, e.Column)
                SelectionChangedUpdate(-1, -1, e.Column, 1)
                'Causes focus to leave spread if true
                Me.ignoreEnterCell = True
            End If
            sbpSelect.Text = "Column"

        ElseIf e.RowHeader Then       ' View row header click
            ' Follows the column header path, without the Alt sorting branch.
            If Not CType(SpreadWrapper1, FpSpread).ActiveSheet.Models.Selection.IsSelected(e.Row, -1) Then
                ' Change selected object in combo box and PropertyGrid
                Me.ChangeSelectedCell(e.Row, -1)
                ' Update Cell Position Label in status bar
                SelectionChangedUpdate(e.Row, 1, -1, -1)
                'Causes focus to leave spread if true
                Me.ignoreEnterCell = True
            End If
            sbpSelect.Text = "Row"
        Else
            ' Marks a right click on a cell that is already selected. It skips the grid and status
            ' updates below, so the existing multi-cell selection stays in place for the context
            ' menu.
            Dim bUnselecting As Boolean = False
            sbpSelect.Text = "Cells"

            ' Select cell on right click
            If e.Button = MouseButtons.Right Then
                If Not CType(SpreadWrapper1, FpSpread).ActiveSheet.Models.Selection.IsSelected(e.Row, e.Column) Then

                    'Change active cell
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.ClearSelection()
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.SetActiveCell(e.Row, e.Column)
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.AddSelection(e.Row, e.Column, 1, 1)
                    ' Change selected object in combo box and PropertyGrid
                    Me.ChangeSelectedCell(e.Row, e.Column)
                Else
                    bUnselecting = True

                End If
            Else
                'if there is text in the text cell load it into the Text box
                If CType(SpreadWrapper1, FpSpread).ActiveSheet.Cells(e.Row, e.Column).Formula.Length > 0 Then
                    txtEdit.Text = "=" + CType(SpreadWrapper1, FpSpread).ActiveSheet.Cells(e.Row, e.Column).Formula
                End If
                'Select cells
                ' Change selected object in combo box and PropertyGrid
                Me.ChangeSelectedCell(e.Row, e.Column)
            End If

            ' Update Cell Position Label in status bar

            If Not bUnselecting Then
                Dim ct As ICellType = CType(SpreadWrapper1, FpSpread).ActiveSheet.GetCellType(e.Row, e.Column)
                ' For combo box, check box, multi-option, slider and button cells, a left click
                ' cancels the spread's own click handling. It also reduces the selection to this
                ' one cell before the designer is updated.
                If (TypeOf ct Is ComboBoxCellType) Or (TypeOf ct Is CheckBoxCellType) Or (TypeOf ct Is MultiOptionCellType) Or (TypeOf ct Is SliderCellType) Or (TypeOf ct Is ButtonCellType) Then
                    If Not e.Button = MouseButtons.Right Then
                        e.Cancel = True
                        CType(SpreadWrapper1, FpSpread).ActiveSheet.ClearSelection()
                        CType(SpreadWrapper1, FpSpread).ActiveSheet.SetActiveCell(e.Row, e.Column)
                        If Not CType(SpreadWrapper1, FpSpread).ActiveSheet.Models.Selection.IsSelected(e.Row, e.Column) Then
                            CType(SpreadWrapper1, FpSpread).ActiveSheet.AddSelection(e.Row, e.Column, 1, 1)
                        End If
                        Me.ChangeSelectedCell(e.Row, e.Column)
                    End If
                End If

                ' The clicked cell is passed on as a 1 by 1 range, whatever the spread itself
                ' selected.
                SelectionChangedUpdate(e.Row, 1, e.Column, 1)
                sbpSelect.Text = "Cells"
            End If
        End If
        'Display Context Menu
        If e.Button = MouseButtons.Right Then
            Dim bRow, bColumn As Boolean
            ' With no sheets there is nothing to act on, so the click is cancelled and no menu is
            ' set up.
            If CType(SpreadWrapper1, FpSpread).Sheets.Count = 0 Then
                e.Cancel = True
                Exit Sub
            End If

            bRow = e.RowHeader
            bColumn = e.ColumnHeader
            'If a row or column object is selected then act as though
            'a row or column header has been clicked
            If ((e.RowHeader = False) And ((TypeOf propGrid.SelectedObject Is Row) Or (TypeOf propGrid.SelectedObject Is SheetViewWrapper))) Then
                bRow = True
            End If

            If ((e.ColumnHeader = False) And ((TypeOf propGrid.SelectedObject Is Column) Or (TypeOf propGrid.SelectedObject Is SheetViewWrapper))) Then
                bColumn = True
            End If
            SetupContextMenu(bRow, bColumn)
            ' For header right clicks, the matching whole column, row or sheet becomes the
            ' selection when it was not already, so menu commands act on what was clicked. The
            ' active cell moves to the first row, the first column or the top-left cell.
            If e.ColumnHeader = bTrue And e.RowHeader = False Then
                'Change active cell if new cell is right clicked
                If Not CType(SpreadWrapper1, FpSpread).ActiveSheet.Models.Selection.IsSelected(-1, e.Column) Then
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.ClearSelection()
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.SetActiveCell(0, e.Column)
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.AddSelection(-1, e.Column, -1, 1)
                End If
            ElseIf e.RowHeader = bTrue And e.ColumnHeader = False Then
                'Change active cell if new cell is right clicked
                If Not CType(SpreadWrapper1, FpSpread).ActiveSheet.Models.Selection.IsSelected(e.Row, -1) Then
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.ClearSelection()
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.SetActiveCell(e.Row, 0)
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.AddSelection(e.Row, -1, 1, -1)
                End If
            ElseIf e.RowHeader = bTrue And e.ColumnHeader = bTrue Then
                'Change active cell if new cell is right clicked
                If Not CType(SpreadWrapper1, FpSpread).ActiveSheet.Models.Selection.IsSelected(e.Row, e.Column) Then
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.ClearSelection()
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.SetActiveCell(0, 0)
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.AddSelection(-1, -1, -1, -1)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides context-menu entries for four cases. The sheet case (both flags) hides every
    ''' entry handled here. Columns and rows keep the editing, insert, delete, autofit, hide, unhide
    ''' and header entries, plus only the matching width or height entry. Plain cells keep the cell
    ''' type and clipboard entries, and show span and borders in place of the row and column
    ''' commands.
    ''' </summary>
    Private Sub SetupContextMenu(ByVal RowHeader As Boolean, ByVal ColumnHeader As Boolean)
        Dim bTrue As Boolean = True

        If (ColumnHeader = bTrue) And (RowHeader = bTrue) Then
            menuContext_Celltypes.Visible = False
            menuContext_Sep1.Visible = False
            menuContext_Cut.Visible = False
            menuContext_Copy.Visible = False
            menuContext_Paste.Visible = False
            menuContext_Sep2.Visible = False
            menuContext_Insert.Visible = False
            menuContext_Delete.Visible = False
            menuContext_ColumnWidth.Visible = False
            menuContext_RowHeight.Visible = False
            menuContext_AutoFit.Visible = False
            menuContext_Sep3.Visible = False
            menuContext_Hide.Visible = False
            menuContext_UnHide.Visible = False
            menuContext_Span.Visible = False
            menuContext_Borders.Visible = False
            menuContext_Headers.Visible = False
        ElseIf ColumnHeader = bTrue Then
            menuContext_Celltypes.Visible = True
            menuContext_Sep1.Visible = True
            menuContext_Cut.Visible = True
            menuContext_Copy.Visible = True
            menuContext_Paste.Visible = True
            menuContext_Sep2.Visible = True
            menuContext_Insert.Visible = True
            menuContext_Delete.Visible = True
            menuContext_Sep3.Visible = True
            menuContext_ColumnWidth.Visible = True
            menuContext_AutoFit.Visible = True
            menuContext_RowHeight.Visible = False
            menuContext_Hide.Visible = True
            menuContext_UnHide.Visible = True
            menuContext_Headers.Visible = True
            menuContext_Span.Visible = False
            menuContext_Borders.Visible = False
        ElseIf RowHeader = bTrue Then
            menuContext_Celltypes.Visible = True
            menuContext_Sep1.Visible = True
            menuContext_Cut.Visible = True
            menuContext_Copy.Visible = True
            menuContext_Paste.Visible = True
            menuContext_Sep2.Visible = True
            menuContext_Insert.Visible = True
            menuContext_Delete.Visible = True
            menuContext_Sep3.Visible = True
            menuContext_ColumnWidth.Visible = False
            menuContext_RowHeight.Visible = True
            menuContext_AutoFit.Visible = True
            menuContext_Hide.Visible = True
            menuContext_UnHide.Visible = True
            menuContext_Headers.Visible = True
            menuContext_Span.Visible = False
            menuContext_Borders.Visible = False
        Else
            menuContext_Celltypes.Visible = True
            menuContext_Sep1.Visible = True
            menuContext_Cut.Visible = True
            menuContext_Copy.Visible = True
            menuContext_Paste.Visible = True
            menuContext_Sep2.Visible = True
            menuContext_Insert.Visible = False
            menuContext_Delete.Visible = False
            menuContext_Sep3.Visible = True
            menuContext_ColumnWidth.Visible = False
            menuContext_RowHeight.Visible = False
            menuContext_AutoFit.Visible = False
            menuContext_Hide.Visible = False
            menuContext_UnHide.Visible = False
            menuContext_Headers.Visible = False
            menuContext_Span.Visible = True
            menuContext_Borders.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Writes the selection kind and range to the status bar. With checkSelectedObject False, the
    ''' kind comes from the counts and the range is printed as given. With True, the kind already
    ''' shown is kept and the range is shaped by what the property grid holds, with -1 standing for
    ''' the whole dimension of a column or row.
    ''' </summary>
    Private Sub SetStatusBarSelection(ByVal e As CellRange, ByVal checkSelectedObject As Boolean)
        If Not checkSelectedObject Then
            If e.RowCount = -1 And e.ColumnCount = -1 Then
                sbpSelect.Text = "Sheet(" & CType(SpreadWrapper1, FpSpread).ActiveSheet.SheetName & ")"
            ElseIf e.RowCount = -1 Then
                sbpSelect.Text = "Column"
            ElseIf e.ColumnCount = -1 Then
                sbpSelect.Text = "Row"
            Else
                sbpSelect.Text = "Cells"
            End If
            ' The second pair is the last row and column: Row=2, RowCount=3, Column=1,
            ' ColumnCount=2 prints "Selection (2,1)(4,2)".
            sbpRange.Text = String.Format("Selection ({0:##0},{1:##0})({2:##0},{3:##0})", e.Row, e.Column, e.Row + (e.RowCount - 1), e.Column + (e.ColumnCount - 1))
            SetCellPosition()
        ElseIf TypeOf propGrid.SelectedObject Is Cell Then
            ' A cell selection paired with a whole-row or whole-column range leaves the range text
            ' as it was.
            If Not (e.RowCount = -1 Or e.ColumnCount = -1) Then
                sbpRange.Text = String.Format("Selection ({0:##0},{1:##0})({2:##0},{3:##0})", e.Row, e.Column, e.Row + (e.RowCount - 1), e.Column + (e.ColumnCount - 1))

                SetCellPosition()
            End If
        ElseIf TypeOf propGrid.SelectedObject Is Column Then
            sbpRange.Text = String.Format("Selection ({0:##0},{1:##0})({2:##0},{3:##0})", -1, e.Column, -1, e.Column + (e.ColumnCount - 1))
        ElseIf TypeOf propGrid.SelectedObject Is Row Then
            sbpRange.Text = String.Format("Selection ({0:##0},{1:##0})({2:##0},{3:##0})", e.Row, -1, e.Row + (e.RowCount - 1), -1)
        Else
            ' For anything else, such as a sheet, the start position is printed twice.
            sbpRange.Text = String.Format("Selection ({0:##0},{1:##0})({2:##0},{3:##0})", e.Row, e.Column, e.Row, e.Column)
        End If
    End Sub
    ''' <summary>
    ''' Shows the sheet's active cell in the position label. The indices are made 1-based for the
    ''' R1C1 form, while the A1 form passes the zero-based column back to
    ''' common.ConvertIndexToLetters. So active row 4, column 2 gives that converter's letters for 2
    ''' followed by "5", or "R5C3".
    ''' </summary>
    Private Sub SetCellPosition()

        'bug fix for case # 14688
        'If sheetview default column/row sizes are too small the user clicks on
        'a cell, the property grid messes things up
        If Not CType(SpreadWrapper1, FpSpread).ActiveSheet Is Nothing Then


            Dim intColumn As Integer = CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumnIndex + 1
            Dim intRow As Integer = CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveRowIndex + 1

            If CType(SpreadWrapper1, FpSpread).ActiveSheet.ReferenceStyle.Equals(ReferenceStyle.A1) Then
                lblCellPos.Text = common.ConvertIndexToLetters(intColumn - 1) & intRow.ToString
            Else
                lblCellPos.Text = "R" & intRow.ToString & "C" & intColumn.ToString
            End If
        End If

    End Sub
    ''' <summary>
    ''' Opens the cell type dialog on the current selection, with the type at intCellType
    ''' preselected. Any edit in progress is stopped before the dialog reads the cell. The dialog
    ''' gets the merged cell types of the selection and the active cell's value, and the grid is
    ''' refreshed only after OK. Without an active sheet or cell, a localized warning is shown
    ''' instead.
    ''' </summary>
    Private Sub ShowCellTypeDialog(ByVal intCellType As Integer)
        Dim bTrue As Boolean = True

        If Not CType(SpreadWrapper1, FpSpread).ActiveSheet Is Nothing AndAlso Not CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveCell Is Nothing Then
            If CType(SpreadWrapper1, FpSpread).EditMode = bTrue Then
                CType(SpreadWrapper1, FpSpread).StopCellEditing()
            End If
            Dim cellTypeDialog As New CellTypeDlg(CType(SpreadWrapper1, FpSpread))

            cellTypeDialog.CellTypeIndex = intCellType
            cellTypeDialog.InitValues(MergeSelectedCellTypes(), CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveCell.Value)

            If cellTypeDialog.ShowDialog(Me) = DialogResult.OK Then
                Me.propGrid.Refresh()
            End If
            ' The dialog is disposed whatever it returned.
            cellTypeDialog.Dispose()
        Else
            MessageBox.Show(common.rm.GetString("NoSelectedItemError"), common.rm.GetString("DesignerErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Hooked to the formula editor while it is open. F1 is marked as handled and opens the formula
    ''' bar help page.
    ''' </summary>
    Private Sub FormulaEditor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If (e.KeyCode = Keys.F1) Then
            e.Handled = True
            common.DisplayHelp(Me, "SDFormulaBar.html")
        End If
    End Sub
    ''' <summary>
    ''' Copies the editor's formula into txtEdit, adding "=" only when it is missing: "SUM(A1:A2)"
    ''' and "=SUM(A1:A2)" both give "=SUM(A1:A2)". An empty or missing formula leaves the box as it
    ''' was, and the caret moves to the end in either case.
    ''' </summary>
    Private Sub FormulaEditor_ApplyButtonClicked(ByVal sender As Object, ByVal e As ApplyEventArgs)
        If Not e.Formula Is Nothing AndAlso e.Formula.Length <> 0 Then
            If e.Formula.Chars(0) = "=" Then
                txtEdit.Text = e.Formula
            Else
                txtEdit.Text = "=" + e.Formula
            End If
        End If
        txtEdit.SelectionStart = txtEdit.TextLength
    End Sub
    ''' <summary>
    ''' Applies the same "=" handling as the Apply button handler, run when the editor reports a
    ''' change.
    ''' </summary>
    Private Sub FormulaEditor_ApplyChanged(ByVal sender As Object, ByVal e As ApplyEventArgs)
        If Not e.Formula Is Nothing AndAlso e.Formula.Length <> 0 Then
            If e.Formula.Chars(0) = "=" Then
                txtEdit.Text = e.Formula
            Else
                txtEdit.Text = "=" + e.Formula
            End If
        End If
        txtEdit.SelectionStart = txtEdit.TextLength
    End Sub
    ''' <summary>
    ''' Handles the formula toolbar. Set passes txtEdit to ApplyFormula without its first "=".
    ''' Cancel calls ApplyFormula with Nothing and clears the box. Any other button opens
    ''' FormulaEditorUI over the active sheet. The last lines then match the caption, the Set and
    ''' Cancel buttons and the focus to the Edit button's state.
    ''' </summary>
    Private Sub tbFormula_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs) Handles tbFormula.ButtonClick
        Dim bTrue As Boolean = True

        If e.Button.Equals(tbnSet) Or e.Button.Equals(tbnCancel) Then
            tbnEdit.Pushed = False
            If e.Button.Equals(tbnSet) Then
                Dim str As String = txtEdit.Text
                ' Only one leading "=" is removed, so "==A1" is passed on as "=A1".
                If str.StartsWith("=") = bTrue Then
                    str = str.Remove(0, 1)
                End If
                ApplyFormula(str)
            Else
                ApplyFormula(Nothing)
                txtEdit.Text = Nothing
            End If
            ' tbnEdit was released above, so the lines at the end move focus on to the spread.
            txtEdit.Focus()
        Else
            ' Display the formula editor
            ' Display the formula editor
            Dim ui As FormulaEditorUI = New FormulaEditorUI(CType(SpreadWrapper1, FpSpread).ActiveSheet)

            ' Hook up to receive Dialog key events - such as F1 help
            AddHandler ui.KeyDown, AddressOf FormulaEditor_KeyDown

            ' Both apply events write into txtEdit while the dialog is still open. The handlers
            ' are removed again before the editor is disposed.
            AddHandler ui.ApplyChanged, AddressOf FormulaEditor_ApplyChanged
            AddHandler ui.ApplyButtonClicked, AddressOf FormulaEditor_ApplyButtonClicked
            ' Show the UI
            Try
                ' On OK, the final formula goes into txtEdit with the same "=" handling as the
                ' event handlers.
                If ui.ShowDialog() = DialogResult.OK Then
                    Dim formula As String = ui.GetFormula
                    If Not formula Is Nothing AndAlso formula.Length <> 0 Then
                        If formula.Chars(0) = "=" Then
                            txtEdit.Text = formula
                        Else
                            txtEdit.Text = "=" + formula
                        End If
                    End If
                    txtEdit.SelectionStart = txtEdit.TextLength
                End If
            Catch ex As ParseException
                ' A ParseException from the editor is absorbed, and the formula the editor holds
                ' is still copied into the box.
                Dim sp As ParseException = ex

                Dim formula As String = ui.GetFormula
                If Not formula Is Nothing AndAlso formula.Length <> 0 Then
                    If formula.Chars(0) = "=" Then
                        txtEdit.Text = formula
                    Else
                        txtEdit.Text = "=" + formula
                    End If
                End If
                txtEdit.SelectionStart = txtEdit.TextLength

            End Try
            ' Unhook the Dialog key's
            RemoveHandler ui.KeyDown, AddressOf FormulaEditor_KeyDown
            RemoveHandler ui.ApplyChanged, AddressOf FormulaEditor_ApplyChanged
            RemoveHandler ui.ApplyButtonClicked, AddressOf FormulaEditor_ApplyButtonClicked
            ui.Dispose()

            ' With an empty box, the Edit button is released and the caption and buttons below are
            ' left untouched.
            If txtEdit.Text.Length = 0 Then
                tbnEdit.Pushed = False
                Return
            End If
        End If

        ' While Edit is pushed, the caption is hidden and Set and Cancel are enabled. The Edit
        ' button is released again once focus is in txtEdit.
        lblCap.Visible = Not (tbnEdit.Pushed)
        tbnSet.Enabled = tbnEdit.Pushed
        tbnCancel.Enabled = tbnEdit.Pushed

        If tbnEdit.Pushed Then
            txtEdit.Select()
            tbnEdit.Pushed = (False)
        Else
            CType(SpreadWrapper1, FpSpread).Select()
        End If
    End Sub
    ''' <summary>
    ''' Reacts to a property edited in the grid. It refreshes the position label, the font,
    ''' alignment and lock buttons, and the formula box from the changed property. It also checks
    ''' sheet renames, repaints picture changes and marks the document dirty.
    ''' </summary>
    Private Sub propGrid_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles propGrid.PropertyValueChanged
        SetCellPosition()

        If e.ChangedItem.Label = "Font" Or e.ChangedItem.Label = "Bold" Or e.ChangedItem.Label = "Underline" Or e.ChangedItem.Label = "Italic" Then
            ' The Nothing call first sets the buttons from the defaults, and the cboSelect case
            ' then overrides them with the selected object's own font. Index 0 is cast to the
            ' SpreadWrapper, index 1 to a SheetViewWrapper, and index 2 holds a cell, column or
            ' row.
            ChangeFontToolbarButtons(Nothing)

            Select Case Me.cboSelect.SelectedIndex
                Case 0
                    ChangeFontToolbarButtons(CType(propGrid.SelectedObject, FarPoint.SpreadWrapper.SpreadWrapper).Font)
                Case 1
                    ChangeFontToolbarButtons(CType(propGrid.SelectedObject, SheetViewWrapper).DefaultStyle.Font)
                Case 2
                    If TypeOf propGrid.SelectedObject Is Cell Then
                        ChangeFontToolbarButtons(CType(propGrid.SelectedObject, Cell).Font)
                    ElseIf TypeOf propGrid.SelectedObject Is Column Then
                        ChangeFontToolbarButtons(CType(propGrid.SelectedObject, Column).Font)
                    ElseIf TypeOf propGrid.SelectedObject Is Row Then
                        ChangeFontToolbarButtons(CType(propGrid.SelectedObject, Row).Font)
                    End If
            End Select
        End If
        If e.ChangedItem.Label = "HorizontalAlignment" Then
            ChangeAlignmentToolbarButtons(CType(e.ChangedItem.Value, Integer))
        End If
        If e.ChangedItem.Label = "Locked" Then
            tbnLock.Pushed = CType(e.ChangedItem.Value, Boolean)
        End If
        If e.ChangedItem.Label = "Formula" Then
            ' The formula box keeps the "=" prefix used elsewhere in this file.
            txtEdit.Text = "=" + CType(e.ChangedItem.Value, String)
        End If
        If e.ChangedItem.Label = "SheetName" And cboSelect.SelectedIndex = 1 Then
            ' A blank sheet name is refused and the old name written back. Leaving here also skips
            ' setting isDirty. The old name is the one the status bar shows as "Sheet(name)":
            ' Mono's grid hands the new value as e.OldValue.
            If (e.ChangedItem.Value = "") Then
                MessageBox.Show(common.rm.GetString("BlankSheetNameError"), common.rm.GetString("DesignerErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' "Sheet(" is six characters and ")" is one, so "Sheet(Data)", 11 characters long,
                ' gives Substring(6, 4) = "Data".
                CType(SpreadWrapper1, FpSpread).ActiveSheet.SheetName = sbpSelect.Text.Substring(6, sbpSelect.Text.Length - 7)
                Exit Sub
            End If
            sbpSelect.Text = "Sheet(" & CType(SpreadWrapper1, FpSpread).ActiveSheet.SheetName & ")"
        End If
        Try
            If Not e.ChangedItem.Parent Is Nothing Then
                Dim item As System.Windows.Forms.GridItem
                item = e.ChangedItem.Parent

                ' When the changed value is a sub-property of a Picture or CheckBoxPicture, each
                ' selected cell, column or row is invalidated so that the new image is repainted.
                ' Any exception from this step is ignored, and isDirty is still set.
                If (TypeOf item.Value Is FarPoint.Win.Picture) Or (TypeOf item.Value Is FarPoint.Win.CheckBoxPicture) Then
                    Dim o As Object
                    For Each o In Me.propGrid.SelectedObjects
                        If TypeOf o Is Cell Then
                            CType(o, Cell).Invalidate()
                        ElseIf TypeOf o Is Column Then
                            CType(o, Column).Invalidate()
                        ElseIf TypeOf o Is Row Then
                            CType(o, Row).Invalidate()
                        End If
                    Next
                End If
            End If
        Catch
        End Try

        ' Every path except the refused blank sheet name ends here.
        isDirty = True
    End Sub
    ''' <summary>
    ''' Opens a print preview of the active sheet, or brings a preview that is already open to the
    ''' front. The sheet's current Preview flag is saved in prevPreview before it is forced on for
    ''' PrintSheet. With no sheets, nothing happens.
    ''' </summary>
    Private Sub PrintPreview()
        Dim ppDlg As PrintPreviewDialog = CType(SpreadWrapper1, FpSpread).GetPrintPreview

        If Not ppDlg Is Nothing Then
            ppDlg.BringToFront()
            Return
        End If

        If CType(SpreadWrapper1, FpSpread).Sheets.Count > 0 Then
            prevPreview = CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Preview
            CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Preview = True

            CType(SpreadWrapper1, FpSpread).PrintSheet(CType(SpreadWrapper1, FpSpread).ActiveSheetIndex)

            ppDlg = CType(SpreadWrapper1, FpSpread).GetPrintPreview
        End If

    End Sub

End Class
