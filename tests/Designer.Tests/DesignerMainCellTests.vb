Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Design
Imports Xunit

''' <summary>DesignerMain's edit, cell, format, row/column and header jobs.</summary>
Public Class DesignerMainCellTests
    ''' <summary>
    ''' Sides: gives a cell's border as four style names in Left, Top, Right, Bottom order, with
    ''' "None" for an unset side. It gives "none" when the border is not a ComplexBorder, which
    ''' includes no border at all. For example, the top-left cell of an outlined 2x2 block reads
    ''' "ThinLine ThinLine None None".
    ''' </summary>
    Private Shared Function Sides(ByVal c As Cell) As String
        Dim b = TryCast(c.Border, FarPoint.Win.ComplexBorder)
        If b Is Nothing Then Return "none"
        Return String.Join(" ", {b.Left, b.Top, b.Right, b.Bottom}.Select(Function(x) If(x Is Nothing, "None", x.Style.ToString())))
    End Function

    ''' <summary>
    ''' Range: gives the i-th selection range of the sheet as {Row, Column, RowCount, ColumnCount}.
    ''' Joining two calls lets one assertion check two ranges. A whole-sheet selection reads back as
    ''' -1 in all four places, as a later test asserts.
    ''' </summary>
    Private Shared Function Range(ByVal s As SheetView, ByVal i As Integer) As Integer()
        Dim r = s.GetSelection(i)
        Return {r.Row, r.Column, r.RowCount, r.ColumnCount}
    End Function

    ''' <summary>
    ''' Copy, paste, paste as link, cut and clear run on one sheet through the menus, the toolbar
    ''' and the context menu, and cell values are checked after each step.
    ''' </summary>
    <Fact> Public Sub CopyPasteCutAndClear()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            s.Cells(0, 0).Value = "a" : s.Cells(1, 0).Value = "b"
            ' The copied block is rows 0 to 1 of column 0, so the paste anchored at (0,2) fills
            ' (0,2) and (1,2).
            Mouse(w.SpreadWrapper1, 0, 0, 1, 0)
            Pick(w.menuEdit_Copy)
            Mouse(w.SpreadWrapper1, 0, 2)
            Pick(w.menuEdit_PasteData)
            Assert.Equal({"a", "b"}, {s.Cells(0, 2).Value, s.Cells(1, 2).Value})
            Mouse(w.SpreadWrapper1, 0, 3)
            ' Paste as link writes formulas that point back at the copied cells instead of values,
            ' so row 1 of the pasted column refers to A2 as an absolute reference.
            Pick(w.menuContext_PasteAsLink)
            Assert.Equal("$A$2", s.Cells(1, 3).Formula)
            Mouse(w.SpreadWrapper1, 0, 2, 1, 2)
            ' The cut takes the two-cell block in column 2. Pasting it with its top at (3,1) puts
            ' "b", its second row, at (4,1).
            Press(w.tbnCut)
            Assert.Null(s.Cells(0, 2).Value)
            Mouse(w.SpreadWrapper1, 3, 1)
            Press(w.tbnPaste)
            Assert.Equal("b", s.Cells(4, 1).Value)
            ' Right-clicking the header of row 4 selects the whole row, so Clear empties (4,1).
            ' Cell (0,0) keeps "a", which shows that Clear acts only on the selection.
            Mouse(w.SpreadWrapper1, 4, -1, button:=MouseButtons.Right)
            Pick(w.menuContext_Clear)
            Assert.Null(s.Cells(4, 1).Value)
            Assert.Equal("a", s.Cells(0, 0).Value)
        End Using
    End Sub

    ''' <summary>
    ''' Select All Cells asks first: No keeps the current selection and Yes selects the whole
    ''' extent. Select All Data and Select All Sheet ask nothing.
    ''' </summary>
    <Fact> Public Sub SelectAllCellsAsksFirstDataTakesTheDataCellsSheetTheSheet()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            ' Cell (3,2) holds the number zero, and it still counts as data in the Select All Data
            ' step below.
            s.Cells(0, 0).Value = "a" : s.Cells(3, 2).Value = 0
            Mouse(w.SpreadWrapper1, 5, 5)
            Dim seen As New List(Of String)
            Using Boxes(seen, DialogResult.No)
                Pick(w.menuEdit_SelectAllCells)
            End Using
            ' Declining leaves the single cell (5,5) as the only range.
            Assert.Equal({5, 5, 1, 1}, Range(s, 0))
            Using Boxes(seen, DialogResult.Yes)
                Pick(w.menuEdit_SelectAllCells)
            End Using
            ' Each of the two Select All Cells picks produced exactly one prompt.
            Assert.Equal(2, seen.Count)
            Assert.Equal({0, 0, s.RowCount, s.ColumnCount}, Range(s, 0))
            Pick(w.menuEdit_SelectAllData)
            ' Each data cell becomes its own 1x1 range, in row order: (0,0) first, then (3,2).
            Assert.Equal({0, 0, 1, 1, 3, 2, 1, 1}, Range(s, 0).Concat(Range(s, 1)).ToArray())
            Pick(w.menuEdit_SelectAllSheet)
            ' A whole-sheet selection reads back as -1 everywhere. The count of prompts is still
            ' 2, so neither Select All Data nor Select All Sheet asked anything.
            Assert.Equal({-1, -1, -1, -1}, Range(s, 0))
            Assert.Equal(2, seen.Count)
        End Using
    End Sub

    <Fact> Public Sub CutAndCopyWarnWhenMoreThanOneRangeIsSelected()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            s.Cells(0, 0).Value = "a" : s.Cells(3, 2).Value = "b"
            Mouse(w.SpreadWrapper1, 0, 0)
            ' With ctrl held, rows 3 to 4 of column 2 become a second range beside the first; the
            ' assertion on the next line confirms both ranges.
            Mouse(w.SpreadWrapper1, 3, 2, 4, 2, ctrl:=True)
            Assert.Equal({0, 0, 1, 1, 3, 2, 2, 1}, Range(s, 0).Concat(Range(s, 1)).ToArray())
            Dim seen As New List(Of String)
            Using Boxes(seen, DialogResult.OK)
                Pick(w.menuEdit_Copy)
                Pick(w.menuEdit_Cut)
            End Using
            ' Copy and Cut each show their own warning, in that order. The expected texts come
            ' from the shared resource manager, so the assertion follows any translation.
            Assert.Equal({common.rm.GetString("CopySelectionWarning"), common.rm.GetString("CutSelectionWarning")}, seen.ToArray())
            ' After the warnings, (0,0) still holds "a", while (3,2) ends up empty.
            Assert.Equal({"a", Nothing}, {s.Cells(0, 0).Value, s.Cells(3, 2).Value})
        End Using
    End Sub

    <Fact> Public Sub CurrencyOnAColumnThroughTheDialogThenClear()
        Using w As DesignerMain = Open(New DesignerMain())
            For Each b As ToolBarButton In w.tbCellType.Buttons
                ' Each button image must be fully opaque (alpha 255) at pixel (8,8). Separators
                ' carry no image and are skipped.
                If b.Style <> ToolBarButtonStyle.Separator Then Assert.Equal(255, CType(w.tbCellType.ImageList.Images(b.ImageIndex), Bitmap).GetPixel(8, 8).A)
            Next
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            Mouse(w.SpreadWrapper1, -1, 1, button:=MouseButtons.Right)
            ' The dialog is given 3 decimal places and then OK. Because a column header was
            ' selected, the currency type lands on column 1 itself rather than on single cells.
            Using Answer("CellTypeDlg", Sub(f) CType(f, CellTypeDlg).ct_cny_DecimalPlaces.Value = 3, "ct_OKButton")
                Pick(w.menuContext_Currency)
            End Using
            Assert.Equal(3, CType(s.Columns(1).CellType, CellType.CurrencyCellType).DecimalPlaces)
            Mouse(w.SpreadWrapper1, -1, 1, button:=MouseButtons.Right)
            Pick(w.menuContext_ClearCellType)
            ' After clearing, the Currency item still shows its check mark, while the column's
            ' cell type is gone.
            Assert.True(w.menuContext_Currency.Checked)
            Assert.Null(s.Columns(1).CellType)
        End Using
    End Sub

    <Fact> Public Sub TheDialogWritesRowsAndCellsWithTheirData()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            Mouse(w.SpreadWrapper1, 2, -1)
            ' OK with the dialog's defaults still gives the whole of row 2 a NumberCellType,
            ' because the row header was selected.
            Using Answer("CellTypeDlg", Sub(f) Exit Sub, "ct_OKButton")
                Press(w.tbnCellNumber)
            End Using
            Assert.IsType(Of CellType.NumberCellType)(s.Rows(2).CellType)
            ' The selection is cells (0,0) and (0,1) in row 0.
            Mouse(w.SpreadWrapper1, 0, 0, 0, 1)
            Using Answer("CellTypeDlg", Sub(f) CType(f, CellTypeDlg).ct_lbl_Caption.Text = "cap", "ct_OKButton")
                Pick(w.menu_Celltypes_Label)
            End Using
            ' A label's caption becomes the value of every selected cell, not only the active one.
            Assert.Equal({"cap", "cap"}, {s.Cells(0, 0).Value, s.Cells(0, 1).Value})
            ' Raising OnPopup runs the menu's update before it opens, and that update checks the
            ' item for the selection's cell type.
            Raise(w.menu_Celltypes, "OnPopup", EventArgs.Empty)
            Assert.True(w.menu_Celltypes_Label.Checked)
            ' Clear removes the cell type from the selected cells.
            Press(w.tbnCellClear)
            Assert.Null(s.Cells(0, 1).CellType)
        End Using
    End Sub

    <Fact> Public Sub BordersOutlineInsideAndNone()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            Mouse(w.SpreadWrapper1, 1, 1, 2, 2)
            ' preset builds a fresh answer for one BorderEditor. It selects the "Thin Line" style,
            ' clicks the named preset button, and then confirms with BorderOkBtn. Each Using
            ' disposes its answer once the command has run.
            Dim preset = Function(name As String) Answer("BorderEditor", Sub(f)
                                                                             Find(Of ListView)(f, "ListView_Style").FindItemWithText("Thin Line").Selected = True
                                                                             Find(Of Button)(f, name).PerformClick()
                                                                         End Sub, "BorderOkBtn")
            Using preset("Preset_Outline")
                Pick(w.menu_CellsBorders)
            End Using
            ' Outline on the block (1,1)-(2,2) sets only its outer edges. The top-left cell gets
            ' left and top, the top-right gets top and right, and the bottom-right gets right and
            ' bottom.
            Assert.Equal({"ThinLine ThinLine None None", "None ThinLine ThinLine None", "None None ThinLine ThinLine"}, {Sides(s.Cells(1, 1)), Sides(s.Cells(1, 2)), Sides(s.Cells(2, 2))})
            Using preset("Preset_Inside")
                Press(w.tbnBorder)
            End Using
            ' Inside adds the inner edges and keeps the outline, so the top-left cell now has all
            ' four sides.
            Assert.Equal("ThinLine ThinLine ThinLine ThinLine", Sides(s.Cells(1, 1)))
            Using preset("Preset_None")
                Press(w.tbnBorder)
            End Using
            ' None takes the border away completely: the cell reads "none", not four sides of
            ' None.
            Assert.Equal("none", Sides(s.Cells(1, 1)))
        End Using
    End Sub

    <Fact> Public Sub SpanAndLockTheSelection()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            Mouse(w.SpreadWrapper1, 1, 1)
            ' A single cell cannot span, so the Span button does not stay pushed.
            Press(w.tbnSpan)
            Assert.False(w.tbnSpan.Pushed)
            Mouse(w.SpreadWrapper1, 1, 1, 2, 2)
            Press(w.tbnSpan)
            ' Spanning the 2x2 block sets a span of 2 rows by 2 columns on its top-left cell.
            Assert.Equal({2, 2}, {s.Cells(1, 1).RowSpan, s.Cells(1, 1).ColumnSpan})
            ' The menu item toggles the span: a second span over the same block returns the anchor
            ' to a 1x1 span.
            Pick(w.menu_CellsSpan)
            Assert.Equal({1, 1}, {s.Cells(1, 1).RowSpan, s.Cells(1, 1).ColumnSpan})
            ' Lock reaches every selected cell, including (2,2) at the bottom-right of the block.
            Pick(w.menu_CellsLock)
            Assert.True(s.Cells(2, 2).Locked)
            ' With a column header selected, Lock sets the Locked flag of column 3 itself.
            Mouse(w.SpreadWrapper1, -1, 3)
            Press(w.tbnLock)
            Assert.True(s.Columns(3).Locked)
        End Using
    End Sub

    <Fact> Public Sub SpanAndLockRefuseSeveralRangesAndLeaveTheirButtonsUp()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            Mouse(w.SpreadWrapper1, 0, 0, 1, 1)
            ' The second range is added directly to the sheet, so the selection holds two ranges
            ' with no extra mouse step.
            s.AddSelection(3, 3, 1, 1)
            Dim seen As New List(Of String)
            Using Boxes(seen, DialogResult.OK)
                Press(w.tbnSpan)
                Pick(w.menu_CellsLock)
            End Using
            ' Span shows one message and Lock shows one, so there are two in all.
            Assert.Equal(2, seen.Count)
            ' Nothing was applied: (0,0) keeps a span of 1 and stays unlocked, and neither button
            ' is left pushed. CInt turns False into 0.
            Assert.Equal({1, 0, 0}, {s.Cells(0, 0).RowSpan, CInt(s.Cells(0, 0).Locked), CInt(w.tbnSpan.Pushed Or w.tbnLock.Pushed)})
        End Using
    End Sub

    <Fact> Public Sub FontColoursStyleAndAlignment()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            Mouse(w.SpreadWrapper1, 0, 0, 1, 1)
            ' The common font dialog is answered with a 14-point serif font, and the colour
            ' dialogs that follow are answered with red and then blue.
            Using AnswerCommon(Sub(d) d.Font = New Font(FontFamily.GenericSerif, 14))
                Press(w.tbnFont)
            End Using
            Using AnswerCommon(Sub(d) d.Color = Color.Red)
                Press(w.tbnBackColor)
            End Using
            Using AnswerCommon(Sub(d) d.Color = Color.Blue)
                Press(w.tbnForeColor)
            End Using
            ' Bold, Italic and Underline each switch on, and the second Italic switches italic off
            ' again, which leaves bold and underline.
            Press(w.tbnBold) : Press(w.tbnItalic) : Press(w.tbnUdrLine) : Press(w.tbnItalic)
            Dim f As Font = s.Cells(1, 1).Font
            ' In VB, CInt(True) is -1, so Math.Abs turns each True into 1 before the comparison.
            ' The expected values are size 14, bold 1, italic 0 and underline 1.
            Assert.Equal({14.0F, 1, 0, 1}, {f.Size, CInt(f.Bold), CInt(f.Italic), CInt(f.Underline)}.Select(Function(v) CSng(Math.Abs(v))).ToArray())
            Assert.Equal({Color.Red.ToArgb(), Color.Blue.ToArgb()}, {s.Cells(1, 1).BackColor.ToArgb(), s.Cells(1, 1).ForeColor.ToArgb()})
            ' Releasing bold clears it from every selected cell, also from one that lacks it.
            s.Cells(1, 1).Font = New Font(f, FontStyle.Regular)
            Press(w.tbnBold)
            Assert.Equal({False, False}, {s.Cells(0, 0).Font.Bold, s.Cells(1, 1).Font.Bold})
            ' The alignment buttons act as a group: pressing Right after Left gives Right and
            ' releases Left.
            Press(w.tbnLeft)
            Press(w.tbnRight)
            Assert.Equal(CellHorizontalAlignment.Right, s.Cells(1, 1).HorizontalAlignment)
            Assert.False(w.tbnLeft.Pushed)
            ' Pressing Right a second time releases it, and the cells fall back to General, not to
            ' Left.
            Press(w.tbnRight)
            Assert.Equal(CellHorizontalAlignment.General, s.Cells(0, 0).HorizontalAlignment)
            ' With column 2 selected by its header, Center sets the alignment of the column
            ' object.
            Mouse(w.SpreadWrapper1, -1, 2)
            Press(w.tbnCenter)
            Assert.Equal(CellHorizontalAlignment.Center, s.Columns(2).HorizontalAlignment)
        End Using
    End Sub

    <Fact> Public Sub RowsInsertDeleteHeightAndHide()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            s.Cells(2, 0).Value = "x"
            ' Row 1 is selected from its header, and 2 rows are inserted there, so "x" moves from
            ' row 2 to row 4.
            Mouse(w.SpreadWrapper1, 1, -1, button:=MouseButtons.Right)
            Using Answer("TextInput", Sub(f) CType(f, TextInput).TextInputInputBox.Text = "2", "TextInputOkBtn")
                Pick(w.menuContext_Insert)
            End Using
            Assert.Equal("x", s.Cells(4, 0).Value)
            Using Answer("TextInput", Sub(f) CType(f, TextInput).TextInputInputBox.Text = "1", "TextInputOkBtn")
                ' One row is deleted at row 1, so "x" moves back up to row 3.
                Pick(w.menuContext_Delete)
            End Using
            Assert.Equal("x", s.Cells(3, 0).Value)
            ' The row height dialog's value of 40 becomes the height of the selected row 1.
            Using Answer("RowHeightDlg", Sub(f) CType(f, RowHeightDlg).InputRowHeight.Text = "40", "RowHeightOK")
                Pick(w.menuContext_RowHeight)
            End Using
            Assert.Equal(40.0F, s.Rows(1).Height)
            ' Hide acts on the row that is still selected.
            Pick(w.menuContext_Hide)
            Assert.False(s.Rows(1).Visible)
        End Using
    End Sub

    <Fact> Public Sub ColumnsInsertDeleteWidthAndAutoFit()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            s.Cells(0, 3).Value = "x"
            s.Cells(0, 1).Value = "a text much wider than its column"
            ' Column 2 is selected, and 2 columns are inserted there, so "x" moves from column 3
            ' to column 5.
            Mouse(w.SpreadWrapper1, -1, 2)
            Using Answer("TextInput", Sub(f) CType(f, TextInput).TextInputInputBox.Text = "2", "TextInputOkBtn")
                Pick(w.menuFormat_ColumnsInsert)
            End Using
            Assert.Equal("x", s.Cells(0, 5).Value)
            Using Answer("TextInput", Sub(f) CType(f, TextInput).TextInputInputBox.Text = "3", "TextInputOkBtn")
                ' Three columns are deleted from column 2, which removes columns 2 to 4, so "x"
                ' moves from column 5 to column 2.
                Pick(w.menuFormat_ColumnsDelete)
            End Using
            Assert.Equal("x", s.Cells(0, 2).Value)
            ' Column width uses the same RowHeightDlg; the value 90 lands on the width of column
            ' 2.
            Using Answer("RowHeightDlg", Sub(f) CType(f, RowHeightDlg).InputRowHeight.Text = "90", "RowHeightOK")
                Pick(w.menuFormat_ColumnsWidth)
            End Using
            Assert.Equal(90.0F, s.Columns(2).Width)
            Mouse(w.SpreadWrapper1, -1, 1)
            ' Column 1 holds text wider than the column, so AutoFit must make it wider than
            ' before.
            Dim before As Single = s.Columns(1).Width
            Pick(w.menuFormat_ColumnsAutoFit)
            Assert.True(s.Columns(1).Width > before)
        End Using
    End Sub

    <Fact> Public Sub HiddenRowsAndColumnsAreUnhiddenOnlyWhereAsked()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            Dim changes As Integer = 0
            ' SheetChanged events are counted to show that the wrapper still reports changes after
            ' the rows are hidden.
            AddHandler w.SpreadWrapper1.SheetChanged, Sub() changes += 1
            Mouse(w.SpreadWrapper1, 0, 0)
            Pick(w.menuFormat_Cells) ' the Format menu seen with a cell selected and no row hidden
            For Each r As Integer In {1, 5}
                Mouse(w.SpreadWrapper1, r, -1)
                Pick(w.menuFormat_RowsHide)
            Next
            changes = 0
            s.Cells(0, 0).Value = "typed" ' sheet changes are reported again after the hiding
            Assert.True(changes > 0)
            ' Rows 0 to 2 are selected, so Unhide Selection shows row 1 again, while row 5 lies
            ' outside the selection and stays hidden.
            Mouse(w.SpreadWrapper1, 0, -1, 2, -1)
            Pick(w.menuFormat_RowsUnHideSelection)
            Assert.Equal({True, False}, {s.Rows(1).Visible, s.Rows(5).Visible})
            ' The specific row is entered as a 1-based number, so "6" shows row index 5.
            Using Answer("TextInput", Sub(f) CType(f, TextInput).TextInputInputBox.Text = "6", "TextInputOkBtn")
                Pick(w.menuFormat_RowsUnHideSpecific)
            End Using
            Assert.True(s.Rows(5).Visible)
            ' Columns 1 to 3 are hidden together.
            Mouse(w.SpreadWrapper1, -1, 1, -1, 3)
            Pick(w.menuFormat_ColumnsHide)
            Mouse(w.SpreadWrapper1, -1, 0)
            ' The column is given by its letter: "C" shows only index 2, while 1 and 3 stay
            ' hidden.
            Using Answer("TextInput", Sub(f) CType(f, TextInput).TextInputInputBox.Text = "C", "TextInputOkBtn")
                Pick(w.menuFormat_ColumnsUnHideSpecific)
            End Using
            Assert.Equal({False, True, False}, {s.Columns(1).Visible, s.Columns(2).Visible, s.Columns(3).Visible})
            Mouse(w.SpreadWrapper1, -1, 0, button:=MouseButtons.Right)
            ' Unhide All Hidden ignores the selected column 0 and shows every hidden column.
            Pick(w.menuContext_UnHideAllHidden)
            Assert.Equal({True, True, True}, {s.Columns(1).Visible, s.Columns(2).Visible, s.Columns(3).Visible})
        End Using
    End Sub

    <Fact> Public Sub HeadersThroughTheHeaderEditor()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            Mouse(w.SpreadWrapper1, -1, 2)
            ' Two answers are active at once: the header editor receives a text and a size of 30,
            ' and a message box is answered Yes.
            Using a = Answer("HeaderEditForm", Sub(f)
                                               CType(f, HeaderEditForm).FpSpread1.ActiveSheet.Cells(0, 0).Text = "Price"
                                               CType(f, HeaderEditForm).SizeTextBox.Text = "30"
                                           End Sub, "HeaderOKBtn"), b = AnswerMessageBox(DialogResult.Yes)
                Pick(w.menuFormat_ColumnsHeaders)
            End Using
            ' The first cell of the editor maps to the first selected column, 2, and the size of
            ' 30 becomes the height of the column header row.
            Assert.Equal("Price", s.ColumnHeader.Cells(0, 2).Text)
            Assert.Equal(30.0F, s.ColumnHeader.Rows(0).Height)
            ' Rows 3 to 4 are selected, so the first editor cell maps to the row header of row 3.
            Mouse(w.SpreadWrapper1, 3, -1, 4, -1)
            Using Answer("HeaderEditForm", Sub(f) CType(f, HeaderEditForm).FpSpread1.ActiveSheet.Cells(0, 0).Text = "Total", "HeaderOKBtn")
                Pick(w.menuContext_Headers)
            End Using
            Assert.Equal("Total", s.RowHeader.Cells(3, 0).Text)
        End Using
    End Sub


    <Fact> Public Sub AHeaderEditIsKeptWhenTheSpinnerMovesToTheNextHeader()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            Mouse(w.SpreadWrapper1, -1, 1, -1, 2)
            Dim seen As New List(Of String)
            ' In the property grid, header 1 gets "One". The spinner then moves to header 2, which
            ' gets "Two", before OK.
            Using a = Answer("HeaderEditForm", Sub(f)
                                                   Edit(CType(f, HeaderEditForm).PropertyGrid1, "Text", "One")
                                                   CType(f, HeaderEditForm).HeaderNumberSpinScroll.Value = 2
                                                   Edit(CType(f, HeaderEditForm).PropertyGrid1, "Text", "Two")
                                               End Sub, "HeaderOKBtn"), b = Boxes(seen, DialogResult.Yes)
                Pick(w.menuFormat_ColumnsHeaders)
            End Using
            ' Both headers are kept. Moving the spinner keeps header 1's edit, and Yes to the
            ' prompt applies the edit of header 2, the header still open.
            Assert.Equal({"One", "Two"}, {s.ColumnHeader.Cells(0, 1).Text, s.ColumnHeader.Cells(0, 2).Text})
            ' There is exactly one prompt, the apply-headers question.
            Assert.Equal({common.rm.GetString("ApplyHeadersPrompt")}, seen.ToArray())
            ' No to the prompt drops only the open header's edit; the header left earlier keeps its.
            Mouse(w.SpreadWrapper1, -1, 3, -1, 4)
            Using a = Answer("HeaderEditForm", Sub(f)
                                                   Edit(CType(f, HeaderEditForm).PropertyGrid1, "Text", "Three")
                                                   CType(f, HeaderEditForm).HeaderNumberSpinScroll.Value = 4
                                                   Edit(CType(f, HeaderEditForm).PropertyGrid1, "Text", "Four")
                                               End Sub, "HeaderOKBtn"), b = AnswerMessageBox(DialogResult.No)
                Pick(w.menuFormat_ColumnsHeaders)
            End Using
            ' Header 3 keeps "Three", the edit kept when the spinner moved. Header 4's edit was
            ' dropped by No, so its text is empty.
            Assert.Equal({"Three", ""}, {s.ColumnHeader.Cells(0, 3).Text, s.ColumnHeader.Cells(0, 4).Text})
        End Using
    End Sub

End Class
