Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Design
Imports Xunit

''' <summary>DesignerMain's File and View menus.</summary>
Public Class DesignerMainFileTests
    ''' <summary>
    ''' Each test instance makes a new folder with a random name under the temp path, so the file
    ''' names the tests use cannot collide between runs.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    ''' <summary>Runs a menu item with a file chosen in its file dialog, answering its prompts with answer (Yes unless given); the prompts' texts.</summary>
    Private Shared Function WithFile(ByVal item As MenuItem, ByVal fileName As String, Optional ByVal answer As DialogResult = DialogResult.Yes) As List(Of String)
        ' seen collects the text of every message box shown while the item runs, and WithFile
        ' returns it.
        Dim seen As New List(Of String)
        Using c As IDisposable = AnswerFile(fileName), m As IDisposable = Boxes(seen, answer)
            Pick(item)
        End Using
        Return seen
    End Function

    ''' <summary>Types text into the active cell as a user does: a key starts the edit, the edit is committed.</summary>
    Private Shared Sub TypeIn(ByVal spread As FpSpread, ByVal text As String)
        ' The key press with the first character starts cell editing, and that puts the editor
        ' TextBox among the spread's controls. The whole text then replaces the editor's contents.
        ' text must not be empty, because text(0) is read.
        Raise(spread, "OnKeyPress", New KeyPressEventArgs(text(0)))
        spread.Controls.OfType(Of TextBox)().First().Text = text
        ' StopCellEditing commits the editor's text to the active cell, as leaving the cell would.
        spread.StopCellEditing()
    End Sub

    <Fact> Public Sub ResetAsksThenBlanksTheSheet()
        Using w As DesignerMain = Open(New DesignerMain())
            w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "kept"
            w.SpreadWrapper1.ActiveSheet.SheetName = "Mine"
            ' Answering No leaves the content and the sheet name as they were.
            Using AnswerMessageBox(DialogResult.No)
                Pick(w.menuFile_Reset)
            End Using
            Assert.Equal("kept", w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value)
            Using AnswerMessageBox(DialogResult.Yes)
                Press(w.tbnReset)
            End Using
            Assert.Null(w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value)
            ' Reset clears cells and also brings the default sheet name back.
            Assert.Equal("Sheet1", w.SpreadWrapper1.ActiveSheet.SheetName)
        End Using
    End Sub

    <Fact> Public Sub SaveAsXmlThenOpenBringsTheSheetBack()
        Dim file As String = Path.Combine(folder, "book.xml")
        Using w As DesignerMain = Open(New DesignerMain())
            w.SpreadWrapper1.ActiveSheet.Cells(1, 2).Value = "saved"
            WithFile(w.menuFile_SaveAs, file)
            ' A separate, plain FpSpread reads the file, which shows it is an ordinary Spread XML
            ' file.
            Dim plain As New FpSpread()
            Assert.True(plain.Open(file))
            Assert.Equal("saved", plain.ActiveSheet.Cells(1, 2).Value)
            w.SpreadWrapper1.ActiveSheet.Cells(1, 2).Value = "quick"
            ' Save needs no file dialog here; it writes again to the name chosen in Save As.
            Press(w.tbnSave)
            Assert.True(plain.Open(file))
            Assert.Equal("quick", plain.ActiveSheet.Cells(1, 2).Value)
            ' A name not ending in .xml asks first; No writes nothing.
            Dim txt As String = Path.Combine(folder, "notes.txt")
            ' The one prompt is the warning about the missing .xml extension.
            Assert.Equal({common.rm.GetString("SaveXMLNoExtension")}, WithFile(w.menuFile_SaveAs, txt, DialogResult.No).ToArray())
            Assert.False(IO.File.Exists(txt))
            Using AnswerMessageBox(DialogResult.Yes)
                Pick(w.menuFile_Reset)
            End Using
            ' The sheet was blanked first, so the "quick" seen next can only come from the file.
            WithFile(w.menuFile_Open, file)
            Assert.Equal("quick", w.SpreadWrapper1.ActiveSheet.Cells(1, 2).Value)
        End Using
    End Sub

    <Fact> Public Sub SaveAsXlsThenOpenIt()
        Dim file As String = Path.Combine(folder, "book.xls")
        Using w As DesignerMain = Open(New DesignerMain())
            w.SpreadWrapper1.ActiveSheet.Cells(0, 1).Value = "excel"
            WithFile(w.menuFile_SaveAs, file)
            ' The chosen .xls name produced a file that IsExcelFile recognises.
            Assert.True(w.SpreadWrapper1.IsExcelFile(file))
            Using AnswerMessageBox(DialogResult.Yes)
                Pick(w.menuFile_Reset)
            End Using
            WithFile(w.menuFile_Open, file)
            Assert.Equal("excel", w.SpreadWrapper1.ActiveSheet.Cells(0, 1).Value)
        End Using
    End Sub

    <Fact> Public Sub OpenCsvGoesThroughTextOptionsIntoTheActiveSheet()
        Dim file As String = Path.Combine(folder, "data.csv")
        ' A quoted field holds a comma, and the two rows are separated by a CR alone. The expected
        ' cells show "b,c" kept as one field.
        IO.File.WriteAllText(file, "a,""b,c""" & vbCr & "1,2")
        Using w As DesignerMain = Open(New DesignerMain())
            ' A second sheet is added so the test can show the CSV goes into the active sheet
            ' only. With two sheets, 1 - active is the other one.
            Pick(w.menuFormat_SheetAdd)
            Dim active As Integer = w.SpreadWrapper1.ActiveSheetIndex
            ' TextOptionsDlg is accepted with its defaults through its AcceptButton.
            Using WhenOpen("TextOptionsDlg", Sub(f) f.AcceptButton.PerformClick())
                WithFile(w.menuFile_Open, file)
            End Using
            Dim s As SheetView = w.SpreadWrapper1.Sheets(active)
            Assert.Equal({"a", "b,c", "1", "2"}, {s.Cells(0, 0).Text, s.Cells(0, 1).Text, s.Cells(1, 0).Text, s.Cells(1, 1).Text})
            Assert.Equal("", w.SpreadWrapper1.Sheets(1 - active).Cells(0, 0).Text)
        End Using
    End Sub

    <Fact> Public Sub OpenBadOrSs6FileFailsWithTheDesignersMessageAndABlankSheet()
        Dim bad As String = Path.Combine(folder, "bad.xml"), ss6 As String = Path.Combine(folder, "old.ss6")
        IO.File.WriteAllText(bad, "<Spread><unclosed>")
        ' A few bytes are written under the .ss6 extension.
        IO.File.WriteAllBytes(ss6, {1, 0, 2, 0, 3})
        Using w As DesignerMain = Open(New DesignerMain())
            For Each file As String In {bad, ss6}
                w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "before"
                ' The last prompt is the load error, and after it the sheet is blank, whatever the
                ' file was.
                Assert.Equal(common.rm.GetString("LoadFileErrorReset"), WithFile(w.menuFile_Open, file).Last())
                Assert.Null(w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value)
            Next
        End Using
    End Sub

    <Fact> Public Sub HostedApplyRaisesApplyingThenAppliedAndRevertReloads()
        ' Built with the host's spread, the designer runs hosted, which enables Apply, Revert and
        ' Apply and Exit.
        Using host As HostExample.HostForm = Open(New HostExample.HostForm()), w As DesignerMain = Open(New DesignerMain(host.Spread))
            Dim seen As New List(Of String)
            ' The handlers record the host's cell (0,0) at each event. It is empty at Applying and
            ' "all" at Applied, so Applying fires before the copy.
            AddHandler w.Applying, Sub() seen.Add("Applying " & host.Spread.ActiveSheet.Cells(0, 0).Text)
            AddHandler w.Applied, Sub() seen.Add("Applied " & host.Spread.ActiveSheet.Cells(0, 0).Text)
            TypeIn(w.SpreadWrapper1, "all")
            w.SpreadWrapper1.ActiveSheet.Columns(0).Width = 99
            Press(w.tbnApply)
            Assert.Equal({"Applying ", "Applied all"}, seen.ToArray())
            Assert.Equal(99, host.Spread.ActiveSheet.Columns(0).Width)
            ' Apply Data copies cell data but not layout: the width of 40 stays in the designer,
            ' and the host keeps 99.
            TypeIn(w.SpreadWrapper1, "data")
            w.SpreadWrapper1.ActiveSheet.Columns(0).Width = 40
            Pick(w.menuFile_ApplyData)
            Assert.Equal("data", host.Spread.ActiveSheet.Cells(0, 0).Text)
            Assert.Equal(99, host.Spread.ActiveSheet.Columns(0).Width)
            TypeIn(w.SpreadWrapper1, "dropped")
            ' Revert reloads from the host, which drops the typed "dropped" and shows "data"
            ' again.
            Using AnswerMessageBox(DialogResult.Yes)
                Pick(w.menuFile_Revert)
            End Using
            Assert.Equal("data", w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Text)
            TypeIn(w.SpreadWrapper1, "exit")
            ' Apply and Exit applies the text, sets DialogResult to OK, and hides the designer.
            Pick(w.menuFile_ApplyExit)
            Assert.Equal("exit", host.Spread.ActiveSheet.Cells(0, 0).Text)
            Assert.Equal(DialogResult.OK, w.DialogResult)
            Assert.False(w.Visible)
        End Using
    End Sub

    <Fact> Public Sub PreviewShowsACopyThatEditsDoNotReach()
        Using w As DesignerMain = Open(New DesignerMain())
            w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "shown"
            Dim shown As Object = Nothing
            ' The preview's spread starts with the designer's value. Typing into it leaves the
            ' designer's cell unchanged, so the preview holds a copy.
            Using WhenOpen("PreviewDlg", Sub(f)
                                             Dim copy As FpSpread = CType(f, PreviewDlg).FpSpread1
                                             shown = copy.ActiveSheet.Cells(0, 0).Value
                                             TypeIn(copy, "changed")
                                             f.Close()
                                         End Sub)
                Press(w.tbnPreview)
            End Using
            Assert.Equal("shown", shown)
            Assert.Equal("shown", w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value)
            ' The designer's own spread is visible again after the preview closes.
            Assert.True(w.SpreadWrapper1.Visible)
        End Using
    End Sub

    <Fact> Public Sub PrintPreviewShowsThePagesAndPrintEndsWithoutAPrinter()
        Using w As DesignerMain = Open(New DesignerMain())
            w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "page"
            ' Print preview opens a preview window, and the sheet's PrintInfo.Preview flag is
            ' False again afterwards.
            Press(w.tbnPrintPreview)
            Assert.NotNull(w.SpreadWrapper1.GetPrintPreview())
            Assert.False(w.SpreadWrapper1.ActiveSheet.PrintInfo.Preview)
            w.SpreadWrapper1.GetPrintPreview().Close()
            ' No printer here: Print tells so in a message box and the designer goes on.
            Dim seen As New List(Of String)
            ' Printing shows exactly one message box, answered OK, and leaves the Preview flag
            ' False.
            Using Boxes(seen, DialogResult.OK)
                Press(w.tbnPrint)
            End Using
            Assert.Single(seen)
            Assert.False(w.SpreadWrapper1.ActiveSheet.PrintInfo.Preview)
        End Using
    End Sub

    <Fact> Public Sub SaveSplitBarsDecidesWhetherApplyKeepsTheSplits()
        Using host As HostExample.HostForm = Open(New HostExample.HostForm()), w As DesignerMain = Open(New DesignerMain(host.Spread))
            ' The preference is made unchecked first, because its state may carry over from
            ' earlier windows.
            If w.menuFile_PrefApplySplits.Checked Then Pick(w.menuFile_PrefApplySplits)
            ' AddViewport(0, -1) splits the rows, which gives the designer two row viewports.
            w.SpreadWrapper1.AddViewport(0, -1)
            Pick(w.menuFile_ApplyAll)
            ' With the preference off, the host keeps its single row viewport.
            Assert.Equal(1, host.Spread.GetRowViewportCount())
            Pick(w.menuFile_PrefApplySplits)
            Pick(w.menuFile_ApplyAll)
            ' With the preference on, the split reaches the host.
            Assert.Equal(2, host.Spread.GetRowViewportCount())
        End Using
    End Sub

    <Fact> Public Sub ExitAsksToSaveStandAloneAndToApplyHosted()
        Dim file As String = Path.Combine(folder, "exit.xml")
        Using w As DesignerMain = Open(New DesignerMain())
            ' When the designer runs alone, Apply and Apply and Exit are disabled, and so is the
            ' preference to apply split bars.
            Assert.False(w.menuFile_ApplyExit.Enabled OrElse w.tbnApply.Enabled OrElse w.menuFile_PrefApplySplits.Enabled)
            TypeIn(w.SpreadWrapper1, "unsaved")
            Dim seen As New List(Of String)
            ' Cancel to the save prompt keeps the window open.
            Using Boxes(seen, DialogResult.Cancel)
                Pick(w.menuFile_Exit)
            End Using
            Assert.Equal({common.rm.GetString("SaveChangesPrompt")}, seen.ToArray())
            Assert.True(w.Visible)
            ' With a file chosen, the Yes answer saves before closing, and the saved file opens in
            ' a plain FpSpread.
            WithFile(w.menuFile_Exit, file)
            Assert.False(w.Visible)
            Assert.True(New FpSpread().Open(file))
        End Using
        Using host As HostExample.HostForm = Open(New HostExample.HostForm()), w As DesignerMain = Open(New DesignerMain(host.Spread))
            TypeIn(w.SpreadWrapper1, "applied")
            Dim seen As New List(Of String)
            ' The default answer lets the hosted exit ask its apply question, and the typed text
            ' reaches the host.
            Using Boxes(seen)
                Pick(w.menuFile_Exit)
            End Using
            Assert.Equal({common.rm.GetString("ApplyChangesPrompt")}, seen.ToArray())
            Assert.Equal("applied", host.Spread.ActiveSheet.Cells(0, 0).Text)
        End Using
    End Sub

    <Fact> Public Sub ViewMenuShowsAndHidesTheBarsAndTheNextWindowKeepsThem()
        Dim states As Boolean()
        Using w As DesignerMain = Open(New DesignerMain())
            Dim items As MenuItem() = {w.menuView_ToolbarsGeneral, w.menuView_ToolbarsFormatting, w.menuView_ToolbarsCelltypes, w.menuView_FormulaBar, w.menuView_StatusBar}
            Dim bars As Control() = {w.tbGeneral, w.tbFormat, w.tbCellType, w.pnlFormulaBar, w.statusBar1}
            ' Each item toggles its bar, and the item's check mark then matches the bar's
            ' visibility.
            For i As Integer = 0 To items.Length - 1
                Dim was As Boolean = bars(i).Visible
                Pick(items(i))
                Assert.NotEqual(was, bars(i).Visible)
                Assert.Equal(bars(i).Visible, items(i).Checked)
            Next
            states = bars.Select(Function(b) b.Visible).ToArray()
            ' Closing the window keeps the bar states, and the next DesignerMain starts with them.
            w.Close()
        End Using
        Using w As DesignerMain = Open(New DesignerMain())
            Assert.Equal(states, {w.tbGeneral.Visible, w.tbFormat.Visible, w.tbCellType.Visible, w.pnlFormulaBar.Visible, w.statusBar1.Visible})
            ' Every bar is switched back on so that later windows start with all bars showing.
            For Each item As MenuItem In {w.menuView_ToolbarsGeneral, w.menuView_ToolbarsFormatting, w.menuView_ToolbarsCelltypes, w.menuView_FormulaBar, w.menuView_StatusBar}
                If Not item.Checked Then Pick(item)
            Next
            w.Close()
        End Using
    End Sub

    <Fact> Public Sub ZoomSetsTheSheetsFactor()
        Using w As DesignerMain = Open(New DesignerMain())
            Using WhenOpen("ZoomDlg", Sub(f)
                                          Dim z As ZoomDlg = CType(f, ZoomDlg)
                                          ' Choosing the custom zoom and entering 150 percent
                                          ' gives the sheet a ZoomFactor of 1.5.
                                          z.rdoZoom.Checked = True
                                          z.numZoom.Value = 150
                                          z.btnOK.PerformClick()
                                      End Sub)
                Pick(w.menuView_Zoom)
            End Using
            Assert.Equal(1.5F, w.SpreadWrapper1.ActiveSheet.ZoomFactor)
        End Using
    End Sub
End Class
