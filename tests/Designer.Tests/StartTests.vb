Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Design
Imports Xunit

''' <summary>S1-S3: the designer's start and the host example's path.</summary>
Public Class StartTests
    <Fact> Public Sub DesignerMainStartsStandAloneWithItsTextsAndApplyDisabled()
        Using w As DesignerMain = Open(New DesignerMain())
            Assert.Equal(common.rm.GetString("menuFile"), w.menuFile.Text)
            Assert.Equal(common.rm.GetString("SpreadWrapper1_Sheet1"), w.SpreadWrapper1.ActiveSheet.SheetName)
            Assert.Equal(14, w.tbGeneral.ImageList.Images.Count)
            Assert.False(w.menuFile_Apply.Enabled)
            Assert.False(w.menuFile_Revert.Enabled)
        End Using
    End Sub

    <Fact> Public Sub MainFormStartsStandAloneWithApplyDisabled()
        Using w As MainForm = Open(New MainForm())
            Assert.Equal(16, w.toolBar.ImageList.Images.Count)
            Assert.Equal(1, w.SpreadWrapper1.Sheets.Count)
            Assert.False(w.MenuFileApply.Enabled)
        End Using
    End Sub

    <Fact> Public Sub HostedWindowsStartAsACopyOfTheHostsControl()
        Using host As HostExample.HostForm = Open(New HostExample.HostForm())
            host.Spread.ActiveSheet.Cells(1, 2).Value = "from host"
            Dim seen As New List(Of Object)
            Dim read As Action(Of Form) = Sub(f)
                                              Dim sw As FpSpread = If(TypeOf f Is DesignerMain, CType(f, DesignerMain).SpreadWrapper1, CType(f, MainForm).SpreadWrapper1)
                                              seen.Add(sw.ActiveSheet.Cells(1, 2).Value)
                                              f.Close()
                                          End Sub
            Using WhenOpen("DesignerMain", read)
                host.DesignerMainButton.PerformClick()
            End Using
            Using WhenOpen("MainForm", read)
                host.MainFormButton.PerformClick()
            End Using
            Assert.Equal({"from host", "from host"}, seen.ToArray())
        End Using
    End Sub
End Class
