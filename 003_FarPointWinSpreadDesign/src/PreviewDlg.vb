' Keeps the preview window's position and size between sessions and blocks clipboard keys in its
' grid. OnClosing saves the normal-state bounds under the same section and keys that Load reads
' back, and Load uses the current values as defaults, so the designer layout applies until a size
' is first saved.
Imports System.ComponentModel
Imports FarPoint.Win.Spread

#Region "Print Preview Dialog"

Partial Public Class PreviewDlg
    Inherits Form

#Region "Methods"
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)

        ' Save preferences
        Dim b As System.Drawing.Rectangle = Me.Bounds
        ' When minimized or maximized, Bounds holds that state's rectangle, so RestoreBounds is
        ' used to keep the normal size for the next load.
        If Me.WindowState <> FormWindowState.Normal Then b = Me.RestoreBounds
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "PreviewTop", b.Top.ToString)
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "PreviewLeft", b.Left.ToString)
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "PreviewHeight", b.Height.ToString)
        SaveSetting("FarPoint.Win.Spread.Design", "Startup", "PreviewWidth", b.Width.ToString)

    End Sub
#End Region

#Region "Event Handlers"

    Private Sub PreviewDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no resource manager, the designer caption stays.
        If rm Is Nothing = False Then
            Me.Text = rm.GetString("PreviewDlg")
        End If

        ' Load Saved Preferences
        Me.Top = CInt(GetSetting("FarPoint.Win.Spread.Design", "Startup", "PreviewTop", Me.Top.ToString))
        ' CInt throws if a stored value is not numeric.
        Me.Left = CInt(GetSetting("FarPoint.Win.Spread.Design", "Startup", "PreviewLeft", Me.Left.ToString))
        Me.Height = CInt(GetSetting("FarPoint.Win.Spread.Design", "Startup", "PreviewHeight", Me.Height.ToString))
        Me.Width = CInt(GetSetting("FarPoint.Win.Spread.Design", "Startup", "PreviewWidth", Me.Width.ToString))

        ' Disable the clipboard operations
        FpSpread1.GetInputMap(InputMapMode.WhenFocused).Put(New Keystroke(Keys.C, Keys.Control), SpreadActions.None)
        FpSpread1.GetInputMap(InputMapMode.WhenFocused).Put(New Keystroke(Keys.V, Keys.Control), SpreadActions.None)
        FpSpread1.GetInputMap(InputMapMode.WhenFocused).Put(New Keystroke(Keys.X, Keys.Control), SpreadActions.None)
        ' Ctrl+Insert, Shift+Delete and Shift+Insert are the alternate copy, cut and paste keys,
        ' so they are mapped to None as well.
        FpSpread1.GetInputMap(InputMapMode.WhenFocused).Put(New Keystroke(Keys.Insert, Keys.Control), SpreadActions.None)
        FpSpread1.GetInputMap(InputMapMode.WhenFocused).Put(New Keystroke(Keys.Delete, Keys.Shift), SpreadActions.None)
        FpSpread1.GetInputMap(InputMapMode.WhenFocused).Put(New Keystroke(Keys.Insert, Keys.Shift), SpreadActions.None)

    End Sub

#End Region

End Class

#End Region
