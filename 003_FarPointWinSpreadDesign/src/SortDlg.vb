' Lets the user sort the first selected range of the wrapped spread's active sheet by up to three
' keys. Changing either orientation radio button runs AdjustMoveEntire, which relabels the
' MoveEntire check box and refills the three key combo boxes with the rows or columns of the
' selection. Load picks the orientation from the selection, and that selection triggers the first
' refill. OK_Click turns the chosen combo indexes back into sheet indexes by adding the
' selection's start offset, then calls SortRange, widening it to whole rows or columns when
' MoveEntire is checked.
Imports System.Math
Imports System.Resources
Imports FarPoint.Win.Spread.Model

Public Class SortDlg

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Stores the spread that Load, AdjustMoveEntire and OK_Click all read through ActiveSheet.
    ''' </summary>
    Public Sub New(ByVal spread As SpreadWrapper.SpreadWrapper)
        MyBase.New()
        SpreadWrapper1 = spread

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Leaves SpreadWrapper1 unset, yet Load and the handlers it triggers read
    ''' SpreadWrapper1.ActiveSheet.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private SpreadWrapper1 As SpreadWrapper.SpreadWrapper

    ''' <summary>
    ''' One handler draws the separator for all five section labels.
    ''' </summary>
    Private Sub Label_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SortLabel5.Paint, SortLabel2.Paint, SortLabel3.Paint, SortLabel4.Paint, SortLabel1.Paint
        common.PaintSeparator(sender, e)
    End Sub

    ''' <summary>
    ''' Rebuilds the key lists from the current selection; it clears each list first, so repeated
    ''' calls from both radio buttons give the same result.
    ''' </summary>
    Private Sub AdjustMoveEntire()
        If SortByRows.Checked = True Then
            If Not rm Is Nothing Then
                MoveEntire.Text = rm.GetString("MoveEntire")
            Else
                MoveEntire.Text = "&Move Entire Rows"
            End If
        Else
            If Not rm Is Nothing Then
                MoveEntire.Text = rm.GetString("MoveEntireB")
            Else
                MoveEntire.Text = "&Move Entire Columns"
            End If
        End If
        '
        ' Repopulate combo boxes for number of rows or cols selected
        Dim current As CellRange = SpreadWrapper1.ActiveSheet.GetSelection(0)

        ' Index 0 is always "(none)", so list index k stands for the k-1th row or column after
        ' start, which is the mapping OK_Click reverses.
        Key1.Items.Clear()
        Key1.Items.Add("(none)")

        Key2.Items.Clear()
        Key2.Items.Add("(none)")

        Key3.Items.Clear()
        Key3.Items.Add("(none)")

        Dim upbound As Integer
        Dim newState As Boolean

        ' Measures each entry so the drop-down widens to fit the longest label; disposed once the
        ' lists are built.
        Dim g As Graphics = Graphics.FromHwnd(Key1.Handle)
        Dim i As Integer
        Dim s As String
        Dim start As Integer
        Dim colHead As String
        Dim rowHead As String

        If SortByRows.Checked = True Then
            ' Column -1 means the selection spans every column, so candidates run from 0 across
            ' the non-empty columns. For example, a selection with Column 3 and ColumnCount 3
            ' lists i = 3, 4, 5 at indexes 1 to 3.
            If current.Column = -1 Then
                start = 0
                upbound = SpreadWrapper1.ActiveSheet.NonEmptyColumnCount
            Else
                start = current.Column
                upbound = current.ColumnCount
            End If
            For i = start To (start + upbound - 1)
                colHead = SpreadWrapper1.ActiveSheet.GetColumnLabel(0, i)
                ' A missing or empty header label falls back to the zero-based index.
                If colHead Is Nothing OrElse (Not colHead Is Nothing AndAlso colHead.Length = 0) Then
                    colHead = i.ToString
                End If
                s = "Column " + colHead
                Key1.DropDownWidth = CInt(Max(Key1.DropDownWidth, g.MeasureString(s, Key1.Font).Width))
                Key1.Items.Add(s)
                Key2.Items.Add(s)
                Key3.Items.Add(s)
            Next
        Else
            ' Same scheme for rows: Row -1 lists from row 0 across the non-empty rows.
            If current.Row = -1 Then
                start = 0
                upbound = SpreadWrapper1.ActiveSheet.NonEmptyRowCount
            Else
                start = current.Row
                upbound = current.RowCount
            End If
            For i = start To start + upbound - 1
                rowHead = SpreadWrapper1.ActiveSheet.GetRowLabel(i, 0)
                If rowHead Is Nothing OrElse (Not rowHead Is Nothing AndAlso rowHead.Length = 0) Then
                    rowHead = i.ToString
                End If
                s = "Row " + rowHead
                Key1.DropDownWidth = CInt(Max(Key1.DropDownWidth, g.MeasureString(s, Key1.Font).Width))
                Key1.Items.Add(s)
                Key2.Items.Add(s)
                Key3.Items.Add(s)
            Next
        End If

        g.Dispose()

        Key2.DropDownWidth = Key1.DropDownWidth
        Key3.DropDownWidth = Key1.DropDownWidth

        ' The first key defaults to the first row or column; keys 2 and 3 default to "(none)",
        ' which is always present.
        If Key1.Items.Count > 1 Then 'Set to 1st row/column in range
            Key1.SelectedIndex = 1
        End If

        If Key2.Items.Count > 0 Then
            Key2.SelectedIndex = 0
        End If

        If Key3.Items.Count > 0 Then
            Key3.SelectedIndex = 0
        End If

        ' The second key needs at least two candidates and the third needs three; with one
        ' candidate only Key1 is usable.
        If upbound <= 1 Then
            newState = False
        Else
            newState = True
        End If
        '
        ' Set enabled state
        Key2.Enabled = newState
        Key2Asc.Enabled = newState
        Key2Des.Enabled = newState

        If upbound <= 2 Then
            newState = False
        Else
            newState = True
        End If
        Key3.Enabled = newState
        Key3Asc.Enabled = newState
        Key3Des.Enabled = newState
    End Sub

    ' Do any intialization here
    Private Sub SortDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Localized texts are applied only when rm is set; otherwise the designer texts stay.
        If Not rm Is Nothing Then
            Text = rm.GetString("SortDlg")
            SortLabel1.Text = rm.GetString("SortLabel1")
            SortByRows.Text = rm.GetString("SortByRows")
            SortByColumns.Text = rm.GetString("SortByColumns")
            SortLabel2.Text = rm.GetString("SortLabel2")
            Key1Des.Text = rm.GetString("Key1Des")
            Key1Asc.Text = rm.GetString("Key1Asc")
            Key2Des.Text = rm.GetString("Key2Des")
            Key2Asc.Text = rm.GetString("Key2Asc")
            SortLabel3.Text = rm.GetString("SortLabel3")
            Key3Des.Text = rm.GetString("Key3Des")
            Key3Asc.Text = rm.GetString("Key3Asc")
            SortLabel4.Text = rm.GetString("SortLabel4")
            SortOK.Text = rm.GetString("SortOK")
            SortCancel.Text = rm.GetString("SortCancel")
            MoveEntire.Text = rm.GetString("MoveEntire")
        End If

        Dim current As CellRange = SpreadWrapper1.ActiveSheet.GetSelection(0)

        'Initialize the rows/columns radio buttons before adjusting the listboxes
        If current.ColumnCount = -1 Then
            SortByColumns.Checked = True
        Else
            SortByRows.Checked = True
        End If
    End Sub

    Private Sub SortByRows_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortByRows.CheckedChanged
        AdjustMoveEntire()
    End Sub
    Private Sub SortByColumns_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortByColumns.CheckedChanged
        AdjustMoveEntire()
    End Sub

    ''' <summary>
    ''' number counts consecutive chosen keys: Key2 is ignored when Key1 is "(none)", and Key3 when
    ''' Key2 is "(none)". If Key1 is "(none)", nothing is sorted.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortOK.Click
        Dim number As Integer

        'Initialize all (columns or rows)
        number = 0
        If Key1.SelectedIndex > 0 Then
            number = 1
            If Key2.SelectedIndex > 0 Then
                number = 2
                If Key3.SelectedIndex > 0 Then
                    number = 3
                End If
            End If
        End If

        If number > 0 Then
            ' The array holds exactly number keys, so unused keys are never passed as empty
            ' entries.
            Dim keys(number - 1) As SortInfo
            Dim start As Integer
            Dim current As CellRange = SpreadWrapper1.ActiveSheet.GetSelection(0)
            '
            ' Determine beginning index 0 for entire stuff, otherwise offset by row/col
            If SortByRows.Checked = True Then
                ' The start offset must match the one AdjustMoveEntire used. With Column 3 and
                ' Key1.SelectedIndex 2, the key becomes 2 + 3 - 1 = 4, the selection's second
                ' column.
                If current.Column = -1 Then
                    start = 0
                Else
                    start = current.Column
                End If
            Else
                If current.Row = -1 Then
                    start = 0
                Else
                    start = current.Row
                End If
            End If
            '
            ' Setup first key
            keys(0) = New SortInfo(Key1.SelectedIndex + start - 1, Key1Asc.Checked, Nothing)
            '
            ' Add key 2 or 3 if used
            If number >= 2 Then
                keys(1) = New SortInfo(Key2.SelectedIndex + start - 1, Key2Asc.Checked, Nothing)
            End If
            If number = 3 Then
                keys(2) = New SortInfo(Key3.SelectedIndex + start - 1, Key3Asc.Checked, Nothing)
            End If
            '
            ' If they choose to transpose whole row or column, widen the sort range
            Dim row As Object = current.Row
            Dim col As Object = current.Column
            Dim rowCount As Object = current.RowCount
            Dim columnCount As Object = current.ColumnCount
            ' Setting the cross-axis position and count to -1 makes SortRange cover full rows or
            ' columns; the key indexes are already absolute sheet indexes, so they stay valid.
            If MoveEntire.Checked Then
                If SortByRows.Checked = True Then
                    col = -1
                    columnCount = -1
                Else
                    row = -1
                    rowCount = -1
                End If
            End If
            '
            ' Sort the columns/rows
            SpreadWrapper1.ActiveSheet.SortRange(row, col, rowCount, columnCount, SortByRows.Checked, keys)
        End If

    End Sub

    Private Sub SortDlg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 opens the sort dialog help page; marking the key handled keeps it from being
        ' processed further.
        If e.KeyCode = Keys.F1 Then
            e.Handled = True
            common.DisplayHelp(Me, "SDSortDialog.html")
        End If
    End Sub
End Class
