Imports System.Reflection
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Design
Imports Xunit

''' <summary>DesignerMain's sheets, spread settings, freeze, sort, formula bar, property grid, help, status bar.</summary>
Public Class DesignerMainSheetTests
    ''' <summary>
    ''' Drives DesignerMain through its menus, toolbar buttons, property grid, formula bar and
    ''' status bar, and checks what each action does to the hosted FpSpread and its active sheet.
    ''' Each test opens a fresh form in a Using block so it is disposed at the end, then alternates
    ''' simulated input (clicks on cells or headers, menu picks, key presses) with assertions. A
    ''' dialog the form opens modally is answered by a callback registered around the pick that
    ''' opens it, so the registration must wrap that pick. The cboSelect index decides what the
    ''' property grid shows: 0 the spread, 1 the active sheet, 2 the selected cell.
    ''' </summary>
    Private Shared Sub MouseAt(ByVal spread As FpSpread, ByVal p As Point, Optional ByVal clicks As Integer = 1)
        ' Both handlers get the same argument object. clicks is 2 for the double click on a sheet
        ' tab that opens the rename box, and the wheel delta stays 0.
        Dim e As New MouseEventArgs(MouseButtons.Left, clicks, p.X, p.Y, 0)
        Raise(spread, "OnMouseDown", e)
        Raise(spread, "OnMouseUp", e)
        ' Pumps pending window messages so any work the down and up handlers queue is finished
        ' before the caller asserts.
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Reads rows 0 to 2 of column 0 as boxed values, the three cells the sort test fills;
    ''' Enumerable.Range(0, 3) yields 0, 1 and 2.
    ''' </summary>
    Private Shared Function Column0(ByVal s As SheetView) As Object()
        Return Enumerable.Range(0, 3).Select(Function(r) s.GetValue(r, 0)).ToArray()
    End Function

    ''' <summary>
    ''' Moves the property grid through all three cboSelect targets, checking that each edit lands
    ''' on the chosen object and that the grid's context Reset item undoes it.
    ''' </summary>
    <Fact> Public Sub PropertyGridShowsTheChosenItemEditsItRefusesABlankSheetNameAndResets()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim sw As FpSpread = w.SpreadWrapper1, g As PropertyGrid = w.propGrid
            ' Read by reflection as a non-public instance property. If it is renamed, GetProperty
            ' returns Nothing and GetValue on it throws here.
            Dim reset As MenuItem = CType(GetType(DesignerMain).GetProperty("PGContextReset", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(w), MenuItem)
            Mouse(sw, 1, 1)
            w.cboSelect.SelectedIndex = 0
            Assert.Same(sw, g.SelectedObject)
            Edit(g, "BackColor", Color.Red)
            Assert.Equal(Color.Red, sw.BackColor)
            ' Reset after the BackColor edit must take the red back off the control.
            reset.PerformClick()
            Assert.NotEqual(Color.Red, sw.BackColor)
            w.cboSelect.SelectedIndex = 1
            Assert.Same(sw.ActiveSheet, g.SelectedObject)
            Edit(g, "SheetName", "Data")
            ' The status pane shows the selection kind with the sheet name in brackets, so
            ' renaming to Data gives Sheet(Data).
            Assert.Equal({"Data", "Sheet(Data)"}, {sw.ActiveSheet.SheetName, w.sbpSelect.Text})
            ' A blank name is refused with a message box. Answering OK leaves the previous name,
            ' Data, in place.
            Using AnswerMessageBox(DialogResult.OK)
                Edit(g, "SheetName", "")
            End Using
            Assert.Equal("Data", sw.ActiveSheet.SheetName)
            ' Cell (1,1) is selected first so that index 2 hands exactly that cell to the grid.
            sw.ActiveSheet.AddSelection(1, 1, 1, 1)
            w.cboSelect.SelectedIndex = 2
            Assert.Equal({1, 1}, {CType(g.SelectedObject, Cell).Row.Index, CType(g.SelectedObject, Cell).Column.Index})
            Dim c As Cell = sw.ActiveSheet.Cells(1, 1)
            Edit(g, "Note", "n")
            Assert.Equal("n", c.Note)
            ' Each reset follows a single edit. The final assertion expects both the note and the
            ' colour back at their defaults: an empty string and Color.Empty.
            reset.PerformClick()
            Edit(g, "BackColor", Color.Red)
            Assert.Equal(Color.Red, c.BackColor)
            reset.PerformClick()
            Assert.True(c.BackColor.IsEmpty AndAlso c.Note = "")
        End Using
    End Sub

    ''' <summary>
    ''' Adds, activates, renames and deletes sheets, including deleting the last sheet and then
    ''' adding one to an empty spread.
    ''' </summary>
    <Fact> Public Sub SheetsAreAddedActivatedRenamedAndDeletedFromTheSheetMenuAndTabs()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim sw As FpSpread = w.SpreadWrapper1
            Pick(w.menuFormat_SheetAdd)
            Assert.Equal(2, sw.Sheets.Count)
            Assert.Equal(1, sw.ActiveSheetIndex)
            ' OnPopup is raised first so the Activate submenu holds one item per sheet; item 0
            ' then activates the first sheet.
            Raise(w.menuFormat_Sheet, "OnPopup", EventArgs.Empty)
            w.menuFormat_SheetActivate.MenuItems(0).PerformClick()
            Assert.Equal(0, sw.ActiveSheetIndex)
            Pick(w.menuFormat_SheetRename)
            w.RenameTextBox.Text = "Prices"
            ' Enter in the rename box commits its text to the sheet being renamed.
            Raise(w.RenameTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("Prices", sw.Sheets(0).SheetName)
            ' Moving 3 pixels into the second tab's rectangle puts the click inside the tab rather
            ' than on its edge.
            Dim tab As Point = sw.GetSheetTabRectangle(1).Location + New Size(3, 3)
            ' The single click activates sheet 1; the double click on the same tab then opens the
            ' rename box for it.
            MouseAt(sw, tab) : MouseAt(sw, tab, 2)
            w.RenameTextBox.Text = "Costs"
            Raise(w.RenameTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            ' An empty name is ignored on Enter, so both names stay as set above.
            Pick(w.menuFormat_SheetRename)
            w.RenameTextBox.Text = ""
            Raise(w.RenameTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal({"Prices", "Costs"}, {sw.Sheets(0).SheetName, sw.Sheets(1).SheetName})
            ' Delete asks for confirmation, and Yes removes the active sheet, leaving one.
            Using AnswerMessageBox(DialogResult.Yes)
                Pick(w.menuFormat_SheetDelete)
            End Using
            Assert.Equal(1, sw.Sheets.Count)
            ' The last sheet: No keeps it; Yes leaves the spread selected, and Add starts again.
            Using AnswerMessageBox(DialogResult.No)
                Pick(w.menuFormat_SheetDelete)
            End Using
            Assert.Equal(1, sw.Sheets.Count)
            Using AnswerMessageBox(DialogResult.Yes)
                Pick(w.menuFormat_SheetDelete)
            End Using
            ' With no sheets left, the selector falls back to index 0 (the spread) and Delete is
            ' disabled.
            Assert.Equal({0, 0}, {sw.Sheets.Count, w.cboSelect.SelectedIndex})
            Assert.False(w.menuFormat_SheetDelete.Enabled)
            ' Add on an empty spread creates sheet 0, activates it and gives it the
            ' SheetViewWrapper type.
            Pick(w.menuFormat_SheetAdd)
            Assert.Equal({1, 0}, {sw.Sheets.Count, sw.ActiveSheetIndex})
            Assert.IsType(Of FarPoint.SpreadWrapper.SheetViewWrapper)(sw.ActiveSheet)
        End Using
    End Sub

    ''' <summary>
    ''' Each dialog is answered inside its own WhenOpen callback, which changes one control and
    ''' presses OK. The sheet captured in s before any dialog opens must be the one that changes.
    ''' </summary>
    <Fact> Public Sub SheetSettingsPrintSettingsAndSkinApplyToTheActiveSheet()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            Using WhenOpen("SheetSettingsDlg", Sub(f)
                                                   CType(f, SheetSettingsDlg).sht_gen_RowCount.Value = 7
                                                   CType(f, SheetSettingsDlg).sht_btn_OK.PerformClick()
                                               End Sub)
                Pick(w.menuFormat_SheetSettings)
            End Using
            Assert.Equal(7, s.RowCount)
            Using WhenOpen("PrintOptionsDlg", Sub(f)
                                                  ' Inverting the current value guarantees a change
                                                  ' whatever the default ShowGrid is.
                                                  Find(Of CheckBox)(f, "prt_Out_ShowGrid").Checked = Not s.PrintInfo.ShowGrid
                                                  Find(Of Button)(f, "prt_OKButton").PerformClick()
                                              End Sub)
                ' grid is read inside the Using but before the pick, so it holds the value from
                ' before the dialog runs.
                Dim grid As Boolean = s.PrintInfo.ShowGrid
                Pick(w.menuFormat_SheetPrintOptions)
                Assert.NotEqual(grid, s.PrintInfo.ShowGrid)
            End Using
            Using WhenOpen("SheetSkinsForm", Sub(f)
                                                 f.Controls.OfType(Of ListBox)().First().SelectedItem = "Ocean"
                                                 f.AcceptButton.PerformClick()
                                             End Sub)
                Pick(w.menuFormat_SheetSkinDesigner)
            End Using
            ' The Ocean skin is expected to give the default style an AliceBlue back colour.
            Assert.Equal(Color.AliceBlue, s.DefaultStyle.BackColor)
        End Using
    End Sub

    <Fact> Public Sub SpreadSettingsApplyToTheControl()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim fill As Boolean = w.SpreadWrapper1.AllowDragFill
            ' Negating the current AllowDragFill makes the check independent of its default; the
            ' Never radio button must map to TabStripPolicy.Never.
            Using WhenOpen("SpreadOptionsDlg", Sub(f)
                                                   Find(Of CheckBox)(f, "spOpt_Gen_AllowDragFill").Checked = Not fill
                                                   Find(Of RadioButton)(f, "spOpt_Gen_TabStrip_Never").Checked = True
                                                   Find(Of Button)(f, "spOpt_OK").PerformClick()
                                               End Sub)
                Pick(w.menuFormat_SpreadOptions)
            End Using
            Assert.Equal(Not fill, w.SpreadWrapper1.AllowDragFill)
            Assert.Equal(TabStripPolicy.Never, w.SpreadWrapper1.TabStripPolicy)
        End Using
    End Sub

    <Fact> Public Sub FreezeFramesThroughTheClickedCellOrHeaderAndUnfreezes()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            ' Clicking row 2, column 1 and freezing gives 3 frozen rows and 2 frozen columns,
            ' because the freeze covers every row and column up to and including the clicked cell.
            Mouse(w.SpreadWrapper1, 2, 1)
            Pick(w.menuFormat_FrozenFrame)
            Assert.Equal({3, 2}, {s.FrozenRowCount, s.FrozenColumnCount})
            Pick(w.menuFormat_UnfrozenFrame)
            Assert.Equal({0, 0}, {s.FrozenRowCount, s.FrozenColumnCount})
            ' A header freezes or unfreezes its own axis only; the sheet offers neither.
            Mouse(w.SpreadWrapper1, -1, 2)
            Pick(w.menuFormat_FrozenFrame)
            ' Column header 2 froze 3 columns, and row header 1 now freezes 2 rows, so the two
            ' picks together give {2, 3}.
            Mouse(w.SpreadWrapper1, 1, -1)
            Pick(w.menuFormat_FrozenFrame)
            Assert.Equal({2, 3}, {s.FrozenRowCount, s.FrozenColumnCount})
            ' With the row header still the clicked target, unfreezing clears only the rows and
            ' keeps the 3 frozen columns.
            Pick(w.menuFormat_UnfrozenFrame)
            Assert.Equal({0, 3}, {s.FrozenRowCount, s.FrozenColumnCount})
            ' Index 1 puts the sheet itself in focus; OnPopup refreshes the Format menu's Enabled
            ' states, and neither freeze item may be offered.
            w.cboSelect.SelectedIndex = 1
            Raise(w.menuFormat, "OnPopup", EventArgs.Empty)
            Assert.False(w.menuFormat_FrozenFrame.Enabled OrElse w.menuFormat_UnfrozenFrame.Enabled)
        End Using
    End Sub

    <Fact> Public Sub SortDialogAndSortButtonsOrderTheSelectionOrEntireRows()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            ' Puts 3, 1 and 2 into rows 0 to 2 of column 0 and selects them as one 3 by 1 block.
            s.SetValue(0, 0, 3) : s.SetValue(1, 0, 1) : s.SetValue(2, 0, 2)
            s.ClearSelection() : s.AddSelection(0, 0, 3, 1)
            Press(w.tbnSortAsc)
            Assert.Equal(New Object() {1, 2, 3}, Column0(s))
            Press(w.tbnSortDec)
            Assert.Equal(New Object() {3, 2, 1}, Column0(s))
            Using WhenOpen("SortDlg", Sub(f)
                                          Dim d As SortDlg = CType(f, SortDlg)
                                          ' Key 1 ascending must turn the descending 3, 2, 1 back
                                          ' into 1, 2, 3.
                                          d.Key1.SelectedIndex = 1 : d.Key1Asc.Checked = True
                                          d.SortOK.PerformClick()
                                      End Sub)
                Pick(w.menuFormat_Sort)
            End Using
            Assert.Equal(New Object() {1, 2, 3}, Column0(s))
            ' A second selection range makes the sort button refuse with a message box. After OK
            ' the column is still 1, 2, 3.
            s.AddSelection(0, 1, 1, 1)
            Using AnswerMessageBox(DialogResult.OK)
                Press(w.tbnSortDec)
            End Using
            Assert.Equal(New Object() {1, 2, 3}, Column0(s))
            ' Clicking column header 0 makes the whole column the target, which the descending
            ' button then sorts to 3, 2, 1.
            Mouse(w.SpreadWrapper1, -1, 0)
            Press(w.tbnSortDec)
            Assert.Equal(New Object() {3, 2, 1}, Column0(s))
            ' Moving entire rows takes the next column along.
            s.SetValue(0, 1, "b") : s.SetValue(1, 1, "a")
            s.ClearSelection() : s.AddSelection(0, 0, 2, 1)
            Using WhenOpen("SortDlg", Sub(f)
                                          Dim d As SortDlg = CType(f, SortDlg)
                                          d.Key1.SelectedIndex = 1 : d.Key1Asc.Checked = True : d.MoveEntire.Checked = True
                                          d.SortOK.PerformClick()
                                      End Sub)
                Pick(w.menuFormat_Sort)
            End Using
            ' Ascending on column 0 swaps the rows holding 3 and 2. With MoveEntire set, b and a
            ' in column 1 move with them: before, the rows are (3,b) and (2,a); after, they are
            ' (2,a) and (3,b).
            Assert.Equal(New Object() {2, "a", 3, "b"}, {s.GetValue(0, 0), s.GetValue(0, 1), s.GetValue(1, 0), s.GetValue(1, 1)})
        End Using
    End Sub

    <Fact> Public Sub FormulaBarSetsACellOrAColumnCancelsAndTakesTheFormulaEditorsText()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            Mouse(w.SpreadWrapper1, 1, 1)
            ' The leading = marks a formula, which the sheet stores without the =.
            w.txtEdit.Text = "=SUM(A1:A2)"
            Raise(w.txtEdit, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("SUM(A1:A2)", s.Cells(1, 1).Formula)
            ' The editor's first text box is filled and accepted; tbnEdit then puts that text back
            ' in the bar with an = in front.
            Using WhenOpen("FormulaEditorUI", Sub(f)
                                                  f.Controls.OfType(Of TextBox)().First().Text = "A1*2"
                                                  f.AcceptButton.PerformClick()
                                              End Sub)
                Press(w.tbnEdit)
            End Using
            Assert.Equal("=A1*2", w.txtEdit.Text)
            ' tbnSet commits the bar's text to the clicked cell, replacing SUM(A1:A2).
            Press(w.tbnSet)
            Assert.Equal("A1*2", s.Cells(1, 1).Formula)
            ' Clicking the cell again reloads the bar from the cell's formula.
            Mouse(w.SpreadWrapper1, 1, 1)
            Assert.Equal("=A1*2", w.txtEdit.Text)
            ' Cancel empties both the bar and the cell's formula.
            Press(w.tbnCancel)
            Assert.Equal({"", ""}, {w.txtEdit.Text, s.Cells(1, 1).Formula})
            ' A whole column takes the formula; a whole sheet selection is left alone.
            Mouse(w.SpreadWrapper1, -1, 2)
            w.txtEdit.Text = "=1+1"
            Press(w.tbnSet)
            ' Row -1 and column -1 is the corner header, a whole-sheet selection. tbnSet must then
            ' leave column 3 (Nothing) and cell (0,0) (empty) without a formula.
            Mouse(w.SpreadWrapper1, -1, -1)
            w.txtEdit.Text = "=2"
            Press(w.tbnSet)
            Assert.Equal({"1+1", Nothing, ""}, {s.Columns(2).Formula, s.Columns(3).Formula, s.Cells(0, 0).Formula})
        End Using
    End Sub

    <Fact> Public Sub HelpAboutShowsAboutJpAndHelpReturns()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim shown As Boolean
            Using WhenOpen("AboutJp", Sub(f)
                                          ' The About box's caption must equal the AboutJp
                                          ' resource string; button1 closes it.
                                          shown = f.Text = common.rm.GetString("AboutJp")
                                          CType(f, AboutJp).button1.PerformClick()
                                      End Sub)
                Pick(w.menuHelp_About)
            End Using
            Assert.True(shown)
            ' No help viewer here: Mono's Help.ShowHelp says so in a message box, once per request.
            Dim told As Integer
            ' The menu and an F1 press on the form each run inside their own WhenOpen, so told
            ' rises once for each of the two requests.
            For Each ask As Action In {Sub() Pick(w.menuHelp_GetHelp), Sub() Raise(w, "OnKeyDown", New KeyEventArgs(Keys.F1))}
                Using WhenOpen("MessageBoxForm", Sub(f)
                                                     told += 1
                                                     f.DialogResult = DialogResult.OK
                                                 End Sub)
                    ask()
                End Using
            Next
            Assert.Equal(2, told)
        End Using
    End Sub

    <Fact> Public Sub StatusBarAndToolbarFollowTheClickedCell()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim s As SheetView = w.SpreadWrapper1.ActiveSheet
            ' Bold font and centred alignment on C2 should push tbnBold and tbnCenter when that
            ' cell is clicked.
            s.Cells(1, 2).Font = New Font(w.SpreadWrapper1.Font, FontStyle.Bold)
            s.Cells(1, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            Mouse(w.SpreadWrapper1, 1, 2)
            ' Row 1, column 2 is C2 in A1 style, while the range pane shows zero-based (row,col)
            ' pairs for both corners.
            Assert.Equal({"Cells", "Selection (1,2)(1,2)", "C2"}, {w.sbpSelect.Text, w.sbpRange.Text, w.lblCellPos.Text})
            Assert.Equal({True, False, True, False}, {w.tbnBold.Pushed, w.tbnItalic.Pushed, w.tbnCenter.Pushed, w.tbnLeft.Pushed})
            ' Cell (0,0) has default formatting, so both buttons pop back up.
            Mouse(w.SpreadWrapper1, 0, 0)
            Assert.Equal({False, False}, {w.tbnBold.Pushed, w.tbnCenter.Pushed})
            ' In R1C1 style, clicking row header 3 reads R4C1 in lblCellPos: the row is one-based,
            ' and column 1 stands in for the header's -1.
            s.ReferenceStyle = Model.ReferenceStyle.R1C1
            Mouse(w.SpreadWrapper1, -1, 2)
            Assert.Equal({"Column", "Selection (-1,2)(-1,2)"}, {w.sbpSelect.Text, w.sbpRange.Text})
            Mouse(w.SpreadWrapper1, 3, -1)
            Assert.Equal({"Row", "Selection (3,-1)(3,-1)", "R4C1"}, {w.sbpSelect.Text, w.sbpRange.Text, w.lblCellPos.Text})
            ' The corner header reports the sheet kind with the sheet's name, and the position
            ' R1C1.
            Mouse(w.SpreadWrapper1, -1, -1)
            Assert.Equal({"Sheet(" & s.SheetName & ")", "R1C1"}, {w.sbpSelect.Text, w.lblCellPos.Text})
        End Using
    End Sub
End Class
