Imports System.IO
Imports FarPoint.SpreadWrapper
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Design
Imports Xunit

''' <summary>The control library (002) as MainForm joins it.</summary>
Public Class WrapperTests
    <Fact> Public Sub BehaviourSettingsStayApartUntilApplied()
        Using host As HostExample.HostForm = Open(New HostExample.HostForm())
            ' The host's values differ from the designer's defaults, so the copied settings can be
            ' told apart from the control's own.
            host.Spread.AllowDragDrop = True
            host.Spread.TabStripPolicy = TabStripPolicy.Never
            Using w As MainForm = Open(New MainForm(host.Spread))
                ' sw and base are the same object; the wrapper's properties report the host's
                ' values, while through FpSpread the control keeps its own (False, Always).
                Dim sw As SpreadWrapper = w.SpreadWrapper1, base As FpSpread = sw
                Assert.Equal({True, False}, {sw.AllowDragDrop, base.AllowDragDrop})
                Assert.Equal({TabStripPolicy.Never, TabStripPolicy.Always}, {sw.TabStripPolicy, base.TabStripPolicy})
                sw.AllowDragDrop = False
                sw.TabStripPolicy = TabStripPolicy.AsNeeded
                ' Apply All writes the wrapper's values back to the host, and base stays Always,
                ' so the designer's own tab strip is not changed.
                Pick(w.MenuFileApplyAll)
                Assert.False(host.Spread.AllowDragDrop)
                Assert.Equal({TabStripPolicy.AsNeeded, TabStripPolicy.Always}, {host.Spread.TabStripPolicy, base.TabStripPolicy})
            End Using
        End Using
    End Sub

    <Fact> Public Sub RaisesSheetChangedAndActiveCellChanged()
        Using w As MainForm = Open(New MainForm())
            Dim seen As New List(Of String)
            AddHandler w.SpreadWrapper1.SheetChanged, Sub() seen.Add("sheet")
            AddHandler w.SpreadWrapper1.ActiveCellChanged, Sub() seen.Add("cell")
            ' A value change and an active-cell move are made; Distinct and sorting make the check
            ' ignore how often and in what order each event fires.
            w.SpreadWrapper1.ActiveSheet.Cells(3, 3).Value = 1
            w.SpreadWrapper1.ActiveSheet.SetActiveCell(2, 2)
            Assert.Equal({"cell", "sheet"}, seen.Distinct().OrderBy(Function(x) x).ToArray())
        End Using
    End Sub

    <Fact> Public Sub TheHostsSheetIsCopiedWithItsOwnHeaderAndSelectionSettings()
        Using host As HostExample.HostForm = Open(New HostExample.HostForm())
            Dim hs = host.Spread.ActiveSheet
            hs.Cells(1, 1).Value = "copied"
            hs.Columns(1).Width = 99
            hs.ColumnHeaderVisible = False
            hs.OperationMode = OperationMode.RowMode
            ' The host's row-header flag is cleared, so the check below can show it survives the
            ' copy and the later apply.
            hs.RowHeader.Columns(-1).Resizable = False
            ' The temporary file holds text that is not a layout, so opening it is expected to be
            ' refused.
            Dim bad = Path.Combine(Path.GetTempPath(), "wrapper" & Guid.NewGuid().ToString("N") & ".ss6")
            File.WriteAllText(bad, "not a layout")
            Using w As MainForm = Open(New MainForm(host.Spread))
                Dim sheet = Assert.IsType(Of SheetViewWrapper)(w.SpreadWrapper1.ActiveSheet)
                Assert.Equal({"copied", 99.0F}, {sheet.Cells(1, 1).Value, sheet.Columns(1).Width})
                ' Through the wrapper the sheet shows the host's header and mode settings, while
                ' the SheetView underneath keeps the designer's (header shown, Normal mode).
                Assert.Equal({False, True}, {sheet.ColumnHeaderVisible, CType(sheet, SheetView).ColumnHeaderVisible})
                Assert.Equal({OperationMode.RowMode, OperationMode.Normal}, {sheet.OperationMode, CType(sheet, SheetView).OperationMode})
                ' The designer's headers are resizable; a refused open keeps the host's own flags.
                Assert.True(sheet.RowHeader.Columns(-1).Resizable)
                ' Boxes answers every message box the refused open raises, and AnswerFile types
                ' the file name; both watch before Pick, since the dialogs run inside it.
                Using a = Boxes(New List(Of String)), b = AnswerFile(bad)
                    Pick(w.MenuFileOpen)
                End Using
                ' Applying after the refused open must still send the host its own header and
                ' selection settings.
                Pick(w.MenuFileApplyAll)
            End Using
            Assert.False(host.Spread.ActiveSheet.ColumnHeaderVisible)
            Assert.Equal(OperationMode.RowMode, host.Spread.ActiveSheet.OperationMode)
            ' After the round trip the host's row-header flag is still False and its column-header
            ' flag is still True.
            Assert.Equal({False, True}, {host.Spread.ActiveSheet.RowHeader.Columns(-1).Resizable, host.Spread.ActiveSheet.ColumnHeader.Rows(-1).Resizable})
        End Using
    End Sub

    <Fact> Public Sub NamedStyleChangesAreRaised()
        Using w As MainForm = Open(New MainForm())
            Dim sheet = CType(w.SpreadWrapper1.ActiveSheet, SheetViewWrapper), seen As New List(Of String)
            AddHandler sheet.NamedStylesChanged, Sub() seen.Add("styles")
            AddHandler w.SpreadWrapper1.SheetChanged, Sub() seen.Add("sheet")
            ' Adding one named style is expected to raise both the sheet's style event and the
            ' control's SheetChanged.
            sheet.NamedStyles.Add(New NamedStyle("Money"))
            Assert.Equal({"sheet", "styles"}, seen.Distinct().OrderBy(Function(x) x).ToArray())
        End Using
    End Sub

    <Fact> Public Sub TheDesignersFileAndStreamLoadIntoAPlainControl()
        ' A unique name keeps runs apart in the shared temp folder.
        Dim file = Path.Combine(Path.GetTempPath(), "wrapper" & Guid.NewGuid().ToString("N") & ".xml")
        Using w As MainForm = Open(New MainForm())
            w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "plain"
            Using AnswerFile(file)
                Pick(w.MenuFileSave)
            End Using
        End Using
        Dim text = IO.File.ReadAllText(file)
        ' The saved file names no wrapper types, which is what lets a plain FpSpread read it.
        Assert.DoesNotContain("FarPoint.SpreadWrapper", text)
        Using plain As New FpSpread()
            Assert.True(plain.Open(file))
            ' The loaded sheet is a plain SheetView, not the designer's wrapper.
            Assert.Equal(GetType(SheetView), plain.ActiveSheet.GetType())
            Assert.Equal("plain", plain.ActiveSheet.Cells(0, 0).Value)
        End Using
        Using host As HostExample.HostForm = Open(New HostExample.HostForm())
            Using w As MainForm = Open(New MainForm(host.Spread))
                w.SpreadWrapper1.ActiveSheet.Cells(0, 0).Value = "streamed"
                ' Apply All streams the sheet to the host; the host's sheet must come back as a
                ' plain SheetView holding the edited value.
                Pick(w.MenuFileApplyAll)
            End Using
            Assert.Equal(GetType(SheetView), host.Spread.ActiveSheet.GetType())
            Assert.Equal("streamed", host.Spread.ActiveSheet.Cells(0, 0).Value)
        End Using
    End Sub
End Class
