' Dialog for choosing a zoom factor, either from five preset percentages or as a custom percentage
' in numZoom. The caller assigns ZoomFactor, whose setter checks the matching radio button and
' fills numZoom, and checking a button also runs the shared CheckedChanged handler. Clicking OK
' turns the numZoom percentage back into a factor, which the caller reads from ZoomFactor. On
' load, texts are read from common.rm when it is set, and F1 opens a help page.
Imports System.Resources
Partial Public Class ZoomDlg
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Only the setter and the OK click write this, so without OK, ZoomFactor keeps the last value
    ''' assigned.
    ''' </summary>
    Private ZoomSize As Single
    Public Property ZoomFactor() As Single
        Get
            Return ZoomSize
        End Get
        Set(ByVal Value As Single)
            ZoomSize = Value
            ' Presets are matched by the value's text, so 0.75 gives "0.75", checks rdo75 and sets
            ' numZoom to 75.
            Dim ZoomSizeStr As String = ZoomSize.ToString
            If ZoomSizeStr = "2" Then
                rdo200.Checked = True
                numZoom.Value = 200
            ElseIf ZoomSizeStr = "1" Then
                rdo100.Checked = True
                numZoom.Value = 100
            ElseIf ZoomSizeStr = "0.75" Then
                rdo75.Checked = True
                numZoom.Value = 75
            ElseIf ZoomSizeStr = "0.5" Then
                rdo50.Checked = True
                numZoom.Value = 50
            ElseIf ZoomSizeStr = "0.25" Then
                rdo25.Checked = True
                numZoom.Value = 25
            Else
                ' Other factors from 0.1 to 4 count as custom: 1.5 checks rdoZoom and sets numZoom
                ' to 150, while anything outside that range, such as 5, falls back to 100 percent.
                If Value >= 0.1F And Value <= 4.0F Then
                    rdoZoom.Checked = True
                    numZoom.Value = CDec(ZoomSize * 100)
                Else
                    rdo100.Checked = True
                    numZoom.Value = 100
                End If
            End If
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' numZoom holds a percentage, so 150 becomes 1.5.
        ZoomSize = CSng(numZoom.Value / 100)
    End Sub

    ''' <summary>
    ''' Buttons are told apart by Name, and Checked is never read, so a button's branch runs
    ''' whenever its state changes and sets numZoom to that button's preset.
    ''' </summary>
    Private Sub rdoZoom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoZoom.CheckedChanged, rdo25.CheckedChanged, rdo50.CheckedChanged, rdo75.CheckedChanged, rdo100.CheckedChanged, rdo200.CheckedChanged
        Dim b As Boolean = True
        Dim S As String = CType(sender, RadioButton).Name
        If S = "rdo200" Then
            If numZoom.Focused = b Then
                rdo200.Focus()
            End If
            numZoom.Value = 200
        ElseIf S = "rdo100" Then
            If numZoom.Focused = b Then
                rdo100.Focus()
            End If
            numZoom.Value = 100
        ElseIf S = "rdo75" Then
            If numZoom.Focused = b Then
                rdo75.Focus()
            End If
            numZoom.Value = 75
        ElseIf S = "rdo50" Then
            If numZoom.Focused = b Then
                rdo50.Focus()
            End If
            numZoom.Value = 50
        ElseIf S = "rdo25" Then
            If numZoom.Focused = b Then
                rdo25.Focus()
            End If
            numZoom.Value = 25
        ElseIf S = "rdoZoom" Then
            ' The custom choice changes no value and only moves input to numZoom for typing.
            numZoom.Select()
        End If
    End Sub

    Private Sub ZoomDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not (common.rm Is Nothing) Then
            Me.Text = common.rm.GetString("ZoomDlg")
            label2.Text = common.rm.GetString("label2")
            btnCancel.Text = common.rm.GetString("btnCancel")
            btnOK.Text = common.rm.GetString("btnOK")
            rdoZoom.Text = common.rm.GetString("rdoZoom")
            rdo25.Text = common.rm.GetString("rdo25")
            rdo50.Text = common.rm.GetString("rdo50")
            rdo75.Text = common.rm.GetString("rdo75")
            rdo100.Text = common.rm.GetString("rdo100")
            rdo200.Text = common.rm.GetString("rdo200")
            label1.Text = common.rm.GetString("label1")
        End If
    End Sub


    Private Sub ZoomDlg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            e.Handled = True
            common.DisplayHelp(Me, "SDZoomDialog.html")
        End If
    End Sub

End Class
