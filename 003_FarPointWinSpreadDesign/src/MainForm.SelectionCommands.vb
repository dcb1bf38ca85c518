' Runs the designer's toolbar commands against the active sheet of SpreadWrapper1:
' ToolBar_ButtonClick dispatches on each button's Tag string to helpers for font, colors,
' alignment, spans, sorting, row and column changes, background image, skins and preview.
' Formatting helpers read the current value through GetPropOnItem to seed a dialog. They then
' write through SetPropOnSelectedItems, which expands each selection into cells, rows, columns or
' the sheet default style and hands each one to SetPropOnItem, keyed by the same Tag strings. Most
' edits set the shared isDirty flag. The load handler builds the resource set in common.rm and
' restores window geometry from saved settings.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Globalization
Imports System.Resources
Imports System.Threading
Imports System.IO

Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.CalcEngine
Imports FarPoint.Win

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Reset "

    '**************************************************************************************
    'Method                     SpreadRevert
    '
    'Description:       This method ask the user if he wants to revert the spreadsheet to 
    '                   default setting.  If yes, then the Reset method on the spreadsheet
    '                   is called and the initial settings are restored.
    '**************************************************************************************
    Private Sub SpreadRevert()
        ' Revert only runs when the form was not invoked stand-alone. The default button is
        ' Button2 (No), so pressing Enter leaves the sheet untouched.
        If invokedStandAlone = False Then
            If MessageBox.Show("Are you sure you want to revert the spreadsheet? You will lose all designer settings.", "Spreadsheet Revert Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                SpreadWrapper1.Reset()
                'call ResetSpreadToInitialSettings after the reset to restore the settings
                ResetSpreadToInitialSettings(True)
                ' After the reset the sheet matches its initial settings again, so there are no
                ' unsaved changes.
                isDirty = False

            End If
        End If
    End Sub

#End Region

#Region "Commonly used methods"
#Region "Set Font, ForeColor and BackColor on a selection on the spreadsheet"

    Private Sub ChooseFont()
        Dim dlg As New System.Windows.Forms.FontDialog()


        ' Seeds the dialog with the font of the object shown in the property grid. Because
        ' dlg.Font is a property passed ByRef, VB writes the value back into it. If that object is
        ' not a Cell, Column or Row, the value is not touched and the dialog keeps its own default
        ' font.
        GetPropOnItem(tbFont, Me.propGrid.SelectedObject, dlg.Font)

        If dlg.ShowDialog() = DialogResult.OK Then
            ' Applies the chosen font to every selected item, or to the active cell when nothing
            ' is selected.
            SetPropOnSelectedItems(tbFont, dlg.Font)
        End If

    End Sub


    Private Sub ChooseBackColor()
        ' A Color left unset is Color.Empty, so an empty value stands for "no color read" and is
        ' replaced with a system default.
        Const UseEmptyAsDefault As Boolean = True

        Dim color As System.Drawing.Color
        Dim dlg As New System.Windows.Forms.ColorDialog()

        ' The Color is boxed into the ByRef Object parameter and copied back on return. It stays
        ' Empty when GetPropOnItem handles neither the object type nor the property.
        GetPropOnItem(tbBackColor, Me.propGrid.SelectedObject, color)

        If color.IsEmpty = UseEmptyAsDefault Then
            ' The usual window background is the starting color when no explicit back color
            ' exists.
            dlg.Color = System.Drawing.SystemColors.Window
        Else
            dlg.Color = color
        End If

        ' Opens the dialog with the custom-color section already expanded.
        dlg.FullOpen = True

        If dlg.ShowDialog() = DialogResult.OK Then
            SetPropOnSelectedItems(tbBackColor, dlg.Color)

        End If

    End Sub

    Private Sub ChooseForeColor()
        Const UseEmptyAsDefault As Boolean = True
        Dim color As System.Drawing.Color

        Dim dlg As New System.Windows.Forms.ColorDialog()
        GetPropOnItem(tbForeColor, Me.propGrid.SelectedObject, color)

        If color.IsEmpty = UseEmptyAsDefault Then
            ' The usual window text color is the starting color when the item has no explicit fore
            ' color.
            dlg.Color = System.Drawing.SystemColors.WindowText
        Else
            dlg.Color = color
        End If
        dlg.FullOpen = True

        If dlg.ShowDialog() = DialogResult.OK Then
            SetPropOnSelectedItems(tbForeColor, dlg.Color)

        End If

    End Sub


#End Region

#Region "Align text"

    ''' <summary>
    ''' The left, center and right buttons behave as a group: the other two are released, and pushed
    ''' is the clicked button's own state. For example, clicking an already pushed Center button
    ''' passes False, and SetPropOnItem then resets alignment to General.
    ''' </summary>
    Private Sub ChooseLeftAlign(ByVal pushed As Boolean)
        Me.tbCenter.Pushed = False
        Me.tbRight.Pushed = False
        SetPropOnSelectedItems(tbLeft, pushed)
    End Sub

    Private Sub ChooseCenterAlign(ByVal pushed As Boolean)
        Me.tbLeft.Pushed = False
        Me.tbRight.Pushed = False
        SetPropOnSelectedItems(tbCenter, pushed)
    End Sub

    Private Sub ChooseRightAlign(ByVal pushed As Boolean)
        Me.tbLeft.Pushed = False
        Me.tbCenter.Pushed = False
        SetPropOnSelectedItems(tbRight, pushed)
    End Sub
#End Region

#Region "Span and UnSpan"
    ''' <summary>
    ''' pushed is ByRef and the caller passes e.Button.Pushed, so setting it False here also
    ''' releases the toolbar button when VB copies the value back.
    ''' </summary>
    Private Sub Span(ByRef pushed As Boolean)

        If SpreadWrapper1.ActiveSheet.SelectionCount = 1 Then
            Dim selectedRange As Model.CellRange

            selectedRange = SpreadWrapper1.ActiveSheet.GetSelection(0)

            'check if the selection is a cell range
            If selectedRange.Column <> -1 And selectedRange.ColumnCount <> -1 And selectedRange.Row <> -1 And selectedRange.RowCount <> -1 Then
                'Span selection
                'Unspan selection
                If pushed = True Then
                    ' A 1x1 block cannot be spanned, so the request is cancelled by un-pushing the
                    ' button.
                    If (selectedRange.RowCount = 1 And selectedRange.ColumnCount = 1) Then
                        pushed = False
                    Else
                        ' Merges the block into one span anchored at its top-left cell. For
                        ' example, Row 2, Column 1, RowCount 3, ColumnCount 2 becomes a single 3x2
                        ' span at (2,1).
                        SpreadWrapper1.ActiveSheet.AddSpanCell(selectedRange.Row, selectedRange.Column, selectedRange.RowCount, selectedRange.ColumnCount)
                        ' Collapses the selection onto the span's anchor cell, so the property
                        ' grid and the active cell now refer to that single cell instead of the
                        ' old range.
                        SpreadWrapper1.ActiveSheet.ClearSelection()
                        ChangeSelectedCell(selectedRange.Row, selectedRange.Column)
                        SelectionChangedUpdate(selectedRange.Row, 1, selectedRange.Column, 1)
                        SpreadWrapper1.ActiveSheet.SetActiveCell(selectedRange.Row, selectedRange.Column)
                    End If
                Else
                    ' Un-pushing removes the span anchored at the selection's top-left cell.
                    SpreadWrapper1.ActiveSheet.RemoveSpanCell(selectedRange.Row, selectedRange.Column)
                End If

                ' Set on both branches, including the cancelled 1x1 case.
                isDirty = True
                Me.propGrid.Refresh()
            Else
                common.ErrorCellRangesOnly()
            End If

        Else
            'user did not select exactly one selection
            If SpreadWrapper1.ActiveSheet.SelectionCount = 0 Then
                ' With no selection, only un-pushing has an effect: it removes the span at the
                ' active cell. Pushing with nothing selected does nothing.
                If pushed = False Then
                    SpreadWrapper1.ActiveSheet.RemoveSpanCell(SpreadWrapper1.ActiveSheet.ActiveRowIndex, SpreadWrapper1.ActiveSheet.ActiveColumnIndex)
                    isDirty = True
                    Me.propGrid.Refresh()

                End If
            Else
                ' Two or more selections are rejected because a span needs a single rectangle.
                common.ErrorSingleSelectionOnly()

            End If
        End If

    End Sub

#End Region

#Region "Sorting"

    Private Sub Sort(ByVal IsAscending As Boolean)

        ' Only the first entry is filled. The sort key is the leftmost selected column.
        Dim SI(1) As SortInfo
        Dim selectedRange As Model.CellRange


        If (SpreadWrapper1.ActiveSheet.SelectionCount = 1) Then
            selectedRange = SpreadWrapper1.ActiveSheet.GetSelection(0)
            SI(0) = New SortInfo(selectedRange.Column, IsAscending)
            ' Sorts the selected block, reordering its rows by the values in that key column,
            ' ascending or descending as passed.
            SpreadWrapper1.ActiveSheet.SortRange(selectedRange.Row, selectedRange.Column, selectedRange.RowCount, selectedRange.ColumnCount, True, SI)
            isDirty = True

        Else
            'user did not select exactly one selection
            common.ErrorSingleSelectionOnly()
        End If
    End Sub

#End Region
#End Region

#Region " Rows and Column insertion and deletion "
    Private Sub InsertRows()
        Dim selectedRange As Model.CellRange

        If SpreadWrapper1.ActiveSheet.SelectionCount = 1 Then
            selectedRange = SpreadWrapper1.ActiveSheet.GetSelection(0)
            ' Inserts as many rows as are selected, starting at the first selected row. For
            ' example, a selection with Row 3 and RowCount 2 adds two new rows at index 3.
            SpreadWrapper1.ActiveSheet.AddRows(selectedRange.Row, selectedRange.RowCount)
            isDirty = True
        Else
            common.ErrorSingleSelectionOnly()
        End If
    End Sub

    Private Sub InsertColumns()
        Dim selectedRange As Model.CellRange
        If SpreadWrapper1.ActiveSheet.SelectionCount = 1 Then
            selectedRange = SpreadWrapper1.ActiveSheet.GetSelection(0)
            ' Inserts as many columns as are selected, starting at the first selected column.
            SpreadWrapper1.ActiveSheet.AddColumns(selectedRange.Column, selectedRange.ColumnCount)
            isDirty = True
        Else
            common.ErrorSingleSelectionOnly()
        End If
    End Sub

    Private Sub DeleteRows()
        Dim selectedRange As Model.CellRange
        If SpreadWrapper1.ActiveSheet.SelectionCount = 1 Then
            selectedRange = SpreadWrapper1.ActiveSheet.GetSelection(0)
            ' Removes exactly the selected rows, starting at the first selected row.
            SpreadWrapper1.ActiveSheet.RemoveRows(selectedRange.Row, selectedRange.RowCount)
            isDirty = True
        Else
            common.ErrorSingleSelectionOnly()
        End If
    End Sub

    Private Sub DeleteColumns()
        Dim selectedRange As Model.CellRange
        If SpreadWrapper1.ActiveSheet.SelectionCount = 1 Then
            selectedRange = SpreadWrapper1.ActiveSheet.GetSelection(0)
            ' Removes exactly the selected columns, starting at the first selected column.
            SpreadWrapper1.ActiveSheet.RemoveColumns(selectedRange.Column, selectedRange.ColumnCount)
            isDirty = True
        Else
            common.ErrorSingleSelectionOnly()
        End If
    End Sub

#End Region

#Region " Common methods called by the others "

#Region "Set and get property on selected items"
    '**************************************************************************************
    'SetPropOnSelectedItems()
    '
    'Similar to SetPropOnItem() but takes into account selections, not just PropertyGrid.ActiveObject
    '
    'Also marks the sheet Dirty, so should be used only when we know the spreadsheet will change
    '**************************************************************************************

    Private Sub SetPropOnSelectedItems(ByVal buttonPressed As System.Windows.Forms.ToolBarButton, ByVal value As Object)

        Dim row As Integer
        Dim column As Integer
        Dim selectedRange As Model.CellRange
        Dim selCount As Integer
        ' Each selection is handled in turn, so a multi-range selection is formatted range by
        ' range.
        selCount = SpreadWrapper1.ActiveSheet.SelectionCount

        If selCount > 0 Then
            For i As Integer = 0 To selCount - 1 Step 1
                selectedRange = SpreadWrapper1.ActiveSheet.GetSelection(i)

                'setup a loop through every cell in the selection, since we cannot set one propty for a range.
                If (selectedRange.Column = -1 And selectedRange.Row = -1) Then
                    With SpreadWrapper1.ActiveSheet
                        SetPropOnItem(buttonPressed, .DefaultStyle, value)
                    End With
                ElseIf (selectedRange.Column = -1) Then
                    For row = 0 To selectedRange.RowCount - 1 Step 1
                        SetPropOnItem(buttonPressed, SpreadWrapper1.ActiveSheet.Rows(row + selectedRange.Row), value)
                    Next row
                ElseIf (selectedRange.Row = -1) Then
                    For column = 0 To selectedRange.ColumnCount - 1 Step 1
                        SetPropOnItem(buttonPressed, SpreadWrapper1.ActiveSheet.Columns(column + selectedRange.Column), value)
                    Next column
                Else
                    ' A plain block is applied cell by cell across RowCount × ColumnCount cells.
                    For row = 0 To selectedRange.RowCount - 1 Step 1
                        For column = 0 To selectedRange.ColumnCount - 1 Step 1
                            SetPropOnItem(buttonPressed, SpreadWrapper1.ActiveSheet.Cells(row + selectedRange.Row, column + selectedRange.Column), value)
                        Next column
                    Next row
                End If
            Next i
        Else
            ' With no selection, only the active cell is changed.
            SetPropOnItem(buttonPressed, SpreadWrapper1.ActiveSheet.Cells(SpreadWrapper1.ActiveSheet.ActiveRowIndex, SpreadWrapper1.ActiveSheet.ActiveColumnIndex), value)


        End If
    End Sub

    '**************************************************************************************
    'SetPropOnItem()
    '
    'Provided an button, toggles button click on element depending on button passed
    '**************************************************************************************
    Private Sub SetPropOnItem(ByVal buttonPressed As System.Windows.Forms.ToolBarButton, ByRef element As Object, ByVal value As Object)
        ' Dispatches first on the element's type (Cell, Column, Row or StyleInfo), then on the
        ' button's Tag. A tag that no case matches leaves the element unchanged, yet isDirty is
        ' still set at the end.
        Dim align As CellHorizontalAlignment

        If TypeOf element Is Cell Then

            ' Tag is an Object, so each Case compares it against the string at run time.
            Select Case buttonPressed.Tag
                Case "tbFont"
                    CType(element, Cell).Font = CType(value, Font)
                Case "tbBackColor"
                    CType(element, Cell).BackColor = CType(value, System.Drawing.Color)
                Case "tbForeColor"
                    CType(element, Cell).ForeColor = CType(value, System.Drawing.Color)

                Case "tbLeft", "tbCenter", "tbRight"
                    ' For the alignment buttons, value is the button's pushed state. False clears
                    ' alignment to General; True picks the alignment named by the tag.
                    If CType(value, Boolean) = False Then
                        align = CellHorizontalAlignment.General
                    Else
                        Select Case buttonPressed.Tag
                            Case "tbLeft"
                                align = CellHorizontalAlignment.Left
                            Case "tbCenter"
                                align = CellHorizontalAlignment.Center
                            Case "tbRight"
                                align = CellHorizontalAlignment.Right
                        End Select
                    End If
                    CType(element, Cell).HorizontalAlignment = align
            End Select

        ElseIf TypeOf element Is Column Then

            Select Case buttonPressed.Tag
                Case "tbFont"
                    CType(element, Column).Font = CType(value, Font)
                Case "tbBackColor"
                    CType(element, Column).BackColor = CType(value, System.Drawing.Color)
                Case "tbForeColor"
                    CType(element, Column).ForeColor = CType(value, System.Drawing.Color)

                Case "tbLeft", "tbCenter", "tbRight"
                    If CType(value, Boolean) = False Then
                        align = CellHorizontalAlignment.General
                    Else
                        Select Case buttonPressed.Tag
                            Case "tbLeft"
                                align = CellHorizontalAlignment.Left
                            Case "tbCenter"
                                align = CellHorizontalAlignment.Center
                            Case "tbRight"
                                align = CellHorizontalAlignment.Right
                        End Select
                    End If
                    CType(element, Column).HorizontalAlignment = align
            End Select

        ElseIf TypeOf element Is Row Then

            Select Case buttonPressed.Tag
                Case "tbFont"
                    CType(element, Row).Font = CType(value, Font)
                Case "tbBackColor"
                    CType(element, Row).BackColor = CType(value, System.Drawing.Color)
                Case "tbForeColor"
                    CType(element, Row).ForeColor = CType(value, System.Drawing.Color)

                Case "tbLeft", "tbCenter", "tbRight"
                    If CType(value, Boolean) = False Then
                        align = CellHorizontalAlignment.General
                    Else
                        Select Case buttonPressed.Tag
                            Case "tbLeft"
                                align = CellHorizontalAlignment.Left
                            Case "tbCenter"
                                align = CellHorizontalAlignment.Center
                            Case "tbRight"
                                align = CellHorizontalAlignment.Right
                        End Select
                    End If
                    CType(element, Row).HorizontalAlignment = align
            End Select

        ElseIf TypeOf element Is StyleInfo Then

            Select Case buttonPressed.Tag
                Case "tbFont"
                    CType(element, StyleInfo).Font = CType(value, Font)
                Case "tbBackColor"
                    CType(element, StyleInfo).BackColor = CType(value, System.Drawing.Color)
                Case "tbForeColor"
                    CType(element, StyleInfo).ForeColor = CType(value, System.Drawing.Color)

                Case "tbLeft", "tbCenter", "tbRight"
                    If CType(value, Boolean) = False Then
                        align = CellHorizontalAlignment.General
                    Else
                        Select Case buttonPressed.Tag
                            Case "tbLeft"
                                align = CellHorizontalAlignment.Left
                            Case "tbCenter"
                                align = CellHorizontalAlignment.Center
                            Case "tbRight"
                                align = CellHorizontalAlignment.Right
                        End Select

                    End If
                    CType(element, StyleInfo).HorizontalAlignment = align
            End Select
        End If
        ' Marks the sheet changed even when nothing above matched.
        isDirty = True

    End Sub


    '**************************************************************************************
    'GetPropOnItem()
    '
    'Given a toolbar button, gets the related property value on the sheet, row, column, or cell
    '**************************************************************************************
    Private Sub GetPropOnItem(ByVal buttonPressed As System.Windows.Forms.ToolBarButton, ByVal element As Object, ByRef value As Object)

        ' Reads only from a Cell, Column or Row. For any other object, and for the alignment tags,
        ' value keeps whatever the caller put in. ChooseBackColor and ChooseForeColor rely on this
        ' to fall back to system colors.
        If TypeOf element Is Cell Then

            Select Case buttonPressed.Tag
                Case "tbFont"
                    value = CType(element, Cell).Font
                Case "tbBackColor"
                    value = CType(element, Cell).BackColor
                Case "tbForeColor"
                    value = CType(element, Cell).ForeColor
                Case "tbLeft", "tbCenter", "tbRight"
                    ' not handled                        
            End Select

        ElseIf TypeOf element Is Column Then

            Select Case buttonPressed.Tag
                Case "tbFont"
                    value = CType(element, Column).Font
                Case "tbBackColor"
                    value = CType(element, Column).BackColor
                Case "tbForeColor"
                    value = CType(element, Column).ForeColor

                Case "tbLeft", "tbCenter", "tbRight"
                    ' not handled                        

            End Select

        ElseIf TypeOf element Is Row Then

            Select Case buttonPressed.Tag
                Case "tbFont"
                    value = CType(element, Row).Font
                Case "tbBackColor"
                    value = CType(element, Row).BackColor
                Case "tbForeColor"
                    value = CType(element, Row).ForeColor

                Case "tbLeft", "tbCenter", "tbRight"
                    ' not handled                        
            End Select

        End If


    End Sub

    Private Sub ChooseBackgroundImage()
        Dim noFiles As Boolean = False
        Dim imageOpenFileDialog As New OpenFileDialog()


        ' Offers all files plus three image types. Any file the user picks is attempted as an
        ' image.
        imageOpenFileDialog.Filter = "All files (*.*)|*.*|BMP files(*.bmp)|*.bmp|JPG files(*.jpg)|*.jpg|GIF files(*.gif)|*.gif"
        imageOpenFileDialog.FilterIndex = 0
        imageOpenFileDialog.Multiselect = False
        imageOpenFileDialog.CheckFileExists = True
        imageOpenFileDialog.CheckPathExists = True

        ' And does not short-circuit, so both FileName checks run even when the dialog was
        ' cancelled.
        If imageOpenFileDialog.ShowDialog() = DialogResult.OK And imageOpenFileDialog.FileName <> Nothing And imageOpenFileDialog.FileName.Length > 0 Then
            Try
                ' Image.FromFile throws OutOfMemoryException when the file is not a recognised
                ' image format. That case is shown as a localized load error and leaves isDirty
                ' unchanged.
                SpreadWrapper1.BackgroundImage = System.Drawing.Image.FromFile(imageOpenFileDialog.FileName)
                isDirty = True
            Catch ex As OutOfMemoryException
                MessageBox.Show(common.rm.GetString("ImageLoadError"), common.rm.GetString("DesignerErrorTitle"))
            End Try
        Else
            noFiles = True
        End If

    End Sub


    Private Sub SkinDesigner()
        ' The skins form works directly on SpreadWrapper1. Only an OK result counts as a change.
        Dim sfSkin As New SheetSkinsForm(SpreadWrapper1)

        ' show sheet skin form
        If sfSkin.ShowDialog() = DialogResult.OK Then
            isDirty = True
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        sfSkin.Dispose()
    End Sub

#End Region

#End Region

    Private Sub Preview()
        ' The wait cursor covers serialising the sheet and opening the preview.
        Cursor.Current = Cursors.WaitCursor

        SpreadWrapper1.ActiveSheet.ClearSelection()
        ' The designer spread is hidden and Label1 is raised in its place until the preview
        ' closes.
        SpreadWrapper1.Visible = False
        Label1.BringToFront()

        Dim previewDialog As New PreviewDlg
        Dim tmp As New MemoryStream

        SpreadWrapper1.ApplyOverridesToBase()                 'save changes/updates to the Data structures in the wrapper, to actual Spread 
        ' Serialises the sheet into memory, and the preview loads it from there.
        SpreadWrapper1.Save(tmp, False)

        ' Rewinds so FixSaveAsBaseTypeMemoryStream sees the stream from its start.
        tmp.Seek(0, 0)

        SpreadWrapper1.FixSaveAsBaseTypeMemoryStream(tmp)
        ' Rewinds again so Open reads the whole stream from its beginning.
        tmp.Seek(0, 0)

        previewDialog.FpSpread1.Open(tmp)

        ' The preview window takes the same size as the designer spread so the layout looks alike.
        previewDialog.Width = SpreadWrapper1.Width
        previewDialog.Height = SpreadWrapper1.Height
        previewDialog.FpSpread1.Visible = True

        ' The dialog is modal and owned by this form, so the restore steps below run only after
        ' the preview closes.
        previewDialog.ShowDialog(Me)
        previewDialog.Dispose()

        Cursor.Current = Cursors.Default

        SpreadWrapper1.ResetOverrides()                    ' set it so that wherever possible the actual Spread is used for get ops, right after a save. 
        Me.Label1.SendToBack()
        SpreadWrapper1.Visible = True

        ' The stream is closed only after the preview has loaded from it and been dismissed.
        tmp.Close()

    End Sub

#Region "Form Load code"
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'load resources
        common.rm = Nothing
        Dim mgr As ResourceManager
        Dim cultureName As String = Thread.CurrentThread.CurrentUICulture.Name
        mgr = Nothing


        ' Loads the designer's resources by base name from this form's assembly.
        mgr = New ResourceManager("FarPoint.Win.Spread.Design.SpreadWinDesigner", Me.GetType.Assembly)

        If mgr Is Nothing Then
            MessageBox.Show("Unable to load resources.", "Resource load failure")
            Exit Sub
        End If

        ' For en-US the invariant resource set is used directly. Other cultures ask for their own
        ' set with tryParents False, so a missing culture yields Nothing rather than a parent set.
        If cultureName = "en-US" Then
            common.rm = mgr.GetResourceSet(New CultureInfo(""), True, False)
        Else
            common.rm = mgr.GetResourceSet(Thread.CurrentThread.CurrentUICulture, True, False)
        End If

        If common.rm Is Nothing Then
            ' When the culture-specific set is missing, the user is told and the invariant set is
            ' loaded instead.
            MessageBox.Show("Unable to load localized resources for " + cultureName + ".", "Resource load failure")
            common.rm = mgr.GetResourceSet(New CultureInfo(""), True, False)
        End If

        'other initialization stuff
        Me.Text = "Spread Designer"
        ' Toolbar icons come from tbImages, and the object picker allows choosing from its list
        ' only.
        Me.toolBar.ImageList = Me.tbImages
        Me.SelectedObject.DropDownStyle = ComboBoxStyle.DropDownList
        Me.statusBar.Panels.Item(0).AutoSize = StatusBarPanelAutoSize.Contents
        Me.statusBar.Panels.Item(1).AutoSize = StatusBarPanelAutoSize.Contents


        ' The sheet starts from its initial settings before the menu and saved layout are applied.
        ResetSpreadToInitialSettings(True)

        UpdateActiveSheetMenu()

        ' Restores the saved window position and size. Each value falls back to the current one
        ' when nothing is stored, and the stored string is converted to Integer on assignment.
        Me.Top = GetSetting("FarPoint.Win.Spread.Design", "Startup", "Top", Me.Top.ToString)
        Me.Left = GetSetting("FarPoint.Win.Spread.Design", "Startup", "Left", Me.Left.ToString)
        Me.Height = GetSetting("FarPoint.Win.Spread.Design", "Startup", "Height", Me.Height.ToString)
        Me.Width = GetSetting("FarPoint.Win.Spread.Design", "Startup", "Width", Me.Width.ToString)
        Me.Splitter1.SplitPosition = GetSetting("FarPoint.Win.Spread.Design", "Startup", "PropGridWidth", Me.propGrid.Width.ToString)
        ' The stored text "True" or "False" is converted back to Boolean. The default is "False".
        Me.MenuPrefsApplySplits.Checked = CType(GetSetting("FarPoint.Win.Spread.Design", "Startup", "ApplySplitBars", CStr(False)), Boolean)
        ' The form's result starts as Cancel.
        myDialogResult = DialogResult.Cancel

    End Sub

    Private Sub Panel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        ' The spread fills the panel height. The property grid takes what is left of Panel2 below
        ' the object picker, and the spread's width is the remainder beside Panel2 minus one
        ' pixel.
        Me.SpreadWrapper1.Height = Me.Panel1.Height
        Me.propGrid.Height = Me.Panel2.Height - Me.SelectedObject.Height
        Me.SpreadWrapper1.Width = Me.Panel1.Width - Panel2.Width - 1

    End Sub

#End Region

#Region "ToolBar Event"
    Private Sub ToolBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles toolBar.ButtonClick

        ' The Tag strings here match those tested in SetPropOnItem and GetPropOnItem. The same
        ' button object flows through, so a tag renamed in one place must be renamed in all of
        ' them.
        Select Case e.Button.Tag
            Case "tbReset"
                SpreadReset()

            Case "tbOpen"
                FileOpen()

            Case "tbSave"
                FileSave()

            Case "tbApply"
                ApplyChanges(False)

            Case "tbFont"
                ChooseFont()

            Case "tbBackColor"
                ChooseBackColor()

            Case "tbImage"
                ChooseBackgroundImage()

            Case "tbPreview"
                Preview()

            Case "tbForeColor"
                ChooseForeColor()

            Case "tbLeft"
                ' Alignment commands receive the button's current Pushed state, which decides
                ' between setting and clearing alignment.
                ChooseLeftAlign(e.Button.Pushed)

            Case "tbCenter"
                ChooseCenterAlign(e.Button.Pushed)

            Case "tbRight"
                ChooseRightAlign(e.Button.Pushed)

            Case "tbSortAscending"
                Sort(True)

            Case "tbSortDescending"
                Sort(False)

            Case "tbSkins"
                SkinDesigner()

            Case "tbSpan"
                ' Passed ByRef, so Span can release the button when a 1x1 selection cannot be
                ' spanned.
                Span(e.Button.Pushed)
        End Select
    End Sub
#End Region

End Class
