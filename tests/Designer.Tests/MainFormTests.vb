Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Design
Imports Xunit

''' <summary>MainForm's jobs from its menus, toolbar and dialogs.</summary>
Public Class MainFormTests
    ''' <summary>
    ''' Drives MainForm, both on its own and hosted over a HostExample.HostForm spread, through its
    ''' file, edit, format, sheet, help and preference commands, and checks the resulting spread
    ''' state. dir is a new, uniquely named folder under the temp path, created when the class is
    ''' constructed; xUnit builds one instance per test, so each test writes its files into its own
    ''' folder. Modal dialogs and message boxes are answered by disposable hooks wrapped around the
    ''' pick that raises them, and Boxes records the message texts in the given list. Hosted tests
    ''' nest the designer inside the host's Using so the host outlives it.
    ''' </summary>
    Private ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "mf" & Guid.NewGuid().ToString("N"))).FullName

    <Fact> Public Sub SaveResetOpenRoundTripsTheLayout()
        Dim file = Path.Combine(dir, "a.xml")
        Using w As MainForm = Open(New MainForm())
            w.SpreadWrapper1.ActiveSheet.Cells(2, 1).Value = "kept"
            ' The file dialog opened by the save is answered with this path.
            Using AnswerFile(file)
                Pick(w.MenuFileSave)
            End Using
            ' Reset asks first; Yes clears the layout, so cell (2,1) is empty again.
            Using AnswerMessageBox(DialogResult.Yes)
                Press(w.tbReset)
            End Using
            Assert.Null(w.SpreadWrapper1.ActiveSheet.Cells(2, 1).Value)
            ' Open asks before replacing the current layout, then reads the same file back.
            Using a = AnswerMessageBox(DialogResult.Yes), b = AnswerFile(file)
                Pick(w.MenuFileOpen)
            End Using
            Assert.Equal("kept", w.SpreadWrapper1.ActiveSheet.Cells(2, 1).Value)
            ' Cancel in the save dialog writes nothing, though the opened file's name is filled in.
            w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "unsaved"
            Using WhenOpen("DialogForm", Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick())
                Pick(w.MenuFileSave)
            End Using
            ' A separate FpSpread opens the file directly to prove that the cancelled save never
            ' wrote "unsaved" to cell (0,0).
            Dim plain As New FpSpread()
            Assert.True(plain.Open(file))
            Assert.Null(plain.ActiveSheet.Cells(0, 0).Value)
            ' The .xls extension exercises saving and opening in a second format. The round trip
            ' is checked through the cell's Text.
            Dim xls = Path.Combine(dir, "a.xls")
            Using AnswerFile(xls)
                Press(w.tbSave)
            End Using
            ' Boxes with a throwaway list takes whatever message boxes the reset and open raise.
            Using a = Boxes(New List(Of String)), b = AnswerFile(xls)
                Pick(w.MenuFileReset)
                Press(w.tbOpen)
            End Using
            Assert.Equal("kept", w.SpreadWrapper1.ActiveSheet.Cells(2, 1).Text)
        End Using
    End Sub

    <Fact> Public Sub OpenTextThroughItsOptionsAndRefuseAFileThatIsNoLayout()
        Dim csv = Path.Combine(dir, "b.csv"), bad = Path.Combine(dir, "c.ss6")
        ' Two comma-separated lines split by a carriage return, so the second row's second field,
        ' y, is expected in cell (1,1).
        File.WriteAllText(csv, "1,x" & vbCr & "2,y")
        File.WriteAllText(bad, "not a layout")
        Using w As MainForm = Open(New MainForm())
            ' The text options dialog is accepted with no edits, since Nothing is passed for the
            ' edit step.
            Using a = Answer("TextOptionsDlg", Nothing, "TextOptionsOKBtn"), b = AnswerFile(csv)
                Pick(w.MenuFileOpen)
            End Using
            Assert.Equal("y", w.SpreadWrapper1.ActiveSheet.Cells(1, 1).Text)
            Dim seen As New List(Of String)
            ' Opening a file that is not a layout must show the load error and keep the text data
            ' already loaded.
            Using a = Boxes(seen), b = AnswerFile(bad)
                Pick(w.MenuFileOpen)
            End Using
            Assert.Equal("Unable to load external file.", seen.Last())
            Assert.Equal("y", w.SpreadWrapper1.ActiveSheet.Cells(1, 1).Text)
        End Using
    End Sub

    <Fact> Public Sub HostedApplyAllDataOnlyRevertAndApplyAndExit()
        Using host As HostExample.HostForm = Open(New HostExample.HostForm())
            ' Given host.Spread, the designer edits its own sheets, and the host is checked only
            ' after an Apply command.
            Using w As MainForm = Open(New MainForm(host.Spread))
                Dim sheet = w.SpreadWrapper1.ActiveSheet
                sheet.Cells(0, 0).Value = "all"
                sheet.Columns(0).Width = 150
                ' Apply All sends both data and layout, so the value and the column width 150 both
                ' reach the host.
                Pick(w.MenuFileApplyAll)
                Assert.Equal("all", host.Spread.ActiveSheet.Cells(0, 0).Value)
                Assert.Equal(150.0F, host.Spread.ActiveSheet.Columns(0).Width)
                sheet = w.SpreadWrapper1.ActiveSheet
                sheet.Cells(0, 0).Value = "data"
                sheet.Columns(0).Width = 40
                ' Apply Data sends only values: the host keeps width 150 although the designer's
                ' column is now 40.
                Pick(w.MenuFileApplyData)
                Assert.Equal("data", host.Spread.ActiveSheet.Cells(0, 0).Value)
                Assert.Equal(150.0F, host.Spread.ActiveSheet.Columns(0).Width)
                w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "dropped"
                ' Revert, confirmed with Yes, returns the designer to the host's state, so the
                ' last applied value, data, comes back.
                Using AnswerMessageBox(DialogResult.Yes)
                    Pick(w.MenuFileRevert)
                End Using
                Assert.Equal("data", w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value)
                w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "exit"
                ' Two added sheets plus the original make 3, and Apply and Exit copies all of them
                ' before hiding the form.
                Pick(w.MenuSheetsAdd)
                Pick(w.MenuSheetsAdd)
                Pick(w.MenuFileApplyExit)
                Assert.Equal(3, host.Spread.Sheets.Count)
                Assert.Equal("exit", host.Spread.Sheets(0).Cells(0, 0).Value)
                Assert.False(w.Visible)
            End Using
        End Using
    End Sub

    <Fact> Public Sub PreviewShowsACopyAndSplitBarsReachTheHostOnlyWhenChosen()
        Using host As HostExample.HostForm = Open(New HostExample.HostForm())
            Using w As MainForm = Open(New MainForm(host.Spread))
                w.SpreadWrapper1.ActiveSheet.Cells(1, 1).Value = "seen"
                Dim shown As Object = Nothing
                ' The preview dialog has its own spread; finding the unapplied value there shows
                ' that the designer's current content was carried into it.
                Using WhenOpen("PreviewDlg", Sub(f)
                                                 shown = CType(f, PreviewDlg).FpSpread1.ActiveSheet.Cells(1, 1).Value
                                                 f.Close()
                                             End Sub)
                    Pick(w.MenuFilePreview)
                End Using
                Assert.Equal("seen", shown)
                Assert.True(w.SpreadWrapper1.Visible)
                ' The preference persists across forms, as the last Using shows, so it is first
                ' forced off whatever state earlier runs left.
                If w.MenuPrefsApplySplits.Checked Then Pick(w.MenuPrefsApplySplits)
                ' AddViewport(0, -1) adds a second row viewport, a split the host should get only
                ' while the preference is on.
                w.SpreadWrapper1.AddViewport(0, -1)
                Pick(w.MenuFileApplyAll)
                ' With splits off, Apply All leaves the host with one row viewport.
                Assert.Equal(1, host.Spread.GetRowViewportCount())
                Pick(w.MenuPrefsApplySplits)
                Press(w.tbApply)
                ' With splits on, tbApply applies again and the host now has 2 row viewports.
                Assert.Equal(2, host.Spread.GetRowViewportCount())
                Pick(w.MenuFileExit)
            End Using
            Using w As MainForm = Open(New MainForm(host.Spread))
                Assert.True(w.MenuPrefsApplySplits.Checked)
            End Using
        End Using
    End Sub

    <Fact> Public Sub ExitPromptsToSaveStandAloneAndToApplyHosted()
        Dim saved = Path.Combine(dir, "exit.xml"), seen As New List(Of String)
        Using w As MainForm = Open(New MainForm())
            w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "unsaved"
            ' Cancel on the save prompt stops the exit, and the form stays visible.
            Using AnswerMessageBox(DialogResult.Cancel)
                Pick(w.MenuFileExit)
            End Using
            Assert.True(w.Visible)
            ' On the second exit, the prompt's text is recorded in seen and the save goes to
            ' saved.
            Using a = Boxes(seen), b = AnswerFile(saved)
                Pick(w.MenuFileExit)
            End Using
            Assert.True(File.Exists(saved))
        End Using
        ' The host's button opens a MainForm over its spread. The callback edits and exits it, and
        ' the exit prompt now asks to apply, not to save.
        Using host As HostExample.HostForm = Open(New HostExample.HostForm())
            Using a = Boxes(seen), b = WhenOpen("MainForm", Sub(f)
                                                                      CType(f, MainForm).SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "applied"
                                                                      Pick(CType(f, MainForm).MenuFileExit)
                                                                  End Sub)
                host.MainFormButton.PerformClick()
            End Using
            Assert.Equal("applied", host.Spread.ActiveSheet.Cells(0, 0).Value)
        End Using
        ' seen gathers one prompt from each half, in order: save from the stand-alone form, apply
        ' from the hosted one.
        Assert.Equal({"Would you like to save your modifications?", "Would you like to apply changes to the fpSpread control?"}, seen.ToArray())
    End Sub

    <Fact> Public Sub CutCopyPasteEachKindClearAndSelectAll()
        Using w As MainForm = Open(New MainForm())
            Dim sheet = w.SpreadWrapper1.ActiveSheet
            sheet.Cells(0, 0).Value = 5
            sheet.Cells(0, 0).BackColor = Color.Red
            sheet.Cells(0, 1).Formula = "A1*2"
            ' Selects cells (0,0) to (0,1), so the copy takes the 5, its red back colour and the
            ' formula A1*2 together.
            Mouse(w.SpreadWrapper1, 0, 0, 0, 1)
            Pick(w.MenuEditCopy)
            ' Clicks column 0 of the target row, then picks the given paste variant.
            Dim paste = Sub(row As Integer, item As MenuItem)
                            Mouse(w.SpreadWrapper1, row, 0)
                            Pick(item)
                        End Sub
            paste(2, w.MenuEditPasteAll)
            paste(3, w.MenuEditPasteData)
            paste(4, w.MenuEditPasteFormat)
            paste(5, w.MenuEditPasteFormulas)
            paste(6, w.MenuEditPasteAsLink)
            ' Rows 2 to 6 hold the paste kinds all, data, format, formulas and link. Format brings
            ' only the colour, so its text is empty; link shows 5 and gives column 1 the absolute
            ' reference $B$1.
            Assert.Equal({"5", "5", "", "5", "5"}, Enumerable.Range(2, 5).Select(Function(r) sheet.Cells(r, 0).Text).ToArray())
            Assert.Equal({Color.Red, Color.Empty, Color.Red, Color.Empty, Color.Empty}, Enumerable.Range(2, 5).Select(Function(r) sheet.Cells(r, 0).BackColor).ToArray())
            ' If(..., "") turns a Nothing formula into an empty string, so all five compare as
            ' strings.
            Assert.Equal({"A1*2", "", "", "A1*2", "$B$1"}, Enumerable.Range(2, 5).Select(Function(r) If(sheet.Cells(r, 1).Formula, "")).ToArray())
            Mouse(w.SpreadWrapper1, 0, 0)
            ' Cut then paste at row 8 moves the 5 and leaves the source cell empty.
            Pick(w.MenuEditCut)
            paste(8, w.MenuEditPasteAll)
            Assert.Null(sheet.Cells(0, 0).Value)
            Assert.Equal(5, sheet.Cells(8, 0).Value)
            ' Clearing rows 2 to 3 empties row 3, while row 5 lies outside the range and keeps its
            ' 5.
            Mouse(w.SpreadWrapper1, 2, 0, 3, 1)
            Pick(w.MenuEditClear)
            Assert.Null(sheet.Cells(3, 0).Value)
            Assert.Equal("5", sheet.Cells(5, 0).Text)
            ' Select All Sheet stores the whole sheet as -1 for the row, the column and both
            ' counts.
            Pick(w.MenuEditSelectAllSheet)
            Dim whole = sheet.GetSelection(0)
            Assert.Equal({-1, -1, -1, -1}, {whole.Row, whole.Column, whole.RowCount, whole.ColumnCount})
            ' Select All Cells asks first. No keeps the -1 selection; Yes replaces it with the 200
            ' by 26 block starting at row 0.
            Using AnswerMessageBox(DialogResult.No)
                Pick(w.MenuEditSelectAllCells)
            End Using
            Assert.Equal(-1, sheet.GetSelection(0).RowCount)
            Using AnswerMessageBox(DialogResult.Yes)
                Pick(w.MenuEditSelectAllCells)
            End Using
            Assert.Equal({0, 200, 26}, {sheet.GetSelection(0).Row, sheet.GetSelection(0).RowCount, sheet.GetSelection(0).ColumnCount})
            ' A zero is placed at (9,1) before Select All Data, whose result is checked as 4
            ' ranges, each starting on a cell with a value.
            sheet.Cells(9, 1).Value = 0
            Pick(w.MenuEditSelectAllData)
            Dim picked = Enumerable.Range(0, sheet.SelectionCount).Select(Function(i) sheet.GetSelection(i)).ToArray()
            Assert.Equal(4, picked.Length)
            Assert.All(picked, Sub(r) Assert.NotNull(sheet.Cells(r.Row, r.Column).Value))
        End Using
    End Sub

    <Fact> Public Sub SpreadOptionsAndSheetsAddActivateRenamePrintOptionsSkinDelete()
        Using w As MainForm = Open(New MainForm())
            Using Answer("SpreadOptionsDlg", Sub(f) Find(Of CheckBox)(f, "spOpt_Gen_AllowDragDrop").Checked = True, "spOpt_OK")
                Pick(w.MenuFormatSpreadOptions)
            End Using
            Assert.True(w.SpreadWrapper1.AllowDragDrop)
            Pick(w.MenuSheetsAdd)
            Assert.Equal(2, w.SpreadWrapper1.Sheets.Count)
            Assert.IsType(Of FarPoint.SpreadWrapper.SheetViewWrapper)(w.SpreadWrapper1.ActiveSheet)
            ' OnPopup fills the Activate submenu with one item per sheet; item 0 activates the
            ' first sheet.
            Raise(w.MenuSheetsActivateSheet, "OnPopup", EventArgs.Empty)
            w.MenuSheetsActivateSheet.MenuItems(0).PerformClick()
            Assert.Equal(0, w.SpreadWrapper1.ActiveSheetIndex)
            Pick(w.MenuSheetsRename)
            w.RenameTextBox.Text = "Costs"
            Raise(w.RenameTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Mouse(w.SpreadWrapper1, 0, 0)
            Assert.Equal("Costs", w.SpreadWrapper1.ActiveSheet.SheetName)
            ' The job name is typed, then prt_OKButton is pressed.
            Using Answer("PrintOptionsDlg", Sub(f) Find(Of TextBox)(f, "prt_Gen_JobName").Text = "job7", "prt_OKButton")
                Pick(w.MenuSheetsPrintOptions)
            End Using
            Assert.Equal("job7", w.SpreadWrapper1.ActiveSheet.PrintInfo.JobName)
            Using WhenOpen("SheetSkinsForm", Sub(f)
                                                 f.Controls.OfType(Of ListBox)().First().SelectedItem = "Ocean"
                                                 f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                             End Sub)
                Press(w.tbSkins)
            End Using
            Assert.Equal(Color.AliceBlue, w.SpreadWrapper1.ActiveSheet.DefaultStyle.BackColor)
            ' Deleting the active Costs sheet leaves only the sheet added earlier.
            Using AnswerMessageBox(DialogResult.Yes)
                Pick(w.MenuSheetsDelete)
            End Using
            Assert.Equal(1, w.SpreadWrapper1.Sheets.Count)
            Assert.NotEqual("Costs", w.SpreadWrapper1.ActiveSheet.SheetName)
        End Using
    End Sub

    <Fact> Public Sub RowsAndColumnsInsertDeleteSizeAutoFitAndHeaders()
        Using w As MainForm = Open(New MainForm())
            Dim sheet = w.SpreadWrapper1.ActiveSheet
            sheet.Cells(1, 0).Value = "r1"
            ' Selects row headers 1 to 2; inserting adds two rows there, pushing r1 from row 1
            ' down to row 3.
            Mouse(w.SpreadWrapper1, 1, -1, 2, -1)
            Pick(w.MenuFormatRowsInsert)
            Assert.Equal("r1", sheet.Cells(3, 0).Value)
            ' Delete removes the two selected rows, the inserted blanks, so r1 is back in row 1.
            Pick(w.MenuFormatRowsDelete)
            Assert.Equal("r1", sheet.Cells(1, 0).Value)
            ' The typed height applies to both selected rows.
            Using Answer("RowHeightDlg", Sub(f) Find(Of TextBox)(f, "InputRowHeight").Text = "33", "RowHeightOK")
                Pick(w.MenuFormatRowsHeight)
            End Using
            Assert.Equal({33.0F, 33.0F}, {sheet.Rows(1).Height, sheet.Rows(2).Height})
            ' later will hold a second hook, created inside the first callback, for the dialog
            ' coming back after a refused height; it is disposed after the Using ends.
            Dim stayed As Boolean, later As IDisposable = Nothing
            Using d = WhenOpen("RowHeightDlg", Sub(f)
                                                   ' A height of 99999999 is refused with a message
                                                   ' box, which b answers with OK. The dialog then
                                                   ' shows again, and Cancel there leaves the height at
                                                   ' 33.
                                                   Find(Of TextBox)(f, "InputRowHeight").Text = "99999999"
                                                   Find(Of Button)(f, "RowHeightOK").PerformClick()
                                                   later = WhenOpen("RowHeightDlg", Sub(g)
                                                                                        stayed = True
                                                                                        Find(Of Button)(g, "RowHeightCancel").PerformClick()
                                                                                    End Sub)
                                               End Sub), b = AnswerMessageBox(DialogResult.OK)
                Pick(w.MenuFormatRowsHeight)
            End Using
            later.Dispose()
            Assert.True(stayed, "a refused height keeps the dialog open")
            Assert.Equal(33.0F, sheet.Rows(1).Height)
            sheet.Cells(1, 0).Font = New Font(FontFamily.GenericSansSerif, 30)
            ' Auto fit sets row 1 to GetPreferredRowHeight, which the 30-point font raises above
            ' 33.
            Pick(w.MenuFormatRowsAutoFit)
            Assert.Equal(sheet.GetPreferredRowHeight(1), sheet.Rows(1).Height)
            Assert.True(sheet.Rows(1).Height > 33)
            ' With column header 2 selected, inserting then deleting a column leaves the columns
            ' as they were.
            Mouse(w.SpreadWrapper1, -1, 2)
            Pick(w.MenuFormatColumnsInsert)
            Pick(w.MenuFormatColumnsDelete)
            ' Column width uses the same RowHeightDlg form and controls as row height.
            Using Answer("RowHeightDlg", Sub(f) Find(Of TextBox)(f, "InputRowHeight").Text = "120", "RowHeightOK")
                Pick(w.MenuFormatColumnsWidth)
            End Using
            Assert.Equal(120.0F, sheet.Columns(2).Width)
            sheet.Cells(0, 2).Value = "x"
            Pick(w.MenuFormatColumnsAutoFit)
            Assert.Equal(sheet.GetPreferredColumnWidth(2), sheet.Columns(2).Width)
            ' The text set at (0,0) of the form's own spread is expected at header cell (0,2), the
            ' selected column, and the size 40 is expected as the header row's height.
            Using h = Answer("HeaderEditForm", Sub(f)
                                               CType(f, HeaderEditForm).FpSpread1.ActiveSheet.Cells(0, 0).Text = "Qty"
                                               Find(Of TextBox)(f, "SizeTextBox").Text = "40"
                                           End Sub, "HeaderOKBtn"), a = AnswerMessageBox(DialogResult.Yes)
                Pick(w.MenuFormatColumnsHeaders)
            End Using
            ' Read again after the header edit, which the assertions check on the sheet active
            ' now.
            sheet = w.SpreadWrapper1.ActiveSheet
            Assert.Equal("Qty", sheet.ColumnHeader.Cells(0, 2).Text)
            Assert.Equal(40.0F, sheet.ColumnHeader.Rows(0).Height)
        End Using
    End Sub

    <Fact> Public Sub HiddenRowsAndColumnsAreUnhiddenOnlyWhereAsked()
        Using w As MainForm = Open(New MainForm())
            Dim sheet = w.SpreadWrapper1.ActiveSheet
            Dim shown = Function() Enumerable.Range(0, 6).Select(Function(i) sheet.Rows(i).Visible).ToArray()
            ' Rows 1 to 2 are hidden and then row 4, leaving rows 0, 3 and 5 visible.
            Mouse(w.SpreadWrapper1, 1, -1, 2, -1)
            Pick(w.MenuFormatRowsHide)
            Mouse(w.SpreadWrapper1, 4, -1)
            Pick(w.MenuFormatRowsHide)
            ' The typed number is one-based: 2 unhides row index 1, while rows 2 and 4 stay
            ' hidden.
            Using Answer("TextInput", Sub(f) Find(Of TextBox)(f, "TextInputInputBox").Text = "2", "TextInputOkBtn")
                Pick(w.MenuRowsUnhideSpecific)
            End Using
            Assert.Equal({True, True, False, True, False, True}, shown())
            ' With rows 0 to 3 selected, Unhide Last shows the last hidden row inside the range,
            ' row 2. Row 4 lies outside it and stays hidden.
            Mouse(w.SpreadWrapper1, 0, -1, 3, -1)
            Pick(w.MenuRowsUnhideLast)
            Assert.Equal({True, True, True, True, False, True}, shown())
            Pick(w.MenuRowsUnhideAll)
            Assert.All(shown(), Sub(v) Assert.True(v))
            ' Hides columns 3 to 5. The letter E is column index 4 and the number 4 is index 3, so
            ' after both answers only column 5 stays hidden.
            Mouse(w.SpreadWrapper1, -1, 3, -1, 5)
            Pick(w.MenuFormatColumnsHide)
            For Each typed As String In {"E", "4"}
                Using Answer("TextInput", Sub(f) Find(Of TextBox)(f, "TextInputInputBox").Text = typed, "TextInputOkBtn")
                    Pick(w.MenuColumnsUnhideSpecific)
                End Using
            Next
            Assert.Equal({True, True, False}, {sheet.Columns(3).Visible, sheet.Columns(4).Visible, sheet.Columns(5).Visible})
            Pick(w.MenuColumnsUnhideAll)
            Assert.True(sheet.Columns(5).Visible)
        End Using
    End Sub

    <Fact> Public Sub ContextMenuActsOnTheRightClickedRowOrColumn()
        Using w As MainForm = Open(New MainForm())
            Dim sheet = w.SpreadWrapper1.ActiveSheet
            sheet.Cells(1, 1).Value = "b2"
            ' Right-clicks the given cell or header, then picks the context menu item.
            Dim context = Sub(r As Integer, c As Integer, item As MenuItem)
                              Mouse(w.SpreadWrapper1, r, c, button:=MouseButtons.Right)
                              Pick(item)
                          End Sub
            ' Inserting at row header 1 pushes b2 down to row 2; deleting at row header 0 then
            ' pulls it back to row 1.
            context(1, -1, w.ContextInsert)
            Assert.Equal("b2", sheet.Cells(2, 1).Value)
            context(0, -1, w.ContextDelete)
            Assert.Equal("b2", sheet.Cells(1, 1).Value)
            ' A column insert at header 1 moves b2 to column 2. Hide on column header 0 then hides
            ' only that column, not row 0.
            context(-1, 1, w.ContextInsert)
            Assert.Equal("b2", sheet.Cells(1, 2).Value)
            context(-1, 0, w.ContextHide)
            Assert.Equal({False, True}, {sheet.Columns(0).Visible, sheet.Rows(0).Visible})
            ' UnHide on header 1 is followed by Unhide All, after which column 0 is visible again.
            context(-1, 1, w.ContextUnHide)
            Pick(w.ContextUnhideAll)
            Assert.True(sheet.Columns(0).Visible)
        End Using
    End Sub

    <Fact> Public Sub SortFontColoursAlignmentAndSpan()
        Using w As MainForm = Open(New MainForm())
            Dim sheet = w.SpreadWrapper1.ActiveSheet
            ' CInt of an empty cell's Nothing is 0, so col always yields three integers.
            Dim col = Function() Enumerable.Range(0, 3).Select(Function(r) CInt(sheet.Cells(r, 0).Value)).ToArray()
            sheet.Cells(0, 0).Value = 3 : sheet.Cells(1, 0).Value = 1 : sheet.Cells(2, 0).Value = 2
            ' Selects the block of rows 0 to 2 and columns 0 to 1, which must enable the sort
            ' buttons.
            Mouse(w.SpreadWrapper1, 0, 0, 2, 1)
            Assert.True(w.tbSortAscending.Enabled)
            Press(w.tbSortDescending)
            Assert.Equal({3, 2, 1}, col())
            ' The dialog is accepted with its defaults, which sort the selection ascending back to
            ' 1, 2, 3.
            Using Answer("SortDlg", Nothing, "SortOK")
                Pick(w.MenuFormatSortDlg)
            End Using
            Assert.Equal({1, 2, 3}, col())
            Mouse(w.SpreadWrapper1, 1, 1)
            ' The common dialog's result is set before it closes; the 20-point font must land on
            ' cell (1,1).
            Using AnswerCommon(Sub(d) d.Font = New Font(FontFamily.GenericSerif, 20))
                Press(w.tbFont)
            End Using
            Assert.Equal(20.0F, sheet.Cells(1, 1).Font.Size)
            Using AnswerCommon(Sub(d) d.Color = Color.Green)
                Press(w.tbBackColor)
            End Using
            Using AnswerCommon(Sub(d) d.Color = Color.Blue)
                Press(w.tbForeColor)
            End Using
            Assert.Equal({Color.Green, Color.Blue}, {sheet.Cells(1, 1).BackColor, sheet.Cells(1, 1).ForeColor})
            Press(w.tbRight)
            Assert.Equal(CellHorizontalAlignment.Right, sheet.Cells(1, 1).HorizontalAlignment)
            ' The alignment buttons are exclusive: pressing Center unpushes Right.
            Press(w.tbCenter)
            Assert.Equal(CellHorizontalAlignment.Center, sheet.Cells(1, 1).HorizontalAlignment)
            Assert.False(w.tbRight.Pushed)
            Mouse(w.SpreadWrapper1, 0, 0, 1, 1)
            ' Span merges the 2 by 2 selection from (0,0); pressing it again removes the span, so
            ' RowSpan goes back to 1.
            Press(w.tbSpan)
            Assert.Equal({2, 2}, {sheet.Cells(0, 0).RowSpan, sheet.Cells(0, 0).ColumnSpan})
            Press(w.tbSpan)
            Assert.Equal(1, sheet.Cells(0, 0).RowSpan)
        End Using
    End Sub

    <Fact> Public Sub AboutPropertyGridSelectorEditResetAndHelpTopics()
        Using w As MainForm = Open(New MainForm())
            Dim about As String = Nothing
            Using WhenOpen("AboutDialog", Sub(f)
                                              about = f.Text
                                              f.Close()
                                          End Sub)
                Pick(w.MenuHelpAbout)
            End Using
            Assert.Equal("About Spread Designer for Windows Forms", about)
            w.SelectedObject.SelectedIndex = 1
            ' The commit event is raised by hand because setting SelectedIndex from code does not
            ' raise SelectionChangeCommitted.
            Raise(w.SelectedObject, "OnSelectionChangeCommitted", EventArgs.Empty)
            Assert.Same(w.SpreadWrapper1.ActiveSheet, w.propGrid.SelectedObject)
            Edit(w.propGrid, "RowCount", 7)
            Assert.Equal(7, w.SpreadWrapper1.ActiveSheet.RowCount)
            ' Reset returns RowCount to the sheet default of 200.
            w.PGContextReset.PerformClick()
            Assert.Equal(200, w.SpreadWrapper1.ActiveSheet.RowCount)
            Pick(w.MenuHelpFile)
            Dim seen As New List(Of String)
            Using Boxes(seen)
                ' Help from the grid must name the selected property, RowCount, in its topic; help
                ' from the spread names the SheetView topic.
                Raise(w.propGrid, "OnHelpRequested", New HelpEventArgs(Point.Empty))
                Raise(w.SpreadWrapper1, "OnHelpRequested", New HelpEventArgs(Point.Empty))
            End Using
            Assert.Equal(2, seen.Count)
            Assert.Contains("SpWin.chm::/FarPoint.Win.Spread~FarPoint.Win.Spread.SheetView~RowCount.html", seen(0))
            Assert.Contains("SpWin.chm::/FarPoint.Win.Spread~FarPoint.Win.Spread.SheetView.html", seen(1))
        End Using
    End Sub
End Class
