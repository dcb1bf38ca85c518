Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Design
Imports Xunit

''' <summary>The designer's start and the host example's path.</summary>
Public Class StartTests
    ''' <summary>Runs the designer's start (Sub Main) with the arguments; once its window has loaded and the loop is idle, read sees it and it is closed.</summary>
    Private Shared Sub Start(ByVal args As String(), ByVal read As Action(Of Form))
        ' The handler does nothing on idle passes until a visible form exists; it then takes the
        ' last visible open form, which is the window most recently shown.
        Dim idle As EventHandler = Sub()
                                       Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible)
                                       If f Is Nothing Then Return
                                       ' The handler removes itself before read runs, so it acts
                                       ' only once even if more idle passes come before the window
                                       ' closes.
                                       RemoveHandler Application.Idle, idle
                                       read(f)
                                       f.Close()
                                   End Sub
        ' The handler must be attached before the entry point runs, because Invoke does not return
        ' while the started window is open.
        AddHandler Application.Idle, idle
        ' EntryPoint is the designer assembly's Sub Main, and args is wrapped in an object array
        ' because Main takes one String() parameter.
        GetType(DesignerMain).Assembly.EntryPoint.Invoke(Nothing, {args})
        ' This covers a start that returns without ever showing a visible form, when the handler
        ' never removed itself.
        RemoveHandler Application.Idle, idle
    End Sub

    <Fact> Public Sub DesignerMainStartsStandAloneWithItsTextsAndApplyDisabled()
        Dim seen As Object() = Nothing
        ' With no arguments DesignerMain is expected; if another form shows, seen holds only its
        ' type name, so the assertion reports which form came up.
        Start({}, Sub(f)
                      Dim w = TryCast(f, DesignerMain)
                      seen = If(w Is Nothing, {f.GetType().Name}, {w.menuFile.Text, w.SpreadWrapper1.ActiveSheet.SheetName, w.tbGeneral.ImageList.Images.Count, w.menuFile_Apply.Enabled, w.menuFile_Revert.Enabled})
                  End Sub)
        ' The menu and sheet names come from the resource manager; with no host to copy from,
        ' Apply and Revert stay disabled.
        Assert.Equal({common.rm.GetString("menuFile"), common.rm.GetString("SpreadWrapper1_Sheet1"), 14, False, False}, seen)
    End Sub

    <Fact> Public Sub MainFormStartsStandAloneWhenTheCommandLineNamesIt()
        Dim seen As Object() = Nothing
        ' The single argument names MainForm, so this window is expected instead of DesignerMain.
        Start({"MainForm"}, Sub(f)
                                Dim w = TryCast(f, MainForm)
                                seen = If(w Is Nothing, {f.GetType().Name}, {w.toolBar.ImageList.Images.Count, w.SpreadWrapper1.Sheets.Count, w.MenuFileApply.Enabled})
                            End Sub)
        Assert.Equal({16, 1, False}, seen)
    End Sub

    <Fact> Public Sub HostedWindowsStartAsACopyOfTheHostsControl()
        Using host As HostExample.HostForm = Open(New HostExample.HostForm())
            host.Spread.ActiveSheet.Cells(1, 2).Value = "from host"
            Dim seen As New List(Of Object)
            Dim read As Action(Of Form) = Sub(f)
                                              ' One reader serves both window types and closes the
                                              ' window itself, so the click that opened it can
                                              ' return.
                                              Dim sw As FpSpread = If(TypeOf f Is DesignerMain, CType(f, DesignerMain).SpreadWrapper1, CType(f, MainForm).SpreadWrapper1)
                                              seen.Add(sw.ActiveSheet.Cells(1, 2).Value)
                                              f.Close()
                                          End Sub
            ' Each watcher is set before its click, because the opened window may keep the click
            ' from returning until read closes it.
            Using WhenOpen("DesignerMain", read)
                host.DesignerMainButton.PerformClick()
            End Using
            Using WhenOpen("MainForm", read)
                host.MainFormButton.PerformClick()
            End Using
            ' Both windows show the value put into the host's cell, so each was filled from the
            ' host's control.
            Assert.Equal({"from host", "from host"}, seen.ToArray())
        End Using
    End Sub
End Class
