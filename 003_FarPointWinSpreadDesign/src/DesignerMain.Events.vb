' Event handlers that keep the designer form's toolbars, menus, status bar and property grid in
' step with the spreadsheet control's active cell, selection, edit mode and key presses. Most
' handlers read the state of the active sheet and then pass it to the form's shared helpers, such
' as SetStatusBarSelection, UpdateToolbarButtons and SelectionChangedUpdate. The form-level flag
' refreshPropGrid links two handlers: KeyDown sets it for keys that can change cell contents, and
' KeyUp refreshes the property grid once and clears it.
Option Explicit On 
Option Strict On

Imports System
Imports System.Text
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Drawing

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Resources


Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form
    Implements IApplyEvents

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' The status bar shows the active cell as a 1x1 range. The toolbar then shows the formatting
    ''' (font, alignment as an integer, locked state) of the widest fully selected item that holds
    ''' that cell: its whole column first, then its whole row, otherwise the cell alone.
    ''' </summary>
    Private Sub SpreadWrapper1_ActiveCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpreadWrapper1.ActiveCellChanged
        Dim selected As Boolean = True

        ' With no active sheet there is no active cell to report, so the status bar and toolbar
        ' are left as they were.
        If SpreadWrapper1.ActiveSheet Is Nothing Then Exit Sub
        SetStatusBarSelection(New FarPoint.Win.Spread.Model.CellRange(SpreadWrapper1.ActiveSheet.ActiveRowIndex, SpreadWrapper1.ActiveSheet.ActiveColumnIndex, 1, 1), True)
        ' A row index of -1 asks whether the entire active column is selected. When the whole
        ' column and the whole row are both selected, the column check wins.
        If SpreadWrapper1.ActiveSheet.IsSelected(-1, SpreadWrapper1.ActiveSheet.ActiveColumnIndex) = selected Then
            If Not IsNothing(SpreadWrapper1.ActiveSheet.ActiveColumn) Then UpdateToolbarButtons(SpreadWrapper1.ActiveSheet.ActiveColumn.Font, CType(SpreadWrapper1.ActiveSheet.ActiveColumn.HorizontalAlignment, Integer), SpreadWrapper1.ActiveSheet.ActiveColumn.Locked)

        ElseIf SpreadWrapper1.ActiveSheet.IsSelected(SpreadWrapper1.ActiveSheet.ActiveRowIndex, -1) = selected Then
            If Not IsNothing(SpreadWrapper1.ActiveSheet.ActiveRow) Then UpdateToolbarButtons(SpreadWrapper1.ActiveSheet.ActiveRow.Font, CType(SpreadWrapper1.ActiveSheet.ActiveRow.HorizontalAlignment, Integer), SpreadWrapper1.ActiveSheet.ActiveRow.Locked)
        Else
            If Not IsNothing(SpreadWrapper1.ActiveSheet.ActiveCell) Then UpdateToolbarButtons(SpreadWrapper1.ActiveSheet.ActiveCell.Font, CType(SpreadWrapper1.ActiveSheet.ActiveCell.HorizontalAlignment, Integer), SpreadWrapper1.ActiveSheet.ActiveCell.Locked)
        End If
    End Sub

    Private Overloads Sub SpreadWrapper1_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles SpreadWrapper1.ColumnWidthChanged
        ' This applies only when the sheet is bound to a data source and sizes its columns from
        ' the data. Yes turns that auto-sizing off. No leaves it on and changes nothing.
        If Not IsNothing(SpreadWrapper1.ActiveSheet.DataSource) And SpreadWrapper1.ActiveSheet.DataAutoSizeColumns Then
            Select Case MessageBox.Show(Me, rm.GetString("DataAutoSizeWarning"), rm.GetString("DataAutoSizeTitle"), _
                MessageBoxButtons.YesNo)
                Case DialogResult.Yes
                    SpreadWrapper1.ActiveSheet.DataAutoSizeColumns = False
                Case DialogResult.No
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Disabling a ToolBar does not change each button's own Enabled value, so the toolbar's state
    ''' is copied to every button. The next two handlers do the same for their toolbars.
    ''' </summary>
    Private Sub tbFormat_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFormat.EnabledChanged
        Dim button As ToolBarButton

        For Each button In tbFormat.Buttons
            button.Enabled = tbFormat.Enabled
        Next
    End Sub

    Private Sub tbGeneral_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbGeneral.EnabledChanged
        Dim button As ToolBarButton

        For Each button In tbGeneral.Buttons
            button.Enabled = tbGeneral.Enabled
        Next
    End Sub

    Private Sub tbCellType_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCellType.EnabledChanged
        Dim button As ToolBarButton

        For Each button In tbCellType.Buttons
            button.Enabled = tbCellType.Enabled
        Next
    End Sub

    Private Sub SpreadWrapper1_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpreadWrapper1.EditModeOff
        SelectionChangedUpdate(SpreadWrapper1.ActiveSheet.ActiveRowIndex, 1, SpreadWrapper1.ActiveSheet.ActiveColumnIndex, 1)
    End Sub

    Private Sub SpreadWrapper1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpreadWrapper1.Resize
        HideRenameTextBox()
    End Sub

    Private Sub ChangeDocking(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Every check mark is cleared first, and then the one whose name matches the lower-cased
    ''' result of SelectionCellType is checked. "heterogeneous_selection" checks nothing but keeps
    ''' Clear enabled. An empty string or Nothing disables Clear. Any other name leaves all items
    ''' unchecked and Clear enabled.
    ''' </summary>
    Private Sub menu_Celltypes_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menu_Celltypes.Popup
        Dim ct As String

        ct = SelectionCellType()

        menu_Celltypes_Button.Checked = False
        menu_Celltypes_Checkbox.Checked = False
        menu_Celltypes_Combobox.Checked = False
        menu_Celltypes_Currency.Checked = False
        menu_Celltypes_Datetime.Checked = False
        menu_Celltypes_General.Checked = False
        menu_Celltypes_Hyperlink.Checked = False
        menu_Celltypes_Image.Checked = False
        menu_Celltypes_Label.Checked = False
        menu_Celltypes_Mask.Checked = False
        menu_Celltypes_Multioption.Checked = False
        menu_Celltypes_Number.Checked = False
        menu_Celltypes_Percent.Checked = False
        menu_Celltypes_Progress.Checked = False
        menu_Celltypes_Slider.Checked = False
        menu_Celltypes_Text.Checked = False
        menu_Celltypes_Clear.Enabled = True

        If Not ct Is Nothing Then
            Select Case ct.ToLower()
                Case "buttoncelltype" : menu_Celltypes_Button.Checked = True
                Case "checkboxcelltype" : menu_Celltypes_Checkbox.Checked = True
                Case "comboboxcelltype" : menu_Celltypes_Combobox.Checked = True
                Case "currencycelltype" : menu_Celltypes_Currency.Checked = True
                Case "datetimecelltype" : menu_Celltypes_Datetime.Checked = True
                Case "generalcelltype" : menu_Celltypes_General.Checked = True
                Case "hyperlinkcelltype" : menu_Celltypes_Hyperlink.Checked = True
                Case "imagecelltype" : menu_Celltypes_Image.Checked = True
                Case "labelcelltype" : menu_Celltypes_Label.Checked = True
                Case "maskcelltype" : menu_Celltypes_Mask.Checked = True
                Case "multioptioncelltype" : menu_Celltypes_Multioption.Checked = True
                Case "numbercelltype" : menu_Celltypes_Number.Checked = True
                Case "percentcelltype" : menu_Celltypes_Percent.Checked = True
                Case "progresscelltype" : menu_Celltypes_Progress.Checked = True
                Case "slidercelltype" : menu_Celltypes_Slider.Checked = True
                Case "textcelltype" : menu_Celltypes_Text.Checked = True
                Case "heterogeneous_selection" : menu_Celltypes_Clear.Enabled = True
                Case "" : menu_Celltypes_Clear.Enabled = False
            End Select
        Else
            menu_Celltypes_Clear.Enabled = False
        End If
    End Sub

    Private Sub menuFormat_Cells_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_Cells.Popup
        ' The toolbar buttons' pushed state decides the menu check marks.
        menu_CellsSpan.Checked = tbnSpan.Pushed
        menu_CellsLock.Checked = tbnLock.Pushed
    End Sub

    Private Sub DesignerMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim selected As Boolean = True

        ' F1 is handled on the form itself, so help opens for whichever control has focus. The
        ' other keys matter only while the spreadsheet has focus.
        If e.KeyCode = Keys.F1 Then
            e.Handled = True
            DesignerHelpRequested(Me.ActiveControl)
        ElseIf SpreadWrapper1.Focused = selected Then
            ' Unless the property grid is showing a single Cell, the cut, copy and paste shortcuts
            ' (Ctrl+X/C/V, Shift+Delete, Ctrl+Insert, Shift+Insert) are marked handled.
            If TypeOf propGrid.SelectedObject Is Cell = False Then
                If (e.KeyCode = Keys.X And e.Control) Or _
                   (e.KeyCode = Keys.V And e.Control) Or _
                   (e.KeyCode = Keys.C And e.Control) Or _
                   (e.KeyCode = Keys.Delete And e.Shift) Or _
                   (e.KeyCode = Keys.Insert And e.Control) Or _
                   (e.KeyCode = Keys.Insert And e.Shift) Then
                    e.Handled = True
                End If
            End If
            ' In VB, And binds tighter than Or, so each key pairs with its modifier. Only keys
            ' that can change contents set the flag; Ctrl+C and Ctrl+Insert, which only copy, are
            ' left out. KeyUp reads the flag.
            If e.KeyCode = Keys.X And e.Control Or _
               e.KeyCode = Keys.V And e.Control Or _
               e.KeyCode = Keys.Delete And e.Shift Or _
               e.KeyCode = Keys.Insert And e.Shift Then
                refreshPropGrid = True
            End If
            ' Ctrl+Shift+Space selects the whole sheet. e.Shift and e.Control are Booleans, so And
            ' acts as a logical and. The position label shows the first cell in the sheet's
            ' current reference style.
            If (e.KeyCode = Keys.Space And ((e.Shift And e.Control))) And SpreadWrapper1.Sheets.Count > 0 Then
                sbpSelect.Text = "Sheet(" & Me.SpreadWrapper1.ActiveSheet.SheetName & ")"
                sbpRange.Text = ""
                If SpreadWrapper1.ActiveSheet.ReferenceStyle.Equals(ReferenceStyle.A1) Then
                    lblCellPos.Text = "A1"
                Else
                    lblCellPos.Text = "R1C1"
                End If

                ' The combo box items follow the SelectedItem enum order, so Sheet gives index 1.
                cboSelect.SelectedIndex = CInt(SelectedItem.Sheet)
                ' This runs only when the sheet reports every cell selected yet holds some number
                ' of ranges other than one. It collapses them into a single whole-sheet range,
                ' where -1 for the row and column means all of them.
                If SpreadWrapper1.ActiveSheet.SelectionCount <> 1 And _
                    SpreadWrapper1.ActiveSheet.IsSelected(-1, -1) = selected Then
                    SpreadWrapper1.ActiveSheet.ClearSelection()
                    ' Make the selection for the sheet
                    SpreadWrapper1.ActiveSheet.AddSelection(-1, -1, -1, -1)

                    ChangeSelectedCell(-1, -1)
                    SelectionChangedUpdate(-1, -1, -1, -1)

                End If
            End If
        End If
    End Sub

    Private Sub txtEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEdit.KeyDown
        Dim hasEqualSymbol As Boolean = True
        ' For example, "=SUM(A1:A3)" is applied as "SUM(A1:A3)". Only one leading "=" is removed.
        If e.KeyCode = Keys.Enter Then
            Dim st As String = txtEdit.Text
            If st.StartsWith("=") = hasEqualSymbol Then
                st = st.Remove(0, 1)
            End If
            ApplyFormula(st)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            txtEdit.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' This one handler serves both the Edit menu and the context menu. Any cell edit is ended
    ''' first, so the selection read below is current. The Select All items are enabled only when
    ''' the sheet has at least one row and one column.
    ''' </summary>
    Private Sub SelectAll_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEdit_SelectAll.Popup, menuContext_SelectAll.Popup
        Dim selected As Boolean = True
        If SpreadWrapper1.EditMode = selected Then SpreadWrapper1.StopCellEditing()

        If SpreadWrapper1.ActiveSheet.Columns.Count > 0 And SpreadWrapper1.ActiveSheet.Rows.Count > 0 Then
            menuContext_SelectAllCells.Enabled = True
            menuContext_SelectAllData.Enabled = True
            menuEdit_SelectAllCells.Enabled = True
            menuEdit_SelectAllData.Enabled = True
            ' If the active cell lies outside the selection, it is added as a 1x1 range so that
            ' the selection always includes it.
            If Not SpreadWrapper1.ActiveSheet.Models.Selection.IsSelected(SpreadWrapper1.ActiveSheet.ActiveRowIndex, SpreadWrapper1.ActiveSheet.ActiveColumnIndex) Then
                SpreadWrapper1.ActiveSheet.AddSelection(SpreadWrapper1.ActiveSheet.ActiveRowIndex, SpreadWrapper1.ActiveSheet.ActiveColumnIndex, 1, 1)
                SelectionChangedUpdate(SpreadWrapper1.ActiveSheet.ActiveRowIndex, 1, SpreadWrapper1.ActiveSheet.ActiveColumnIndex, 1)
            End If
        Else
            menuContext_SelectAllCells.Enabled = False
            menuContext_SelectAllData.Enabled = False
            menuEdit_SelectAllCells.Enabled = False
            menuEdit_SelectAllData.Enabled = False
        End If
    End Sub

    Private Sub DesignerMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim selected As Boolean = True
        ' The flag is cleared after one refresh, so each changing key press refreshes the grid
        ' once.
        If refreshPropGrid = selected Then
            propGrid.Refresh()
            refreshPropGrid = False
        End If
        If SpreadWrapper1.Sheets.Count > 0 Then
            ' Ctrl+Shift+Space is tested first because it also satisfies the Ctrl+Space and
            ' Shift+Space tests below. When the property grid holds a SheetView, a column or row
            ' shortcut is reported as the whole sheet.
            If (e.KeyCode = Keys.Space And ((e.Shift And e.Control))) Then
                sbpSelect.Text = "Sheet(" & Me.SpreadWrapper1.ActiveSheet.SheetName & ")"
            ElseIf (e.KeyCode = Keys.Space And e.Control) Then
                If TypeOf propGrid.SelectedObject Is SheetView Then
                    sbpSelect.Text = "Sheet(" + Me.SpreadWrapper1.ActiveSheet.SheetName + ")"
                    SetStatusBarSelection(New FarPoint.Win.Spread.Model.CellRange(-1, -1, -1, -1), True)
                Else
                    sbpSelect.Text = "Column"
                End If

            ElseIf (e.KeyCode = Keys.Space And e.Shift) Then
                If TypeOf propGrid.SelectedObject Is SheetView Then
                    sbpSelect.Text = "Sheet(" + Me.SpreadWrapper1.ActiveSheet.SheetName + ")"
                    SetStatusBarSelection(New FarPoint.Win.Spread.Model.CellRange(-1, -1, -1, -1), True)
                Else
                    sbpSelect.Text = "Row"
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the header of a column or row that is already fully selected is cancelled.
    ''' The corner cell, where both header flags are set, is not affected.
    ''' </summary>
    Private Overloads Sub SpreadWrapper1_CellDoubleClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles SpreadWrapper1.CellDoubleClick
        If Not (e.ColumnHeader And e.RowHeader) Then
            If e.ColumnHeader And SpreadWrapper1.ActiveSheet.IsSelected(-1, e.Column) Then
                e.Cancel = True
            ElseIf e.RowHeader And SpreadWrapper1.ActiveSheet.IsSelected(e.Row, -1) Then
                e.Cancel = True
            End If

        End If
    End Sub

    Private Sub menuFormat_Sheet_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFormat_Sheet.Popup
        UpdateActiveSheetMenu()
    End Sub

    ''' <summary>
    ''' These values double as item indexes in cboSelect.
    ''' </summary>
    Public Enum SelectedItem As Integer
        Spread = 0
        Sheet = 1
        SelectedItem = 2
    End Enum

    Private Structure ViewportInfo
        Public extentA As Integer
        Public extentB As Integer
        Public prefSize As Integer
    End Structure

End Class
