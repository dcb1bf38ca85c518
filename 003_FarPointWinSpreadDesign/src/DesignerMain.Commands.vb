Imports System.ComponentModel

Imports FarPoint.SpreadWrapper
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.IO


Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form

#Region "Public Functions"
    ''' <summary>
    ''' Creates the toolbar image list on first use only, so later calls replace the images in the
    ''' same list rather than building a new one.
    ''' </summary>
    Public Sub LoadImages()
        If tbImages Is Nothing Then tbImages = New ImageList
        ' The toolbar images are the form's own resources, the same strip that imageList1 holds.
        tbImages.ImageStream = CType(New System.Resources.ResourceManager(GetType(DesignerMain)).GetObject("imageList1.ImageStream"), ImageListStreamer)
        ' Magenta pixels in the strip are drawn transparent on the toolbar buttons.
        tbImages.TransparentColor = Color.Magenta
    End Sub

    ''' <summary>
    ''' Binds the designer to the control it edits; ApplyChanges later casts this stored object to
    ''' FpSpread.
    ''' </summary>
    Public Sub AttachControl(ByVal control As Object)
        Me.control = control
        ' iswebcontrol is only cleared here and is left unchanged for an object that is not a
        ' Windows Forms control.
        If TypeOf Me.control Is System.Windows.Forms.Control Then
            Me.iswebcontrol = False
        End If
        ' Goes through the property rather than the field so that InitStandAlone re-enables Apply,
        ' Revert and the split preference.
        Me.StandAlone = False
        If TypeOf control Is System.Windows.Forms.Control Then
            Dim control1 As System.Windows.Forms.Control = CType(control, System.Windows.Forms.Control)
            ' With no parent, SpreadWrapperParent keeps its current font; otherwise it takes the
            ' parent's font.
            If Not IsNothing(control1.Parent) Then
                Me.SpreadWrapperParent.Font = control1.Parent.Font
            End If
        End If
    End Sub

    ''' <summary>
    ''' The setter always calls InitStandAlone, even when the value does not change, so menu and
    ''' toolbar states follow every assignment.
    ''' </summary>
    Public Property StandAlone() As Boolean
        Get
            Return Me.invokedStandAlone
        End Get
        Set(ByVal Value As Boolean)
            Me.invokedStandAlone = Value
            InitStandAlone()
        End Set
    End Property

    Private Sub InitStandAlone()
        ' With no control to write back to or reload from, Apply, Apply and Exit, Revert and the
        ' split bar preference are disabled; bound to a control they are enabled again.
        menuFile_Apply.Enabled = Not invokedStandAlone
        menuFile_ApplyExit.Enabled = Not invokedStandAlone
        menuFile_Revert.Enabled = Not invokedStandAlone
        menuFile_PrefApplySplits.Enabled = Not invokedStandAlone
        tbnApply.Enabled = Not invokedStandAlone
    End Sub
#End Region

#Region "PrivateFunctions"
    'Designer/copy of "ApplyChanges" that checks to see if we need to ask to auto generate columns
    'in any sheet.  Returns true if ApplyChanges should not be called due to user selection.
    Private Function CheckAutoGenerateColumns() As Boolean
        ' dt is reset for each sheet so a table resolved for one sheet is never reused for the
        ' next.
        Dim dt As System.Data.DataTable = Nothing
        Dim dialogRes As DialogResult
        ' Walks every sheet of the designer's own spread. Only sheets that have a data source and
        ' AutoGenerateColumns turned on are examined.
        For i As Integer = 0 To CType(SpreadWrapper1, FpSpread).Sheets.Count - 1
            Dim s As SheetView = CType(SpreadWrapper1, FpSpread).Sheets(i)
            dt = Nothing
            If (Not IsNothing(s.DataSource)) And (s.AutoGenerateColumns = True) Then
                Dim datasource As Object = s.DataSource
                ' Resolves the bound table. A DataTable is used directly, and a DataView gives its
                ' underlying Table. A DataSet gives the table named by DataMember, or its first
                ' table when DataMember is Nothing or empty. Any other source type leaves dt
                ' Nothing, and the sheet is skipped.
                If TypeOf datasource Is DataTable Then
                    dt = CType(datasource, DataTable)
                ElseIf TypeOf datasource Is DataSet Then
                    Dim dset As DataSet = CType(datasource, DataSet)
                    Dim dmem As String = s.DataMember
                    If Not IsNothing(dmem) Then
                        If dmem.Length > 0 Then
                            ' When the DataSet has no table with that name, the indexer yields
                            ' Nothing and the sheet is skipped by the check below.
                            dt = dset.Tables(dmem)
                        Else
                            dt = dset.Tables(0)
                        End If
                    Else
                        dt = dset.Tables(0)
                    End If
                ElseIf TypeOf datasource Is DataView Then
                    dt = CType(datasource, DataView).Table
                End If

                ' The binding can only be inspected when the sheet's data model implements
                ' IDataSourceSupport.
                If (Not IsNothing(dt)) And (TypeOf s.Models.Data Is IDataSourceSupport) Then
                    Dim ds As FarPoint.Win.Spread.Model.IDataSourceSupport = _
                        CType(s.Models.Data, FarPoint.Win.Spread.Model.IDataSourceSupport)
                    For c As Integer = 0 To dt.Columns.Count - 1
                        ' The prompt fires on the first table column that is either unbound or
                        ' bound to a differently named data column at the same index.
                        If Not ds.IsColumnBound(c) Or dt.Columns(c).ColumnName <> ds.GetDataColumnName(c) Then
                            ' The message is built from two resource strings placed around the
                            ' zero-based sheet index; for sheet 2 it reads prompt1 & "2" &
                            ' prompt2.
                            dialogRes = MessageBox.Show(Me, common.rm.GetString("AutoGenColumnsPrompt1") & i.ToString() & common.rm.GetString("AutoGenColumnsPrompt2"), common.rm.GetString("AutoGenColumnsTitle"), MessageBoxButtons.YesNoCancel)
                            If dialogRes = DialogResult.Yes Then
                                ' VB array bounds are inclusive, so this holds ColumnCount + 1
                                ' slots and the last one stays unused.
                                Dim names(s.ColumnCount) As String
                                Dim j As Integer
                                ' The current column names are read before AutoGenerateColumns is
                                ' switched off. Each sheet column is then explicitly re-bound to
                                ' the same name, which fixes the binding in place.
                                For j = 0 To s.ColumnCount - 1
                                    names(j) = ds.GetDataColumnName(j)
                                Next
                                ds.AutoGenerateColumns = False
                                For j = 0 To s.ColumnCount - 1
                                    ds.SetModelDataColumn(j, names(j))
                                Next
                            End If
                            ' Cancel aborts the whole apply. No leaves this sheet as it is, and
                            ' the remaining sheets are still checked.
                            If dialogRes = DialogResult.Cancel Then
                                Return True
                            End If
                            ' Only one prompt is shown per sheet, whatever the number of
                            ' mismatched columns.
                            Exit For
                        End If
                    Next
                End If
            End If
        Next
        ' A Cancel has already returned above, so the result here is False.
        Return dialogRes = DialogResult.Cancel
    End Function


    'Checks to see if the number of input spread sheets / row views / column views, 
    ' has changed since we applied the property changes most recently. If so, we need to
    ' prompt the user in NeedToClearProperties() to aksk if they want to save the property changes
    ' before making the structural change.
    Private Sub CheckSpecialDirty()
        ' Once the form is already dirty, nothing is compared.
        If Not Me.isDirty Then
            ' Unlike the counts below, the tab strip ratio baseline is refreshed here as soon as a
            ' change is seen.
            If Not Me.tabStripRatio = CType(SpreadWrapper1, FpSpread).TabStripRatio Then
                Me.isDirty = True
                Me.tabStripRatio = CType(SpreadWrapper1, FpSpread).TabStripRatio
            End If
            ' The counts compared here are the baselines stored at the end of ApplyChanges.
            If Not Me.rowPaneCount = CType(SpreadWrapper1, FpSpread).GetRowViewportCount() Or Not Me.colPaneCount = _
            CType(SpreadWrapper1, FpSpread).GetColumnViewportCount() Then
                Me.isDirty = True
            End If
            If Not Me.sheetCount = CType(SpreadWrapper1, FpSpread).Sheets.Count Then
                Me.isDirty = True
            End If
            If Not Me.styleCount = CType(SpreadWrapper1, FpSpread).NamedStyles.Count Then
                Me.isDirty = True
            End If
        End If
    End Sub

    'applies the changes to the control
    'data only determines whether schema information is lost or not
    ' if it returns true to set the DialogResult to "OK" when closing'
    'the designer
    Private Function ApplyChanges(Optional ByVal dataOnly As Boolean = False) As Boolean
        ' A direct cast, so the attached control must be an FpSpread for apply to proceed.
        Dim spread As FpSpread = CType(Me.control, FpSpread)

        ' These stay -1 and are turned into 0 below, so the target's active cell always ends at
        ' row 0, column 0.
        Dim currentColumn As Integer = -1
        Dim currentRow As Integer = -1

        Dim stream As MemoryStream
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        stream = New MemoryStream

        ' A True result means the user pressed Cancel, and the target is left untouched.
        If (CheckAutoGenerateColumns()) Then
            Return False
        End If


        'save the datasources before performing the morph call 
        Dim insrcs(spread.Sheets.Count) As Object
        Dim i As Integer
        ' The target's data sources are captured before Open so they can be reassigned to the
        ' reloaded sheets by index.
        For i = 0 To spread.Sheets.Count - 1
            insrcs(i) = spread.Sheets(i).DataSource
        Next

        ' The SerializeModels flags are taken from the designer's sheets, not from the target's.
        Dim spSerialize(CType(SpreadWrapper1, FpSpread).Sheets.Count) As Object
        For i = 0 To CType(SpreadWrapper1, FpSpread).Sheets.Count - 1
            spSerialize(i) = CType(SpreadWrapper1, FpSpread).Sheets(i).SerializeModels
        Next

        ' Overrides are folded into the base before saving and reset once the apply completes.
        SpreadWrapper1.ApplyOverridesToBase()

        ' dataOnly is passed straight to Save and governs what the stream contains.
        CType(SpreadWrapper1, FpSpread).Save(stream, dataOnly)
        stream.Seek(0, SeekOrigin.Begin)
        ' The stream is rewound before the wrapper adjusts it and again afterwards, so Open reads
        ' from the first byte.
        SpreadWrapper1.FixSaveAsBaseTypeMemoryStream(stream)
        stream.Seek(0, SeekOrigin.Begin)

        ' Applying is raised just before the target is reloaded; Applied is raised after data
        ' sources are restored.
        RaiseEvent Applying(Me, EventArgs.Empty)
        spread.Open(stream)


        'reset datasource after peforming the morph call.
        If spread.Sheets.Count > insrcs.Length Then
            ReDim Preserve insrcs(spread.Sheets.Count)
        End If
        If spread.Sheets.Count > spSerialize.Length Then
            ReDim Preserve spSerialize(spread.Sheets.Count)
        End If

        ' The reassignment is by position, so sheet i receives whatever old sheet i had, even if
        ' sheets were reordered in the designer.
        For i = 0 To spread.Sheets.Count - 1
            spread.Sheets(i).DataSource = insrcs(i)
            spread.Sheets(i).SerializeModels = spSerialize(i)
        Next

        If spread.Sheets.Count > 0 Then
            spread.ActiveSheet.ClearSelection()
            If currentColumn = -1 Then
                currentColumn = 0
            End If
            If currentRow = -1 Then
                currentRow = 0
            End If
            spread.ActiveSheet.ActiveColumnIndex = currentColumn
            spread.ActiveSheet.ActiveRowIndex = currentRow
        End If


        'This code toggle's whether or not the splits are only applied to the first sheet only or all sheets
        If (invokedStandAlone = False) And Not menuFile_PrefApplySplits.Checked Then
            ' This runs only when bound to a control and the apply-splits preference is unchecked.
            spread.RemoveViewport(-1, -1)
        End If

        ' The stream is closed only after Open has consumed it.
        stream.Close()
        RaiseEvent Applied(Me, EventArgs.Empty)

        Windows.Forms.Cursor.Current = Cursors.Default

        SpreadWrapper1.ResetOverrides()


        ' These baselines are taken from the designer's spread, so CheckSpecialDirty flags any
        ' structural change made after this apply.
        rowPaneCount = CType(SpreadWrapper1, FpSpread).GetRowViewportCount()
        colPaneCount = CType(SpreadWrapper1, FpSpread).GetColumnViewportCount()
        sheetCount = CType(SpreadWrapper1, FpSpread).Sheets.Count
        styleCount = CType(SpreadWrapper1, FpSpread).NamedStyles.Count
        ' The form reports OK on close once any apply has succeeded.
        Me.myDialogResult = Windows.Forms.DialogResult.OK
        isDirty = False

        Return True
    End Function


    ''' <summary>
    ''' -1 means "whole": both -1 selects the sheet default style, ColumnIndex -1 a whole row,
    ''' RowIndex -1 a whole column.
    ''' </summary>
    Private Sub ChangeSelectedCell(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer)
        Const TRUE_ As Boolean = True

        ' Empty sheets are skipped, so the toolbar keeps its previous state.
        If CType(SpreadWrapper1, FpSpread).ActiveSheet Is Nothing OrElse CType(SpreadWrapper1, FpSpread).ActiveSheet.RowCount = 0 OrElse CType(SpreadWrapper1, FpSpread).ActiveSheet.ColumnCount = 0 Then
            Exit Sub
        End If

        Dim align As CellHorizontalAlignment
        Dim span As Boolean = False
        Dim lock As Boolean = False

        If ColumnIndex = -1 And RowIndex = -1 Then
            align = CType(SpreadWrapper1, FpSpread).ActiveSheet.DefaultStyle.HorizontalAlignment
            lock = CType(SpreadWrapper1, FpSpread).ActiveSheet.DefaultStyle.Locked
            ChangeSelectedObject(SelectedItem.Sheet)
        ElseIf ColumnIndex = -1 Then
            align = CType(SpreadWrapper1, FpSpread).ActiveSheet.Rows(RowIndex).HorizontalAlignment
            lock = CType(SpreadWrapper1, FpSpread).ActiveSheet.Rows(RowIndex).Locked
            ChangeSelectedObject(SelectedItem.SelectedItem, CType(SpreadWrapper1, FpSpread).ActiveSheet.Rows(RowIndex))
        ElseIf RowIndex = -1 Then
            align = CType(SpreadWrapper1, FpSpread).ActiveSheet.Columns(ColumnIndex).HorizontalAlignment
            lock = CType(SpreadWrapper1, FpSpread).ActiveSheet.Columns(ColumnIndex).Locked
            ChangeSelectedObject(SelectedItem.SelectedItem, CType(SpreadWrapper1, FpSpread).ActiveSheet.Columns(ColumnIndex))
        Else
            ' A cell counts as spanned when its span covers more than one row or more than one
            ' column.
            If CType(SpreadWrapper1, FpSpread).ActiveSheet.Cells(RowIndex, ColumnIndex).ColumnSpan > 1 Or CType(SpreadWrapper1, FpSpread).ActiveSheet.Cells(RowIndex, ColumnIndex).RowSpan > 1 Then
                span = True
            End If
            align = CType(SpreadWrapper1, FpSpread).ActiveSheet.Cells(RowIndex, ColumnIndex).HorizontalAlignment
            lock = CType(SpreadWrapper1, FpSpread).ActiveSheet.Cells(RowIndex, ColumnIndex).Locked
            ChangeSelectedObject(SelectedItem.SelectedItem, CType(SpreadWrapper1, FpSpread).ActiveSheet.Cells(RowIndex, ColumnIndex))
        End If

        If lock = TRUE_ Then
            tbnLock.Pushed = True
        Else
            tbnLock.Pushed = False
        End If
        If span = TRUE_ Then
            tbnSpan.Pushed = True
        Else
            tbnSpan.Pushed = False
        End If
        ' Any alignment other than Left, Center or Right leaves all three alignment buttons
        ' released.
        If align = CellHorizontalAlignment.Left Then
            tbnLeft.Pushed = True
        Else
            tbnLeft.Pushed = False
        End If
        If align = CellHorizontalAlignment.Center Then
            tbnCenter.Pushed = True
        Else
            tbnCenter.Pushed = False
        End If
        If align = CellHorizontalAlignment.Right Then
            tbnRight.Pushed = True
        Else
            tbnRight.Pushed = False
        End If
    End Sub


    ''' <summary>
    ''' pushed is ByRef. It may be forced back to False so the caller knows the span button was not
    ''' applied.
    ''' </summary>
    Private Sub Span(ByRef pushed As Boolean)
        Const TRUE_ As Boolean = True
        Const FALSE_ As Boolean = Not TRUE_
        If CType(SpreadWrapper1, FpSpread).ActiveSheet Is Nothing Then
            Exit Sub
        End If

        If CType(SpreadWrapper1, FpSpread).ActiveSheet.SelectionCount = 1 Then
            Dim selection As CellRange = CType(SpreadWrapper1, FpSpread).ActiveSheet.GetSelection(0)
            ' Spanning needs a plain cell range; whole-row, whole-column or whole-sheet selections
            ' report -1 and are rejected below.
            If Not selection.Column = -1 And Not selection.ColumnCount = -1 And Not selection.Row = -1 And Not selection.RowCount = -1 Then
                If pushed = TRUE_ Then
                    ' A single cell cannot be spanned, so the request is turned into an unpushed
                    ' state.
                    If selection.RowCount = 1 And selection.ColumnCount = 1 Then
                        pushed = FALSE_
                    Else
                        ' After spanning, the selection collapses to the span's top-left cell, and
                        ' the toolbar, status bar and active cell are moved there.
                        CType(SpreadWrapper1, FpSpread).ActiveSheet.AddSpanCell(selection.Row, selection.Column, selection.RowCount, selection.ColumnCount)
                        CType(SpreadWrapper1, FpSpread).ActiveSheet.ClearSelection()
                        ChangeSelectedCell(selection.Row, selection.Column)

                        SelectionChangedUpdate(selection.Row, 1, selection.Column, 1)
                        CType(SpreadWrapper1, FpSpread).ActiveSheet.SetActiveCell(selection.Row, selection.Column)
                    End If
                Else
                    ' The span size is read before RemoveSpanCell, then reselected so the formerly
                    ' merged area stays highlighted. For example, a 2x3 span becomes a 2-row,
                    ' 3-column selection.
                    Dim rowSpan As Integer = CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveCell.RowSpan
                    Dim columnSpan As Integer = CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveCell.ColumnSpan
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.RemoveSpanCell(selection.Row, selection.Column)
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.ClearSelection()
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.AddSelection(selection.Row, selection.Column, rowSpan, columnSpan)
                End If
                isDirty = True
                Me.propGrid.Refresh()
            Else
                common.ErrorCellRangesOnly()
                Me.tbnSpan.Pushed = FALSE_
                pushed = FALSE_
            End If
        ElseIf CType(SpreadWrapper1, FpSpread).ActiveSheet.SelectionCount = 0 Then
            If pushed = FALSE_ Then
                Dim rowSpan As Integer = CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveCell.RowSpan
                Dim columnSpan As Integer = CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveCell.ColumnSpan
                CType(SpreadWrapper1, FpSpread).ActiveSheet.RemoveSpanCell(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveRowIndex, CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumnIndex)
                CType(SpreadWrapper1, FpSpread).ActiveSheet.SetActiveCell(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveRowIndex, CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumnIndex)
                CType(SpreadWrapper1, FpSpread).ActiveSheet.AddSelection(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveRowIndex, CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumnIndex, rowSpan, columnSpan)
                isDirty = True
                Me.propGrid.Refresh()
            End If
        Else
            ' More than one selection is refused and the button is released.
            common.ErrorSingleSelectionOnly()
            Me.tbnSpan.Pushed = FALSE_
            pushed = FALSE_
        End If
    End Sub

    'Adds or removes a lock on a selected cell or range of cells
    Private Sub Lock(ByRef pushed As Boolean)
        Const TRUE_ As Boolean = True
        Const FALSE_ As Boolean = Not TRUE_

        If CType(SpreadWrapper1, FpSpread).ActiveSheet Is Nothing Then
            Exit Sub
        End If
        Dim selection As CellRange

        ' With no selection, the active cell is treated as a 1x1 range.
        If CType(SpreadWrapper1, FpSpread).ActiveSheet.SelectionCount = 1 Then
            selection = CType(SpreadWrapper1, FpSpread).ActiveSheet.GetSelection(0)
        ElseIf CType(SpreadWrapper1, FpSpread).ActiveSheet.SelectionCount = 0 Then
            selection = New CellRange(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveRowIndex, CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumnIndex, 1, 1)
        Else
            common.ErrorSingleSelectionOnly()
            If Me.tbnLock.Pushed = TRUE_ Then
                Me.tbnLock.Pushed = FALSE_
            End If
            pushed = FALSE_
            Exit Sub
        End If

        ' And binds tighter than Or. A whole-sheet selection, or a cboSelect index of 1, therefore
        ' locks the sheet default style regardless of the range.
        If selection.Column = -1 And selection.ColumnCount = -1 And selection.Row = -1 And selection.RowCount = -1 Or cboSelect.SelectedIndex = 1 Then
            CType(SpreadWrapper1, FpSpread).ActiveSheet.DefaultStyle.Locked = pushed
        ElseIf selection.Column = -1 And selection.ColumnCount = -1 Then
            For i As Integer = selection.Row To selection.Row + selection.RowCount - 1
                CType(SpreadWrapper1, FpSpread).ActiveSheet.Rows(i).Locked = pushed
            Next
        ElseIf selection.Row = -1 And selection.RowCount = -1 Then
            For i As Integer = selection.Column To selection.Column + selection.ColumnCount - 1
                CType(SpreadWrapper1, FpSpread).ActiveSheet.Columns(i).Locked = pushed
            Next
        Else
            For i As Integer = selection.Row To selection.Row + selection.RowCount - 1
                For j As Integer = selection.Column To selection.Column + selection.ColumnCount - 1
                    CType(SpreadWrapper1, FpSpread).ActiveSheet.Cells(i, j).Locked = pushed
                Next
            Next
        End If
        isDirty = True
        Me.propGrid.Refresh()
    End Sub


    'Sorts the selected column
    Private Sub Sort(ByVal IsAscending As Boolean)
        If CType(SpreadWrapper1, FpSpread).ActiveSheet Is Nothing Then
            Exit Sub
        End If
        Dim selection As CellRange
        ' Two slots are declared because VB bounds are inclusive. Only the first is filled, keying
        ' the sort on the selection's leftmost column.
        Dim si(1) As SortInfo
        If CType(SpreadWrapper1, FpSpread).ActiveSheet.SelectionCount = 1 Then
            selection = CType(SpreadWrapper1, FpSpread).ActiveSheet.GetSelection(0)
            si(0) = New SortInfo(selection.Column, IsAscending)
            ' The sort covers only the selected rectangle, not the whole sheet.
            CType(SpreadWrapper1, FpSpread).ActiveSheet.SortRange(selection.Row, selection.Column, selection.RowCount, selection.ColumnCount, True, si)
            isDirty = True
        Else
            common.ErrorSingleSelectionOnly()
        End If
    End Sub

    'Inserts the specified number of rows before the selected row
    Private Sub InsertRows(ByVal count As Integer)
        Dim selection As CellRange
        ' Zero or negative counts are ignored without marking the form dirty.
        If count <= 0 Then
            Exit Sub
        End If
        If CType(SpreadWrapper1, FpSpread).ActiveSheet.SelectionCount = 1 Then
            selection = CType(SpreadWrapper1, FpSpread).ActiveSheet.GetSelection(0)

            ' The selected row and those below it shift down by count.
            CType(SpreadWrapper1, FpSpread).ActiveSheet.AddRows(selection.Row, count)
            isDirty = True
        Else
            common.ErrorSingleSelectionOnly()
        End If
    End Sub

    'Inserts the specified number of columns before the selected column
    Private Sub InsertColumns(ByVal count As Integer)
        Dim selection As CellRange
        If count <= 0 Then
            Exit Sub
        End If
        If CType(SpreadWrapper1, FpSpread).ActiveSheet.SelectionCount = 1 Then
            selection = CType(SpreadWrapper1, FpSpread).ActiveSheet.GetSelection(0)
            ' The selected column and those to its right shift right by count.
            CType(SpreadWrapper1, FpSpread).ActiveSheet.AddColumns(selection.Column, count)
            isDirty = True
        Else
            common.ErrorSingleSelectionOnly()
        End If
    End Sub

    'Deletes the specified number of rows starting with the selected row
    Private Sub DeleteRows(ByVal count As Integer)
        Dim selection As CellRange
        If count <= 0 Then
            Exit Sub
        End If
        If CType(SpreadWrapper1, FpSpread).ActiveSheet.SelectionCount = 1 Then
            selection = CType(SpreadWrapper1, FpSpread).ActiveSheet.GetSelection(0)
            ' count is clamped to the rows that remain. With 10 rows, a selection at row 8 and
            ' count 5, only rows 8 and 9 are removed.
            If selection.Row + count > CType(SpreadWrapper1, FpSpread).ActiveSheet.RowCount Then
                count = CType(SpreadWrapper1, FpSpread).ActiveSheet.RowCount - selection.Row
            End If
            CType(SpreadWrapper1, FpSpread).ActiveSheet.RemoveRows(selection.Row, count)
            isDirty = True
            ' The status bar is refreshed to the active cell, since the old selection may no
            ' longer exist.
            SetStatusBarSelection(New CellRange(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveRowIndex, CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumnIndex, 1, 1), False)
        Else
            common.ErrorSingleSelectionOnly()
        End If
    End Sub

    'Deletes the specified number of columns starting with the selected column
    Private Sub DeleteColumns(ByVal count As Integer)
        Dim selection As CellRange
        If count <= 0 Then
            Exit Sub
        End If
        If CType(SpreadWrapper1, FpSpread).ActiveSheet.SelectionCount = 1 Then
            selection = CType(SpreadWrapper1, FpSpread).ActiveSheet.GetSelection(0)
            ' The same clamp as DeleteRows, applied to columns.
            If selection.Column + count > CType(SpreadWrapper1, FpSpread).ActiveSheet.ColumnCount Then
                count = CType(SpreadWrapper1, FpSpread).ActiveSheet.ColumnCount - selection.Column
            End If
            CType(SpreadWrapper1, FpSpread).ActiveSheet.RemoveColumns(selection.Column, count)
            isDirty = True
            SetStatusBarSelection(New CellRange(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveRowIndex, CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumnIndex, 1, 1), False)
        Else
            common.ErrorSingleSelectionOnly()
        End If
    End Sub


    'calls the sub to set the properties on each of the selected cells, columns, or rows.
    Private Sub SetPropOnSelectedItems(ByVal buttonPressed As ToolBarButton, ByVal value As Object)
        If CType(SpreadWrapper1, FpSpread).ActiveSheet Is Nothing Then
            Exit Sub
        End If
        Dim selection As CellRange
        Dim row, column As Integer
        Dim sel As Integer = CType(SpreadWrapper1, FpSpread).ActiveSheet.SelectionCount
        If sel > 0 Then
            Dim TotalLoop As Integer
            For TotalLoop = 0 To sel - 1
                selection = CType(SpreadWrapper1, FpSpread).ActiveSheet.GetSelection(TotalLoop)
                If selection.Column = -1 And selection.Row = -1 Then
                    SetPropOnItem(buttonPressed, CType(SpreadWrapper1, FpSpread).ActiveSheet.DefaultStyle, value)
                ElseIf selection.Column = -1 Then
                    For row = 0 To selection.RowCount - 1
                        ' Loop indexes are offsets added to the range start, so a range starting
                        ' at row 4 with RowCount 2 touches rows 4 and 5.
                        SetPropOnItem(buttonPressed, CType(SpreadWrapper1, FpSpread).ActiveSheet.Rows(row + selection.Row), value)
                    Next
                ElseIf selection.Row = -1 Then
                    For column = 0 To selection.ColumnCount - 1
                        SetPropOnItem(buttonPressed, CType(SpreadWrapper1, FpSpread).ActiveSheet.Columns(column + selection.Column), value)
                    Next
                Else
                    For row = 0 To selection.RowCount - 1
                        For column = 0 To selection.ColumnCount - 1
                            SetPropOnItem(buttonPressed, CType(SpreadWrapper1, FpSpread).ActiveSheet.Cells(row + selection.Row, column + selection.Column), value)
                        Next
                    Next
                End If
            Next
        Else
            ' With no selection, only the active cell receives the property.
            SetPropOnItem(buttonPressed, CType(SpreadWrapper1, FpSpread).ActiveSheet.Cells(CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveRowIndex, CType(SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumnIndex), value)
        End If
    End Sub


#End Region

End Class
