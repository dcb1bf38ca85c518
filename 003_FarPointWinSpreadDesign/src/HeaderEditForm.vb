' Lets the user edit the row or column header cells of a spread's active sheet through a staging
' grid and a property grid. On load the active sheet is copied into HiddenSpread. Every header
' cell is then copied from there into FpSpread1, with display defaults filled in. Edits in
' FpSpread1 or PropertyGrid1 set per-property flags and the dirty state. Moving to another header,
' Apply or OK writes the flagged properties of the active grid cell back into HiddenSpread, clears
' the flags and reloads the grid. Only a commit copies HiddenSpread onto the target sheet and
' restores that spread's sheet names and selection policy.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.SpreadWrapper


Public Class HeaderEditForm

#Region "Class Members"

    ''' <summary>
    ''' Names of every sheet of the target spread. The constructor captures them and
    ''' SaveHeaderInfoToSelection writes them back after the hidden sheet is copied over the active
    ''' one.
    ''' </summary>
    Private sheetNames() As String
    Private isDirty As Boolean = False 'used to determine whether to prompt the user when losing focus
    Private spread As FarPoint.SpreadWrapper.SpreadWrapper = Nothing 'the Spread object whose headers are being updated
    Private isRow As Boolean 'used to determine whether the user is modifying a row or column header
    Private selPolicy As FarPoint.Win.Spread.Model.SelectionPolicy 'tracks the spread's selection policy
    'flags tracking which cell properties need to be copied over
    Private setParentStyleName As Boolean = False
    ''' <summary>
    ''' While set, ApplyCellInfo copies StyleName and skips the other style properties: parent
    ''' style, colors, border, cell type, editor, font, formatter, alignments, locked and renderer.
    ''' Most PropertyGrid1 edits to those properties clear it again.
    ''' </summary>
    Private setStyleName As Boolean = False
    Private setBackColor As Boolean = False
    Private setBorder As Boolean = False
    Private setCellType As Boolean = False
    Private setColumnSpan As Boolean = False
    Private setEditor As Boolean = False
    Private setFont As Boolean = False
    Private setForeColor As Boolean = False
    Private setFormatter As Boolean = False
    Private setFormula As Boolean = False
    Private setHorizontalAlignment As Boolean = False
    Private setLocked As Boolean = False
    Private setNote As Boolean = False
    Private setRenderer As Boolean = False
    Private setRowSpan As Boolean = False
    Private setTag As Boolean = False
    Private setVerticalAlignment As Boolean = False

#End Region

#Region "Constructors and Destructors"

	''' <summary>
	''' Designer constructor; it leaves spread as Nothing, and HeaderEditForm_Load reads spread, so
	''' editing needs the other constructor.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    ''' <summary>
    ''' isRow picks row-header editing or column-header editing. In row mode grid rows are header
    ''' rows and grid columns are row-header columns. In column mode grid columns are header columns
    ''' and grid rows are column-header rows.
    ''' </summary>
    Public Sub New(ByVal spread As FpSpread, ByVal isRow As Boolean)
        MyBase.New()

        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

        'set this instances properties according to the parameters passed in
        Me.spread = spread
        Me.isRow = isRow

        Dim i As Integer
        'save the sheet names so they can be restored later
        ReDim sheetNames(Me.spread.Sheets.Count)
        For i = 0 To (Me.spread.Sheets.Count - 1)
            sheetNames(i) = Me.spread.Sheets(i).SheetName
        Next
    End Sub


#End Region

#Region "Methods"

    ''' <summary>
    ''' Moving to another header number first saves or reloads the current grid cell, then updates
    ''' the label and the active cell. UpdateSelectedCell then refreshes the size box and property
    ''' grid.
    ''' </summary>
    Private Sub HeaderNumberSpinScroll_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HeaderNumberSpinScroll.ValueChanged
        ' While dirty the grid holds unsaved edits of the header being left, so they are saved to
        ' the hidden copy before the grid moves to the new one.
        If Not isDirty Then
            LoadHeaderInfoFromSelection()
        Else
            ApplyChanges(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex, False, True)
        End If
        If Not isRow Then
            'adjust the column names if needed
            If spread.ActiveSheet.ColumnHeaderAutoText <> HeaderAutoText.Numbers Then
                ' Column headers shown as letters get a letter label from
                ' common.ConvertIndexToLetters; only the Numbers auto text keeps a numeric label.
                HeaderNumberSpin.Text = common.ConvertIndexToLetters(HeaderNumberSpinScroll.Value)
            Else
                HeaderNumberSpin.Text = HeaderNumberSpinScroll.Value.ToString
            End If
            ' Grid positions are zero-based offsets from the scroll minimum, so with Minimum 1 and
            ' Value 4 the active column becomes 3.
            FpSpread1.ActiveSheet.ActiveColumnIndex = HeaderNumberSpinScroll.Value - HeaderNumberSpinScroll.Minimum
        Else
            HeaderNumberSpin.Text = HeaderNumberSpinScroll.Value.ToString
            ' Row mode uses the same offset on the row axis, so with Minimum 2 and Value 2 the
            ' active row becomes 0.
            FpSpread1.ActiveSheet.ActiveRowIndex = HeaderNumberSpinScroll.Value - HeaderNumberSpinScroll.Minimum
        End If
        ' Runs after the active cell moved, so the size box and property grid show the newly
        ' selected header cell.
        UpdateSelectedCell(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex)
    End Sub

    ''' <summary>
    ''' Counterpart of HeaderNumberSpinScroll_ValueChanged for the position within the header. That
    ''' is a row-header column in row mode and a column-header row in column mode.
    ''' </summary>
    Private Sub IndexSpinScroll_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndexSpinScroll.ValueChanged
		If Not isDirty Then
            LoadHeaderInfoFromSelection()
        Else
            ApplyChanges(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex, False, True)
        End If
        IndexTextBox.Text = IndexSpinScroll.Value.ToString

        If isRow = True Then
            FpSpread1.ActiveSheet.ActiveColumnIndex = IndexSpinScroll.Value - IndexSpinScroll.Minimum
            ' Only scrolling left is corrected here. If the new active column lies left of the
            ' first visible column, the viewport is moved back to it.
            If FpSpread1.GetViewportLeftColumn(0) > FpSpread1.ActiveSheet.ActiveColumnIndex Then
                FpSpread1.SetViewportLeftColumn(0, FpSpread1.ActiveSheet.ActiveColumnIndex)
            End If
        Else
            FpSpread1.ActiveSheet.ActiveRowIndex = IndexSpinScroll.Value - IndexSpinScroll.Minimum
            'make sure the current cell stays viewable when scrolling, otherwise next(or previous) cell may not notice changes
            If FpSpread1.GetViewportTopRow(0) > FpSpread1.ActiveSheet.ActiveRowIndex Then       'scrolled up
                FpSpread1.SetViewportTopRow(0, FpSpread1.ActiveSheet.ActiveRowIndex)
            End If
        End If
        UpdateSelectedCell(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex)
    End Sub

    'Prompts to save changed values, then saves those values to the actual Spread object
    'If commit is false then it will save the values for the previously selected header
    '	back to the hidden spread and then load the currently selected header's values from
    '	the hidden spread to the apply spread window
    'If commit is true then it will prompt to save the changed values. If yes is selected
    '	then it saves the values. If no is selected then it just discards the changes and
    '   reloads the values. Either way it also writes all values from the hidden spread back
    '   to the original one.
    'returns true if changes were applied, false if the action was cancelled
    Private Function ApplyChanges(ByVal index1 As Integer, ByVal index2 As Integer, ByVal commit As Boolean, ByVal prompt As Boolean) As Boolean
		' index1 and index2 are the grid row and column of the cell whose edits are saved, not
		' header indices; SaveIndividualHeader adds the scroll minimums.
		If (commit) Then
			Dim result As DialogResult = DialogResult.Yes
			' Without a prompt the default Yes saves straight away.
			If (prompt = True) Then
				result = MessageBox.Show(rm.GetString("ApplyHeadersPrompt"), rm.GetString("ApplyHeadersTitle"), MessageBoxButtons.YesNoCancel)
            End If

            If result = DialogResult.Cancel Then
                Return False
            ElseIf result = DialogResult.Yes Then
                ' The save has to run before ResetFlags, because ApplyCellInfo only copies
                ' properties whose flags are still set.
                SaveIndividualHeader(index1, index2)
                ResetFlags(False)
                SaveHeaderInfoToSelection()
            Else
                ResetFlags(False)
                ' On No the grid is reloaded from HiddenSpread, dropping the current cell's
                ' unsaved edits. HiddenSpread, including edits saved earlier while moving between
                ' headers, is still copied to the target spread.
                LoadHeaderInfoFromSelection()
                SaveHeaderInfoToSelection()
            End If
        Else
            ' Non-commit path used when moving between headers. The edited cell goes only to
            ' HiddenSpread and the grid is rebuilt from it, and this path always returns True.
            SaveIndividualHeader(index1, index2)
            ResetFlags(False)
            LoadHeaderInfoFromSelection()
        End If
        ' Cleared last because the reload can set SizeTextBox.Text, whose handler marks the form
        ' dirty again.
        isDirty = False
        HeaderApplyBtn.Enabled = False

        Return True
    End Function

    ''' <summary>
    ''' The target spread is only written by SaveHeaderInfoToSelection, so cancelling leaves it as
    ''' the last Apply or OK left it.
    ''' </summary>
    Private Sub HeaderCancelBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HeaderCancelBtn.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Prompts only when there are unsaved edits; otherwise the hidden sheet is copied back without
    ''' asking. Choosing Cancel in the prompt keeps the form open.
    ''' </summary>
    Private Sub HeaderOKBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HeaderOKBtn.Click
        If Not ApplyChanges(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex, True, isDirty) Then
            Exit Sub
        End If
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' The hidden copy and the named styles are set up before LoadHeaderInfoFromSelection, because
    ''' that call fills the grid from them.
    ''' </summary>
    Private Sub HeaderEditForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not rm Is Nothing Then
            Me.Text = rm.GetString("HeaderEditForm")
			HeaderLabel1.Text = rm.GetString("HeaderLabel1A")
			HeaderOKBtn.Text = rm.GetString("HeaderOKBtn")
            HeaderCancelBtn.Text = rm.GetString("HeaderCancelBtn")
            IndexLabel.Text = rm.GetString("IndexLabelA")
            SizeLabel.Text = rm.GetString("SizeLabelA")
            HeaderApplyBtn.Text = rm.GetString("HeaderApplyBtn")
        End If

        'don't let tab add more cells
        With FpSpread1.GetInputMap(InputMapMode.WhenAncestorOfFocused)
            ' Tab and Shift+Tab are mapped to no action both when the grid or a child has focus,
            ' so they cannot move the active cell or add cells.
            .Put(New Keystroke(Keys.Tab, Keys.None), SpreadActions.None)
            .Put(New Keystroke(Keys.Tab, Keys.Shift), SpreadActions.None)
        End With
        With FpSpread1.GetInputMap(InputMapMode.WhenFocused)
            .Put(New Keystroke(Keys.Tab, Keys.None), SpreadActions.None)
            .Put(New Keystroke(Keys.Tab, Keys.Shift), SpreadActions.None)
        End With

        ' Saved so SaveHeaderInfoToSelection can restore it on the target sheet after copying the
        ' hidden sheet over it.
        selPolicy = spread.ActiveSheet.SelectionPolicy
        ' HiddenSpread holds a working copy of the whole active sheet; saved edits collect there
        ' until a commit copies it back.
        HiddenSpread.ActiveSheet.CopyFrom(spread.ActiveSheet)
        CType(HiddenSpread.ActiveSheet, SheetViewWrapper).ResetOverrides()
        ' Both grids share the target spread's named styles, so StyleName and ParentStyleName
        ' values resolve the same way in the editor as in the target.
        HiddenSpread.NamedStyles = spread.NamedStyles
        FpSpread1.NamedStyles = HiddenSpread.NamedStyles

        If Not isRow Then 'if setting a column
            'adjust the values if needed
            If spread.ActiveSheet.ColumnHeaderAutoText <> HeaderAutoText.Numbers Then
                HeaderNumberSpin.Text = common.ConvertIndexToLetters(Me.HeaderNumberSpinScroll.Value)
            Else
                HeaderNumberSpin.Text = Me.HeaderNumberSpinScroll.Value
            End If
            HeaderLabel1.Text = rm.GetString("HeaderLabel1A")
            IndexLabel.Text = rm.GetString("IndexLabelA")
            SizeLabel.Text = rm.GetString("SizeLabelA")

            ' One grid column per header column number, so Minimum 0 and Maximum 2 give 3 columns.
            ' The other dimension is IndexSpinScroll.Maximum + 1 and is not offset by its minimum.
            FpSpread1.ActiveSheet.ColumnCount = HeaderNumberSpinScroll.Maximum - HeaderNumberSpinScroll.Minimum + 1
            FpSpread1.ActiveSheet.RowCount = IndexSpinScroll.Maximum + 1
            ' A scroll bar is hidden when its dimension has a single entry, since there is nothing
            ' to step through.
            If FpSpread1.ActiveSheet.RowCount = 1 Then
                IndexSpinScroll.Visible = False
            End If
            If FpSpread1.ActiveSheet.ColumnCount = 1 Then
                HeaderNumberSpinScroll.Visible = False
            End If
        Else 'setting a row
            'adjust the values if needed
            Me.HeaderNumberSpin.Text = HeaderNumberSpinScroll.Value
            HeaderLabel1.Text = rm.GetString("HeaderLabel1B")
            IndexLabel.Text = rm.GetString("IndexLabelB")
            SizeLabel.Text = rm.GetString("SizeLabelB")

            ' Same sizing as the column branch with the axes swapped: header numbers become grid
            ' rows and header positions become grid columns.
            FpSpread1.ActiveSheet.RowCount = HeaderNumberSpinScroll.Maximum - HeaderNumberSpinScroll.Minimum + 1
            FpSpread1.ActiveSheet.ColumnCount = IndexSpinScroll.Maximum + 1
            If FpSpread1.ActiveSheet.ColumnCount = 1 Then
                IndexSpinScroll.Visible = False
            End If
            If FpSpread1.ActiveSheet.RowCount = 1 Then
                HeaderNumberSpinScroll.Visible = False
            End If
        End If
        ' The header number can then only change through the scroll bar or the arrow keys handled
        ' in HeaderNumberSpin_KeyDown.
        Me.HeaderNumberSpin.ReadOnly = True
        IndexTextBox.Text = "0"
        FpSpread1.ActiveSheet.DefaultStyle.Locked = True
        FpSpread1.ActiveSheet.GrayAreaBackColor = Color.White
        ' Single selection keeps PropertyGrid1 bound to one header cell at a time.
        FpSpread1.ActiveSheet.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single

        'load the header information
        LoadHeaderInfoFromSelection()

        ' Subscribed only after the first load, so that load's own style writes do not reach
        ' CellStyleChanged.
        AddHandler FpSpread1_Sheet1.Models.Style.Changed, AddressOf CellStyleChanged

		' Reset after loading because filling SizeTextBox can run its handler, which marks the
		' form dirty.
		isDirty = False
		HeaderApplyBtn.Enabled = False
    End Sub

    ''' <summary>
    ''' index1 is the header number (a sheet row for row headers, a sheet column for column headers)
    ''' and index2 the position within the header. The grid index is index1 minus the header scroll
    ''' minimum, so with Minimum 2 header 5 lands at grid index 3.
    ''' </summary>
    Private Sub LoadIndividualHeader(ByVal index1 As Integer, ByVal index2 As Integer)
        Dim cellStyle As StyleInfo, source As Cell, target As Cell
        If isRow Then
            cellStyle = HiddenSpread.ActiveSheet.RowHeader.DefaultStyle
            source = HiddenSpread.ActiveSheet.RowHeader.Cells(index1, index2)
            target = FpSpread1.ActiveSheet.Cells(index1 - HeaderNumberSpinScroll.Minimum, index2)
            ' The header's default style goes first, so SetCellInfo only has to override what the
            ' header cell sets itself.
            SetBaseStyle(target, cellStyle)		'Initialize the cell's style

            SetCellInfo(target, source, True)	'Copy the cell's settings over to the regular spread
            target.Column.Width = source.Column.Width				'Copy the row height and column width
            target.Row.Height = source.Row.Height
        Else
            cellStyle = HiddenSpread.ActiveSheet.ColumnHeader.DefaultStyle
            ' Column header cells are addressed as (header row, sheet column), hence index2 before
            ' index1.
            source = HiddenSpread.ActiveSheet.ColumnHeader.Cells(index2, index1)
            target = FpSpread1.ActiveSheet.Cells(index2, index1 - HeaderNumberSpinScroll.Minimum)
            SetBaseStyle(target, cellStyle)		'Initialize the cell's style
            SetCellInfo(target, source, True)	'Copy the cell's settings over to the regular spread
            target.Column.Width = source.Column.Width				'Copy the row height and column width
            target.Row.Height = source.Row.Height
        End If


    End Sub

    'this method copies the header values from the hidden spread into the editing grid
    Private Sub LoadHeaderInfoFromSelection()
        ' Every header cell in both scroll ranges is reloaded, not just the active one, so the
        ' whole grid reflects HiddenSpread.
        Dim index1, index2 As Integer
        If isRow = True Then
            ' Row mode shows the width of the row-header column picked by IndexSpinScroll; column
            ' mode shows the height of the column-header row.
            SizeTextBox.Text = HiddenSpread.ActiveSheet.RowHeader.Columns(IndexSpinScroll.Value).Width.ToString
        Else
            SizeTextBox.Text = HiddenSpread.ActiveSheet.ColumnHeader.Rows(IndexSpinScroll.Value).Height.ToString
        End If

        For index1 = HeaderNumberSpinScroll.Minimum To HeaderNumberSpinScroll.Maximum
            For index2 = IndexSpinScroll.Minimum To IndexSpinScroll.Maximum
                LoadIndividualHeader(index1, index2)
            Next
        Next

        ' Rebinds the property grid to the active cell so it shows the reloaded values.
        PropertyGrid1.SelectedObject = FpSpread1.ActiveSheet.Cells(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex)
    End Sub

    ''' <summary>
    ''' Applies a header default style to a grid cell. Empty colors and Nothing references are
    ''' skipped so the cell keeps what it had, while both alignments and Locked are always copied. A
    ''' Nothing argument makes it a no-op.
    ''' </summary>
    Private Sub SetBaseStyle(ByVal cellTarget As Cell, ByVal style As StyleInfo)
        If cellTarget Is Nothing Then Exit Sub
        If style Is Nothing Then Exit Sub

        If Not style.BackColor.Equals(Color.Empty) Then
            cellTarget.BackColor = style.BackColor
        End If

        If Not style.Border Is Nothing Then
            cellTarget.Border = style.Border
        End If

        If Not style.CellType Is Nothing Then
            cellTarget.CellType = style.CellType
        End If

        If Not style.Editor Is Nothing Then
            cellTarget.Editor = style.Editor
        End If

        If Not style.Font Is Nothing Then
            cellTarget.Font = style.Font
        End If

        If Not style.ForeColor.Equals(Color.Empty) Then
            cellTarget.ForeColor = style.ForeColor
        End If

        If Not style.Formatter Is Nothing Then
            cellTarget.Formatter = style.Formatter
        End If

        cellTarget.HorizontalAlignment = style.HorizontalAlignment

        cellTarget.Locked = style.Locked

        If Not style.Renderer Is Nothing Then
            cellTarget.Renderer = style.Renderer
        End If

        cellTarget.VerticalAlignment = style.VerticalAlignment
    End Sub

    ''' <summary>
    ''' Copies one hidden header cell into a grid cell. A non-empty StyleName replaces all
    ''' individual style properties; otherwise each is copied when set on the source. With
    ''' applyDefaults, colors still empty on both sides get SystemColors.Control and
    ''' SystemColors.ControlText. Spans, formula, note and tag are always copied.
    ''' </summary>
    Private Sub SetCellInfo(ByVal cellTarget As Cell, ByVal cellSource As Cell, ByVal applyDefaults As Boolean)
        If cellTarget Is Nothing Then Exit Sub
        If cellSource Is Nothing Then Exit Sub

        If cellSource.StyleName.Length <> 0 Then
            cellTarget.StyleName = cellSource.StyleName
        Else
            If Not cellSource.ParentStyleName.Length = 0 Then
                cellTarget.ParentStyleName = cellSource.ParentStyleName
            End If

            If Not cellSource.BackColor.Equals(Color.Empty) Then
                cellTarget.BackColor = cellSource.BackColor
            Else
                If applyDefaults Then
                    If cellTarget.BackColor.Equals(Color.Empty) = True Then
                        cellTarget.BackColor = SystemColors.Control
                    End If
                End If
            End If

            ' A border missing on both source and target becomes a lowered bevel, whether or not
            ' applyDefaults is set.
            If Not cellSource.Border Is Nothing Then
                cellTarget.Border = cellSource.Border
            ElseIf cellTarget.Border Is Nothing Then
                cellTarget.Border = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
            End If

            If Not cellSource.CellType Is Nothing Then
                cellTarget.CellType = cellSource.CellType
            End If

            If Not cellSource.Editor Is Nothing Then
                cellTarget.Editor = cellSource.Editor
            End If

            If Not cellSource.Font Is Nothing Then
                cellTarget.Font = cellSource.Font
            End If

            If Not cellSource.ForeColor.Equals(Color.Empty) Then
                cellTarget.ForeColor = cellSource.ForeColor
            Else
                If applyDefaults Then
                    If cellTarget.ForeColor.Equals(Color.Empty) = True Then
                        cellTarget.ForeColor = SystemColors.ControlText
                    End If
                End If
            End If

            If Not cellSource.Formatter Is Nothing Then
                cellTarget.Formatter = cellSource.Formatter
            End If

            ' With applyDefaults an alignment whose value is zero is not copied, so the target
            ' keeps the alignment SetBaseStyle took from the header default style.
            If Not (applyDefaults And cellSource.HorizontalAlignment = 0) Then
                cellTarget.HorizontalAlignment = cellSource.HorizontalAlignment
            End If

            cellTarget.Locked = cellSource.Locked

            If Not cellSource.Renderer Is Nothing Then
                cellTarget.Renderer = cellSource.Renderer
            End If

            If Not (applyDefaults And cellSource.VerticalAlignment = 0) Then
                cellTarget.VerticalAlignment = cellSource.VerticalAlignment
            End If
        End If

        cellTarget.ColumnSpan = cellSource.ColumnSpan

        cellTarget.Formula = cellSource.Formula

        cellTarget.Note = cellSource.Note

        cellTarget.RowSpan = cellSource.RowSpan

        cellTarget.Tag = cellSource.Tag

        ' '<Default>' stands for a cell without its own text. From the source it becomes Nothing,
        ' and an empty source shows it in the target when defaults apply.
        If cellSource.Text.Length <> 0 Then
            If cellSource.Text <> "<Default>" Then
                cellTarget.Text = cellSource.Text
            Else
                cellTarget.Text = Nothing
            End If
        ElseIf applyDefaults Then
            cellTarget.text = "<Default>"
        End If
    End Sub

    ''' <summary>
    ''' index1 and index2 are grid coordinates, and the header cell is found by adding the scroll
    ''' minimums. In row mode, grid cell (3, 0) with minimums 2 and 0 saves header cell (5, 0).
    ''' </summary>
    Private Sub SaveIndividualHeader(ByVal index1 As Integer, ByVal index2 As Integer)

        If isRow Then
            ' The grid cell at the passed indices is the header at the scroll minimums plus them.
            ApplyCellInfo(HiddenSpread.ActiveSheet.RowHeader.Cells(index1 + HeaderNumberSpinScroll.Minimum, index2 + IndexSpinScroll.Minimum), FpSpread1.ActiveSheet.Cells(index1, index2))
            ' The grid cell's column width becomes the width of the matching row-header column, so
            ' a size edit on one cell sets that whole header column.
            HiddenSpread.ActiveSheet.RowHeader.Columns(index2 + IndexSpinScroll.Minimum).Width = FpSpread1.ActiveSheet.Cells(index1, index2).Column.Width
        Else
            ApplyCellInfo(HiddenSpread.ActiveSheet.ColumnHeader.Cells(index1 + IndexSpinScroll.Minimum, index2 + HeaderNumberSpinScroll.Minimum), FpSpread1.ActiveSheet.Cells(index1, index2))
            HiddenSpread.ActiveSheet.ColumnHeader.Rows(index1 + IndexSpinScroll.Minimum).Height = FpSpread1.ActiveSheet.Cells(index1, index2).Row.Height
        End If
    End Sub


    'copy the hidden spread's sheet back to the original spread, then restore
    '	its selection policy and the original sheet names
    Private Sub SaveHeaderInfoToSelection()
        'save the changes to the spread
        spread.ActiveSheet.CopyFrom(HiddenSpread.ActiveSheet)
        ' Called on the target sheet right after the copy, as HeaderEditForm_Load does for the
        ' hidden sheet after copying in the other direction.
        CType(spread.ActiveSheet, SheetViewWrapper).ResetOverrides()
        spread.ActiveSheet.SelectionPolicy = Me.selPolicy
        ' Clearing IgnoreSheetChangedEvent lets the target spread handle sheet-changed events
        ' again.
        spread.IgnoreSheetChangedEvent = False

        'reset the original sheet names
        Dim i As Integer
        ' Names are written back by index, so this relies on the sheet count being the same as
        ' when the constructor captured them.
        For i = 0 To (spread.Sheets.Count - 1)
            spread.Sheets(i).SheetName = sheetNames(i)
        Next i
    End Sub

    'a style change in the grid marks the cell type to be copied when saving
    Private Sub CellStyleChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetStyleModelEventArgs)
        ' Only a ChangeAll event sets the cell-type flag, and nothing here clears it; ResetFlags
        ' does that after a save.
        If e.Type = FarPoint.Win.Spread.Model.SheetStyleModelEventType.ChangeAll Then setCellType = True
    End Sub

    ''' <summary>
    ''' Sets every copy flag to the given value. Callers pass False after each save so the next
    ''' header starts with nothing marked.
    ''' </summary>
    Private Sub ResetFlags(ByVal setting As Boolean)
        setParentStyleName = setting
        setStyleName = setting
        setBackColor = setting
        setBorder = setting
        setCellType = setting
        setColumnSpan = setting
        setEditor = setting
        setFont = setting
        setForeColor = setting
        setFormatter = setting
        setFormula = setting
        setHorizontalAlignment = setting
        setLocked = setting
        setNote = setting
        setRenderer = setting
        setRowSpan = setting
        setTag = setting
        setVerticalAlignment = setting
    End Sub

    ''' <summary>
    ''' Writes a grid cell's edits into a hidden header cell, copying only properties whose flags
    ''' are set. So display values filled in by SetCellInfo, such as the default colors or bevel
    ''' border, are not written back unless the user changed them.
    ''' </summary>
    Private Sub ApplyCellInfo(ByVal cellTarget As Cell, ByVal cellSource As Cell)

        If cellTarget Is Nothing Then Exit Sub
        If cellSource Is Nothing Then Exit Sub

        If setStyleName Then
            cellTarget.StyleName = cellSource.StyleName
        Else
            If setParentStyleName Then
                cellTarget.ParentStyleName = cellSource.ParentStyleName
            End If
            If setBackColor Then
                cellTarget.BackColor = cellSource.BackColor
            End If

            If setBorder Then
                cellTarget.Border = cellSource.Border
            End If

            If setCellType Then
                cellTarget.CellType = cellSource.CellType
            End If

            If setEditor Then
                cellTarget.Editor = cellSource.Editor
            End If

            If setFont Then
                cellTarget.Font = cellSource.Font
            End If

            If setForeColor Then
                cellTarget.ForeColor = cellSource.ForeColor
            End If

            If setFormatter Then
                cellTarget.Formatter = cellSource.Formatter
            End If

            If setHorizontalAlignment Then
                cellTarget.HorizontalAlignment = cellSource.HorizontalAlignment
            End If

            If setLocked Then
                cellTarget.Locked = cellSource.Locked
            End If

            If setRenderer Then
                cellTarget.Renderer = cellSource.Renderer
            End If

            If setVerticalAlignment Then
                cellTarget.VerticalAlignment = cellSource.VerticalAlignment
            End If
        End If

        If setColumnSpan Then
            cellTarget.ColumnSpan = cellSource.ColumnSpan
        End If

        If setFormula Then
            cellTarget.Formula = cellSource.Formula
        End If

        If setNote Then
            cellTarget.Note = cellSource.Note
        End If

        If setRowSpan Then
            cellTarget.RowSpan = cellSource.RowSpan
        End If

        If setTag Then
            cellTarget.Tag = cellSource.Tag
        End If

        ' Text is copied whatever the flags. Non-empty text goes over, '<Default>' clears the
        ' header text, and empty text leaves it unchanged.
        If cellSource.Text.Length <> 0 Then
            If cellSource.Text <> "<Default>" Then
                cellTarget.Text = cellSource.Text
            Else
                cellTarget.Text = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Non-numeric text makes CSng throw InvalidCastException, which shows a warning and reselects
    ''' the text. A value above IndexSpinScroll.Maximum is replaced by the maximum, which raises
    ''' this handler again with an in-range value.
    ''' </summary>
    Private Sub IndexTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndexTextBox.TextChanged
        Dim newVal As Single
        Try
            newVal = CSng(DirectCast(sender, TextBox).Text)

            'force value within range
            If newVal > IndexSpinScroll.Maximum Then
                IndexTextBox.Text = IndexSpinScroll.Maximum.ToString
            End If
        Catch icEx As InvalidCastException
            MessageBox.Show(rm.GetString("OnlyNumbersWarning"), rm.GetString("InvalidValueTitle"))
            DirectCast(sender, TextBox).SelectAll()
            DirectCast(sender, TextBox).Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Each property label maps to a flag that tells ApplyCellInfo what to copy on save.
    ''' Sub-properties such as Bold or Thickness arrive under their own labels, so they are matched
    ''' to the Font and Border flags.
    ''' </summary>
    Private Sub PropertyGrid1_PropertyValueChanged(ByVal s As System.Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropertyGrid1.PropertyValueChanged
        'these flags are flipped to allow offering a chance to save when changing headers or closing the header editor
        isDirty = True
        HeaderApplyBtn.Enabled = True

        'if the text is being set to "" then make it "<Default>" 
        If e.ChangedItem.Label = "Text" Then
            If e.ChangedItem.Value.ToString = "" Then
                FpSpread1.ActiveSheet.Cells(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex).Text = "<Default>"
            End If
        End If

        'StyleName and ParentStyleName are mutually exclusive
        If e.ChangedItem.Label = "ParentStyleName" Then
            setParentStyleName = True
            setStyleName = False
        ElseIf e.ChangedItem.Label = "StyleName" Then
            ' Setting StyleName leaves the other flags as they are, but while it is set
            ' ApplyCellInfo ignores the style ones.
            setStyleName = True
        ElseIf e.ChangedItem.Label = "BackColor" Then
            setBackColor = True
            setStyleName = False
        ElseIf e.ChangedItem.Label = "Border" Or
            e.ChangedItem.Label = "Bottom" Or e.ChangedItem.Label = "Top" Or
            e.ChangedItem.Label = "Left" Or e.ChangedItem.Label = "Right" Or
            e.ChangedItem.Label = "Highlight" Or e.ChangedItem.Label = "Shadow" Or
            e.ChangedItem.Label = "Thickness" Or e.ChangedItem.Label = "Type" Then
            setBorder = True
            setStyleName = False
        ElseIf e.ChangedItem.Label = "CellType" Then
            setCellType = True
            setStyleName = False
        ElseIf e.ChangedItem.Label = "ColumnSpan" Then
            setColumnSpan = True
            setStyleName = False
        ElseIf e.ChangedItem.Label = "Editor" Then
            setEditor = True
            setStyleName = False
        ElseIf e.ChangedItem.Label = "Font" Or e.ChangedItem.Label = "Bold" Or
            e.ChangedItem.Label = "Underline" Or e.ChangedItem.Label = "Italic" Or
            e.ChangedItem.Label = "Strikeout" Or e.ChangedItem.Label = "Name" Or
            e.ChangedItem.Label = "Size" Or e.ChangedItem.Label = "Unit" Then
            setFont = True
            setStyleName = False
        ElseIf e.ChangedItem.Label = "ForeColor" Then
            setForeColor = True
            setStyleName = False
        ElseIf e.ChangedItem.Label = "Formatter" Then
            setFormatter = True
            setStyleName = False
        ElseIf e.ChangedItem.Label = "Formula" Then
            ' Formula, Note, RowSpan and Tag are copied outside the StyleName branch of
            ' ApplyCellInfo, and these labels leave setStyleName unchanged.
            setFormula = True
        ElseIf e.ChangedItem.Label = "HorizontalAlignment" Then
            setHorizontalAlignment = True
            setStyleName = False
        ElseIf e.ChangedItem.Label = "Locked" Then
            setLocked = True
            setStyleName = False
        ElseIf e.ChangedItem.Label = "Note" Then
            setNote = True
        ElseIf e.ChangedItem.Label = "Renderer" Then
            setRenderer = True
            setStyleName = False
        ElseIf e.ChangedItem.Label = "RowSpan" Then
            setRowSpan = True
        ElseIf e.ChangedItem.Label = "Tag" Then
            setTag = True
        ElseIf e.ChangedItem.Label = "VerticalAlignment" Then
            setVerticalAlignment = True
            setStyleName = False
        End If
    End Sub

    ''' <summary>
    ''' Math.Abs turns a negative entry into its size, so '-20' gives 20. In row mode the value is a
    ''' row-header column width, in column mode a column-header row height.
    ''' </summary>
    Private Sub SizeTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SizeTextBox.TextChanged
        Try
            Dim newVal As Single
            newVal = CSng(DirectCast(sender, TextBox).Text)
            newVal = Math.Abs(newVal)

            If isRow = True Then
                FpSpread1.ActiveSheet.Cells(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex).Column.Width = newVal
            Else
                FpSpread1.ActiveSheet.Cells(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex).Row.Height = newVal
            End If
            isDirty = True
            HeaderApplyBtn.Enabled = True
        Catch icEx As InvalidCastException
            MessageBox.Show(rm.GetString("OnlyNumbersWarning"), rm.GetString("InvalidValueTitle"))
            DirectCast(sender, TextBox).SelectAll()
            DirectCast(sender, TextBox).Focus()
        End Try

    End Sub

    ''' <summary>
    ''' Saves the currently active cell, not the row and column passed in, through ApplyChanges
    ''' before showing the passed cell's size and properties.
    ''' </summary>
    Private Sub UpdateSelectedCell(ByVal row As Integer, ByVal column As Integer)
        If ApplyChanges(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex, False, isDirty) = False Then
            Exit Sub
        End If

        If isRow = True Then
            SizeTextBox.Text = FpSpread1.ActiveSheet.Cells(row, column).Column.Width.ToString
        Else
            SizeTextBox.Text = FpSpread1.ActiveSheet.Cells(row, column).Row.Height.ToString
        End If


        PropertyGrid1.SelectedObject = FpSpread1.ActiveSheet.Cells(row, column)
    End Sub

    ''' <summary>
    ''' The scroll values are then moved to the clicked cell, which runs their ValueChanged handlers
    ''' to update the labels and active cell. In column mode with a header minimum of 1, clicking
    ''' grid column 2 sets the header number to 3.
    ''' </summary>
    Private Sub FpSpread1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FpSpread1.CellClick

        UpdateSelectedCell(e.Row, e.Column)

        If isRow = True Then
            Me.HeaderNumberSpinScroll.Value = HeaderNumberSpinScroll.Minimum + e.Row
            Me.IndexSpinScroll.Value = Me.IndexSpinScroll.Minimum + e.Column
        Else
            Me.HeaderNumberSpinScroll.Value = Me.HeaderNumberSpinScroll.Minimum + e.Column
            Me.IndexSpinScroll.Value = Me.IndexSpinScroll.Minimum + e.Row
        End If
    End Sub

    ''' <summary>
    ''' Commits with a prompt while keeping the form open for more edits.
    ''' </summary>
    Private Sub HeaderApplyBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderApplyBtn.Click
        ApplyChanges(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex, True, True)
        HeaderApplyBtn.Enabled = False
    End Sub

    ''' <summary>
    ''' Up and Down step the header number by one, clamped to the scroll range, so Up at the maximum
    ''' leaves it unchanged.
    ''' </summary>
    Private Sub HeaderNumberSpin_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles HeaderNumberSpin.KeyDown
        If e.KeyCode = Keys.Up Then
            HeaderNumberSpinScroll.Value = Math.Min(HeaderNumberSpinScroll.Value + 1, HeaderNumberSpinScroll.Maximum)
        ElseIf e.KeyCode = Keys.Down Then
            HeaderNumberSpinScroll.Value = Math.Max(HeaderNumberSpinScroll.Value - 1, HeaderNumberSpinScroll.Minimum)
        End If
    End Sub

    ''' <summary>
    ''' Same stepping for the position within the header, clamped to IndexSpinScroll's range.
    ''' </summary>
    Private Sub IndexTextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles IndexTextBox.KeyDown
        If e.KeyCode = Keys.Up Then
            IndexSpinScroll.Value = Math.Min(IndexSpinScroll.Value + 1, IndexSpinScroll.Maximum)
        ElseIf e.KeyCode = Keys.Down Then
            IndexSpinScroll.Value = Math.Max(IndexSpinScroll.Value - 1, IndexSpinScroll.Minimum)
        End If
    End Sub

    ''' <summary>
    ''' Ending a cell edit marks the form dirty even if the text did not change. Empty text becomes
    ''' '&lt;Default&gt;' so the next save clears the header text.
    ''' </summary>
    Private Sub FpSpread1_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.EditModeOff
        'these flags are flipped to allow offering a chance to save when changing headers or closing the header editor
        isDirty = True
        HeaderApplyBtn.Enabled = True

        'if the text is being set to "" then make it "<Default>" 
        If FpSpread1.ActiveSheet.Cells(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex).Text = "" Then
            FpSpread1.ActiveSheet.Cells(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex).Text = "<Default>"
        End If
    End Sub

    ''' <summary>
    ''' F1 is marked handled and opens the header editor's help page.
    ''' </summary>
    Private Sub HeaderEditForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            e.Handled = True
            common.DisplayHelp(Me, "SDHeaderEditor.html")
        End If
    End Sub
#End Region


End Class
