' Lets the user choose row, column and cell delimiters, header inclusion and formatting for text
' output, and reports OK or Cancel through DialogResult. On load, captions are localized from
' common.rm when it is set, the SpecialChars list is filled and each delimiter box's starting text
' is recorded. The three Apply buttons share one handler: the button's Tag picks the target box,
' and the list selection picks the value. OK and Cancel only set the result and close, so the
' caller reads the boxes afterwards. F1 opens a help page.
Imports FarPoint.Win
Partial Public Class TextOptionsDlg
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Starting text of each delimiter box, captured on load and written back when the first list
    ''' entry is applied.
    ''' </summary>
    Dim colDefault As String = ""
    Dim rowDefault As String = ""
    Dim cellDefault As String = ""

    Private Sub TextOptionsCancelBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextOptionsCancelBtn.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TextOptionsOKBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextOptionsOKBtn.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub TextOptionsDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aString As String
        ' Without a resource manager, the designer captions and list items stay as they are.
        If Not common.rm Is Nothing Then
            Me.Text = common.rm.GetString("TextOptionsDlg")
            Me.TextOptionsLabel1.Text = common.rm.GetString("TextOptionsLabel1")
            Me.TextOptionsLabel2.Text = common.rm.GetString("TextOptionsLabel2")
            Me.TextOptionsLabel3.Text = common.rm.GetString("TextOptionsLabel3")
            Me.TextOptionsGroupBox1.Text = common.rm.GetString("TextOptionsGroupBox1")
            Me.RowApply.Text = common.rm.GetString("RowApply")
            Me.ColumnApply.Text = common.rm.GetString("ColumnApply")
            Me.CellApply.Text = common.rm.GetString("CellApply")
            Me.TextOptionsGroupBox2.Text = common.rm.GetString("TextOptionsGroupBox2")
            Me.IncludeRowHdr.Text = common.rm.GetString("IncludeRowHdr")
            Me.IncludeColumnHdr.Text = common.rm.GetString("IncludeColumnHdr")
            Me.TextOptionsOKBtn.Text = common.rm.GetString("TextOptionsOKBtn")
            Me.TextOptionsCancelBtn.Text = common.rm.GetString("TextOptionsCancelBtn")
            Me.TextOptionsFormatted.Text = common.rm.GetString("TextOptionsFormatted")
            ' The list is rebuilt in a fixed order because Apply_Click maps positions 1 to 4 to
            ' specific tokens.
            Me.SpecialChars.Items.Clear()
            aString = common.rm.GetString("SpecialChars1")
            Me.SpecialChars.Items.Add(aString)
            aString = common.rm.GetString("SpecialChars2")
            Me.SpecialChars.Items.Add(aString)
            aString = common.rm.GetString("SpecialChars3")
            Me.SpecialChars.Items.Add(aString)
            aString = common.rm.GetString("SpecialChars4")
            Me.SpecialChars.Items.Add(aString)
            aString = common.rm.GetString("SpecialChars5")
            Me.SpecialChars.Items.Add(aString)
        End If
        ' Starts on the first entry, which Apply_Click treats as restoring the box's starting
        ' text.
        SpecialChars.SelectedIndex = 0
        ' Read once after localization, so later edits by the user do not change what the first
        ' entry restores.
        colDefault = ColumnDelim.Text
        rowDefault = RowDelim.Text
        cellDefault = CellDelim.Text
    End Sub


    Private Sub Apply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColumnApply.Click, RowApply.Click, CellApply.Click
        Dim delim As String
        ' For example, choosing the third entry and clicking RowApply puts "<cr>" into RowDelim,
        ' while choosing the first entry puts back the text RowDelim had on load.
        If Me.SpecialChars.SelectedIndex = 0 Then
            If CType(sender, Button).Tag = "Column" Then
                delim = colDefault
            ElseIf CType(sender, Button).Tag = "Row" Then
                delim = rowDefault
            ElseIf CType(sender, Button).Tag = "Cell" Then
                delim = cellDefault
            Else
                ' A button with an unrecognized Tag gets no value, and the assignment below skips
                ' it as well.
                delim = Nothing
            End If
        ElseIf Me.SpecialChars.SelectedIndex = 1 Then
            delim = "<tab>"
        ElseIf Me.SpecialChars.SelectedIndex = 2 Then
            delim = "<cr>"

        ElseIf Me.SpecialChars.SelectedIndex = 3 Then
            delim = "<lf>"
        ElseIf Me.SpecialChars.SelectedIndex = 4 Then
            delim = "<cr><lf>"

        End If

        ' The Tag, not the control name, decides which box changes, so an added Apply button needs
        ' a matching Tag.
        If CType(sender, Button).Tag = "Column" Then
            Me.ColumnDelim.Text = delim
        ElseIf CType(sender, Button).Tag = "Row" Then
            Me.RowDelim.Text = delim
        ElseIf CType(sender, Button).Tag = "Cell" Then
            Me.CellDelim.Text = delim
        End If
    End Sub

    Private Sub TextOptionsDlg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Marked handled so the key is not passed on after the help page opens.
            e.Handled = True
            common.DisplayHelp(Me, "SDCustomFileOptions.html")
        End If
    End Sub

End Class
