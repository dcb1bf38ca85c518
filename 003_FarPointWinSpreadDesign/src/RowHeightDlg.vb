Partial Public Class RowHeightDlg

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        If Not common.rm Is Nothing Then
            Me.Text = common.rm.GetString("RowHeightDlg")
            Me.LabelRowHeight.Text = common.rm.GetString("LabelRowHeight")
            Me.RowHeightOK.Text = common.rm.GetString("RowHeightOK")
            Me.RowHeightCancel.Text = common.rm.GetString("RowHeightCancel")
        End If
    End Sub

    Private Sub InputRowHeight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles InputRowHeight.KeyPress
        ' Digits, control keys such as Backspace, and one decimal point are accepted; a second "."
        ' is refused.
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or _
            (e.KeyChar = ".") And InputRowHeight.Text.IndexOf(".") = -1) Then
            System.Windows.Forms.MessageBox.Show(common.rm.GetString("OnlyNumbersWarning"), common.rm.GetString("DesignerErrorTitle"))
            e.Handled = True
        End If
    End Sub

    Private Sub RowHeightOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RowHeightOK.Click
        Dim InputVal As String = InputRowHeight.Text
        ' Empty or non-numeric input becomes -1 so the check rejects it; the accepted range is 0 to 9999999.
        If InputVal.Length = 0 OrElse Not IsNumeric(InputVal) Then InputVal = "-1"
        If CSng(InputVal) < 0 Or CSng(InputVal) > 9999999 Then
            System.Windows.Forms.MessageBox.Show(common.rm.GetString("HeightWidthWarning"), common.rm.GetString("DesignerErrorTitle"))
            InputRowHeight.Focus()
            InputRowHeight.SelectAll()
            Exit Sub
        End If
        ' OK closes the form only here, once the value is accepted: a DialogResult on the button
        ' would close it whatever this check finds (Mono raises Closing before this handler runs).
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub RowHeightDlg_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is True, so F1 arrives here even while the text box has focus.
        If e.KeyCode = Keys.F1 Then
            e.Handled = True
            common.DisplayHelp(Me, "SDHeightWidth.html")
        End If
    End Sub
End Class
