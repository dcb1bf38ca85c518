Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Design
Imports Xunit

''' <summary>M1-M8: MainForm's jobs from its menus, toolbar and dialogs.</summary>
Public Class MainFormTests
    Private ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "mf" & Guid.NewGuid().ToString("N"))).FullName

    ''' <summary>Clicks a toolbar button as the ToolBar reports it.</summary>
    Private Shared Sub Press(ByVal w As MainForm, ByVal b As ToolBarButton)
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w.toolBar, {New ToolBarButtonClickEventArgs(b)})
    End Sub

    ''' <summary>Answers the next open or save file dialog with a file name.</summary>
    Private Shared Function AnswerFile(ByVal file As String) As IDisposable
        Return WhenOpen("DialogForm", Sub(f)
                                          Dim all = f.Controls.Cast(Of Control)()
                                          all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                          all.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                                      End Sub)
    End Function

    ''' <summary>Answers a dialog: sets it up, then clicks the named button.</summary>
    Private Shared Function Answer(ByVal formType As String, ByVal setup As Action(Of Form), ByVal ok As String) As IDisposable
        Return WhenOpen(formType, Sub(f)
                                      setup(f)
                                      Find(Of Button)(f, ok).PerformClick()
                                  End Sub)
    End Function

    ''' <summary>Answers every message box with Yes while in use, keeping their texts in seen.</summary>
    Private Shared Function AnswerBoxes(ByVal seen As List(Of String)) As IDisposable
        Dim t As New System.Windows.Forms.Timer() With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                                       seen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                       f.DialogResult = DialogResult.Yes
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Selects one block of the active sheet, its first cell active.</summary>
    Private Shared Sub Sel(ByVal w As MainForm, ByVal row As Integer, ByVal col As Integer, ByVal rows As Integer, ByVal cols As Integer)
        Dim sheet = w.SpreadWrapper1.ActiveSheet
        sheet.ClearSelection()
        sheet.SetActiveCell(Math.Max(row, 0), Math.Max(col, 0))
        sheet.AddSelection(row, col, rows, cols)
    End Sub

    ''' <summary>Calls a control's or menu item's protected On... method, as its event would.</summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    <Fact> Public Sub M1_SaveResetOpenRoundTripsTheLayout()
        Dim file = Path.Combine(dir, "a.xml")
        Using w As MainForm = Open(New MainForm())
            w.SpreadWrapper1.ActiveSheet.Cells(2, 1).Value = "kept"
            Using AnswerFile(file)
                w.MenuFileSave.PerformClick()
            End Using
            Using AnswerMessageBox(DialogResult.Yes)
                Press(w, w.tbReset)
            End Using
            Assert.Null(w.SpreadWrapper1.ActiveSheet.Cells(2, 1).Value)
            Using a = AnswerMessageBox(DialogResult.Yes), b = AnswerFile(file)
                w.MenuFileOpen.PerformClick()
            End Using
            Assert.Equal("kept", w.SpreadWrapper1.ActiveSheet.Cells(2, 1).Value)
        End Using
    End Sub

    <Fact> Public Sub M1_OpenTextThroughItsOptionsAndRefuseAFileThatIsNoLayout()
        Dim csv = Path.Combine(dir, "b.csv"), bad = Path.Combine(dir, "c.ss6")
        File.WriteAllText(csv, "1,x" & vbCr & "2,y")
        File.WriteAllText(bad, "not a layout")
        Using w As MainForm = Open(New MainForm())
            Using a = Answer("TextOptionsDlg", Sub(f) f.Text = "", "TextOptionsOKBtn"), b = AnswerFile(csv)
                w.MenuFileOpen.PerformClick()
            End Using
            Assert.Equal("y", w.SpreadWrapper1.ActiveSheet.Cells(1, 1).Text)
            Dim seen As New List(Of String)
            Using a = AnswerBoxes(seen), b = AnswerFile(bad)
                w.MenuFileOpen.PerformClick()
            End Using
            Assert.Equal("Unable to load external file.", seen.Last())
            Assert.Equal("y", w.SpreadWrapper1.ActiveSheet.Cells(1, 1).Text)
        End Using
    End Sub

    <Fact> Public Sub M2_HostedApplyAllDataOnlyRevertAndApplyAndExit()
        Using host As HostExample.HostForm = Open(New HostExample.HostForm())
            Using w As MainForm = Open(New MainForm(host.Spread))
                Dim sheet = w.SpreadWrapper1.ActiveSheet
                sheet.Cells(0, 0).Value = "all"
                sheet.Columns(0).Width = 150
                w.MenuFileApplyAll.PerformClick()
                Assert.Equal("all", host.Spread.ActiveSheet.Cells(0, 0).Value)
                Assert.Equal(150.0F, host.Spread.ActiveSheet.Columns(0).Width)
                sheet = w.SpreadWrapper1.ActiveSheet
                sheet.Cells(0, 0).Value = "data"
                sheet.Columns(0).Width = 40
                w.MenuFileApplyData.PerformClick()
                Assert.Equal("data", host.Spread.ActiveSheet.Cells(0, 0).Value)
                Assert.Equal(150.0F, host.Spread.ActiveSheet.Columns(0).Width)
                w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "dropped"
                Using AnswerMessageBox(DialogResult.Yes)
                    w.MenuFileRevert.PerformClick()
                End Using
                Assert.Equal("data", w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value)
                w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "exit"
                w.MenuFileApplyExit.PerformClick()
                Assert.Equal("exit", host.Spread.ActiveSheet.Cells(0, 0).Value)
                Assert.False(w.Visible)
            End Using
        End Using
    End Sub

    <Fact> Public Sub M3_PreviewShowsACopyAndSplitBarsReachTheHostOnlyWhenChosen()
        Using host As HostExample.HostForm = Open(New HostExample.HostForm())
            Using w As MainForm = Open(New MainForm(host.Spread))
                w.SpreadWrapper1.ActiveSheet.Cells(1, 1).Value = "seen"
                Dim shown As Object = Nothing
                Using WhenOpen("PreviewDlg", Sub(f)
                                                 shown = CType(f, PreviewDlg).FpSpread1.ActiveSheet.Cells(1, 1).Value
                                                 f.Close()
                                             End Sub)
                    w.MenuFilePreview.PerformClick()
                End Using
                Assert.Equal("seen", shown)
                Assert.True(w.SpreadWrapper1.Visible)
                If w.MenuPrefsApplySplits.Checked Then w.MenuPrefsApplySplits.PerformClick()
                w.SpreadWrapper1.AddViewport(0, -1)
                w.MenuFileApplyAll.PerformClick()
                Assert.Equal(1, host.Spread.GetRowViewportCount())
                w.MenuPrefsApplySplits.PerformClick()
                Press(w, w.tbApply)
                Assert.Equal(2, host.Spread.GetRowViewportCount())
            End Using
        End Using
    End Sub

    <Fact> Public Sub M3_ExitPromptsToSaveStandAloneAndToApplyHosted()
        Dim saved = Path.Combine(dir, "exit.xml"), seen As New List(Of String)
        Using w As MainForm = Open(New MainForm())
            w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "unsaved"
            Using a = AnswerBoxes(seen), b = AnswerFile(saved)
                w.MenuFileExit.PerformClick()
            End Using
            Assert.True(File.Exists(saved))
        End Using
        Using host As HostExample.HostForm = Open(New HostExample.HostForm())
            Using a = AnswerBoxes(seen), b = WhenOpen("MainForm", Sub(f)
                                                                      CType(f, MainForm).SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "applied"
                                                                      CType(f, MainForm).MenuFileExit.PerformClick()
                                                                  End Sub)
                host.MainFormButton.PerformClick()
            End Using
            Assert.Equal("applied", host.Spread.ActiveSheet.Cells(0, 0).Value)
        End Using
        Assert.Equal({"Would you like to save your modifications?", "Would you like to apply changes to the fpSpread control?"}, seen.ToArray())
    End Sub

    <Fact> Public Sub M4_CutCopyPasteEachKindClearAndSelectAll()
        Using w As MainForm = Open(New MainForm())
            Dim sheet = w.SpreadWrapper1.ActiveSheet
            sheet.Cells(0, 0).Value = 5
            sheet.Cells(0, 0).BackColor = Color.Red
            sheet.Cells(0, 1).Formula = "A1*2"
            Sel(w, 0, 0, 1, 2)
            w.MenuEditCopy.PerformClick()
            Dim paste = Sub(row As Integer, item As MenuItem)
                            Sel(w, row, 0, 1, 1)
                            item.PerformClick()
                        End Sub
            paste(2, w.MenuEditPasteAll)
            paste(3, w.MenuEditPasteData)
            paste(4, w.MenuEditPasteFormat)
            paste(5, w.MenuEditPasteFormulas)
            paste(6, w.MenuEditPasteAsLink)
            Assert.Equal({"5", "5", "", "5", "5"}, Enumerable.Range(2, 5).Select(Function(r) sheet.Cells(r, 0).Text).ToArray())
            Assert.Equal({Color.Red, Color.Empty, Color.Red, Color.Empty, Color.Empty}, Enumerable.Range(2, 5).Select(Function(r) sheet.Cells(r, 0).BackColor).ToArray())
            Assert.Equal({"A1*2", "", "", "A1*2", "$B$1"}, Enumerable.Range(2, 5).Select(Function(r) If(sheet.Cells(r, 1).Formula, "")).ToArray())
            Sel(w, 0, 0, 1, 1)
            w.MenuEditCut.PerformClick()
            paste(8, w.MenuEditPasteAll)
            Assert.Null(sheet.Cells(0, 0).Value)
            Assert.Equal(5, sheet.Cells(8, 0).Value)
            Sel(w, 2, 0, 2, 2)
            w.MenuEditClear.PerformClick()
            Assert.Null(sheet.Cells(3, 0).Value)
            Assert.Equal("5", sheet.Cells(5, 0).Text)
            w.MenuEditSelectAllSheet.PerformClick()
            Dim whole = sheet.GetSelection(0)
            Assert.Equal({-1, -1, -1, -1}, {whole.Row, whole.Column, whole.RowCount, whole.ColumnCount})
            w.MenuEditSelectAllData.PerformClick()
            Dim picked = Enumerable.Range(0, sheet.SelectionCount).Select(Function(i) sheet.GetSelection(i)).ToArray()
            Assert.Equal(3, picked.Length)
            Assert.All(picked, Sub(r) Assert.NotNull(sheet.Cells(r.Row, r.Column).Value))
        End Using
    End Sub

    <Fact> Public Sub M5_SpreadOptionsAndSheetsAddActivateRenamePrintOptionsSkinDelete()
        Using w As MainForm = Open(New MainForm())
            Using Answer("SpreadOptionsDlg", Sub(f) Find(Of CheckBox)(f, "spOpt_Gen_AllowDragDrop").Checked = True, "spOpt_OK")
                w.MenuFormatSpreadOptions.PerformClick()
            End Using
            Assert.True(w.SpreadWrapper1.AllowDragDrop)
            w.MenuSheetsAdd.PerformClick()
            Assert.Equal(2, w.SpreadWrapper1.Sheets.Count)
            Assert.IsType(Of FarPoint.SpreadWrapper.SheetViewWrapper)(w.SpreadWrapper1.ActiveSheet)
            Raise(w.MenuSheetsActivateSheet, "OnPopup", EventArgs.Empty)
            w.MenuSheetsActivateSheet.MenuItems(0).PerformClick()
            Assert.Equal(0, w.SpreadWrapper1.ActiveSheetIndex)
            w.MenuSheetsRename.PerformClick()
            w.RenameTextBox.Text = "Costs"
            Raise(w.RenameTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("Costs", w.SpreadWrapper1.ActiveSheet.SheetName)
            Using Answer("PrintOptionsDlg", Sub(f) Find(Of TextBox)(f, "prt_Gen_JobName").Text = "job7", "prt_OKButton")
                w.MenuSheetsPrintOptions.PerformClick()
            End Using
            Assert.Equal("job7", w.SpreadWrapper1.ActiveSheet.PrintInfo.JobName)
            Using WhenOpen("SheetSkinsForm", Sub(f)
                                                 f.Controls.OfType(Of ListBox)().First().SelectedItem = "Ocean"
                                                 f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                             End Sub)
                Press(w, w.tbSkins)
            End Using
            Assert.Equal(Color.AliceBlue, w.SpreadWrapper1.ActiveSheet.DefaultStyle.BackColor)
            Using AnswerMessageBox(DialogResult.Yes)
                w.MenuSheetsDelete.PerformClick()
            End Using
            Assert.Equal(1, w.SpreadWrapper1.Sheets.Count)
            Assert.NotEqual("Costs", w.SpreadWrapper1.ActiveSheet.SheetName)
        End Using
    End Sub
End Class
