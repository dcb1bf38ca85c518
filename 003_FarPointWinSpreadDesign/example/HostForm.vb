' The host's part of hosted mode, in place of the IDE's designer (which can't be had here): a form
' holding a spreadsheet control, and a button for each of the designer's main windows that opens it
' on that control. What the window applies then shows in the control.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Design

Public Class HostForm
    Inherits Form

    Friend WithEvents Spread As New FpSpread()
    Friend WithEvents DesignerMainButton As New Button()
    Friend WithEvents MainFormButton As New Button()

    Public Sub New()
        Text = "Host"
        Spread.Sheets.Count = 1
        Spread.Dock = DockStyle.Fill
        DesignerMainButton.Text = "DesignerMain..."
        DesignerMainButton.Dock = DockStyle.Bottom
        MainFormButton.Text = "MainForm..."
        MainFormButton.Dock = DockStyle.Bottom
        Controls.AddRange(New Control() {Spread, DesignerMainButton, MainFormButton})
    End Sub

    Private Sub DesignerMainButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DesignerMainButton.Click
        Using window As New DesignerMain(Spread)
            window.ShowDialog(Me)
        End Using
    End Sub

    Private Sub MainFormButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MainFormButton.Click
        Using window As New MainForm(Spread)
            window.ShowDialog(Me)
        End Using
    End Sub

    Public Shared Sub Main()
        Application.Run(New HostForm())
    End Sub
End Class
