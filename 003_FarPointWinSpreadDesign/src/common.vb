' Module-level helpers shared by the designer. Three routines build warning messages from the
' resource set rm. One paints an etched separator line after a control's caption. Two convert
' between zero-based column indexes and spreadsheet column letters. One opens a help topic from a
' compiled help file.
Option Explicit On 

Imports System
Imports System.Text
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Drawing
Imports System.Globalization

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Resources
Imports Microsoft.Win32

Friend Module common
    ''' <summary>
    ''' Every message routine in this module reads this resource set, so it has to be loaded before
    ''' any of them runs.
    ''' </summary>
    Public rm As ResourceSet

    Public Sub ErrorSingleSelectionOnly()
        ' Each message joins two resource strings with a blank line between them and shows them
        ' under the shared error title.
        MsgBox(rm.GetString("err_SingleSelectionA") + ControlChars.Cr + ControlChars.Cr + rm.GetString("err_SingleSelectionB"), _
          MsgBoxStyle.Exclamation, rm.GetString("DesignerErrorTitle"))
    End Sub

    Public Sub ErrorCellRangesOnly()
        MsgBox(rm.GetString("err_CellRangesA") + ControlChars.Cr + ControlChars.Cr + rm.GetString("err_CellRangesB"), _
          MsgBoxStyle.Exclamation, rm.GetString("DesignerErrorTitle"))
    End Sub

    Public Sub ErrorSelectedItemsOnly()
        MsgBox(rm.GetString("err_SelectedItemsA") + ControlChars.Cr + ControlChars.Cr + rm.GetString("err_SelectedItemsB"), _
          MsgBoxStyle.Exclamation, rm.GetString("DesignerErrorTitle"))
    End Sub

    ''' <summary>
    ''' Late binding on sender (Option Strict is off here) reads its text, font and width. A dark
    ''' line and a white line one pixel below it run from 3 pixels past the caption to the right
    ''' edge, half the text height down.
    ''' </summary>
    Public Sub PaintSeparator(ByVal sender As Object, ByVal e As PaintEventArgs)

        Dim f1 As New Pen(SystemColors.ControlDark)
        Dim f2 As New Pen(Color.White)

        Dim size As SizeF
        size = e.Graphics.MeasureString(CType(sender.text, String), CType(sender.Font, Font))

        ' Draw the first line
        Dim x As Integer
        Dim y As Integer
        x = CType(size.Width + 3, Integer)
        y = CType(size.Height / 2, Integer)
        e.Graphics.DrawLine(f1, x, y, sender.Width, y)

        ' Draw the second line
        e.Graphics.DrawLine(f2, x, y + 1, sender.Width, y + 1)

        ' Clean up
        f1.Dispose()
        f2.Dispose()

    End Sub

    ''' <summary>
    ''' This is bijective base 26, where 0 is A, 25 is Z and 26 is AA. The For loop's Step -1
    ''' supplies the minus one for each higher digit. For 27: 27 mod 26 gives B, the floor gives 1,
    ''' Next lowers that to 0, which gives A, so "BA" reversed is "AB". Negative input returns an
    ''' empty string.
    ''' </summary>
    Public Function ConvertIndexToLetters(ByVal indexIn As Integer) As String
        Dim sb As New StringBuilder()
        Dim index As Integer

        index = indexIn
        If index >= 0 Then
            For index = index To 0 Step -1
                sb.Append(Chr(Asc("A") + index Mod 26))
                index = CInt(Math.Floor(index / 26))
                If index <= 0 Then
                    Exit For
                End If
            Next

            Dim cTemp As Char
            ' The digits were appended least significant first, so pairs are swapped from both
            ' ends inward to reverse them.
            For index = 0 To CInt((sb.Length / 2) - 1)
                cTemp = sb.Chars(index)
                sb.Chars(index) = sb.Chars((sb.Length - index) - 1)
                sb.Chars((sb.Length - index) - 1) = cTemp
            Next
        End If

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Each letter adds (position in the alphabet + 1) times 26 to the power of its distance from
    ''' the right end, and 1 is subtracted at the end. For "AB": 2 + 1*26 = 28, giving 27. An empty
    ''' string gives -1 without a message.
    ''' </summary>
    Public Function ConvertLettersToIndex(ByVal sIn As String) As Integer
        Dim index As Integer = 0
        Dim sUpper As String
        Dim chars As String
        Dim r As Integer

        Try
            sUpper = sIn.ToUpper(CultureInfo.InvariantCulture)
            chars = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
            r = 0
            For index = sUpper.Length - 1 To 0 Step -1
                r += (chars.IndexOf(sUpper.Chars(index)) + 1) * Math.Pow(26, ((sUpper.Length - 1) - index))
            Next
            r -= 1
            Return r
        Catch
            Windows.Forms.MessageBox.Show(rm.GetString("LetterToIndexError"), rm.GetString("DesignerErrorTitle"))
            Return -1
        End Try
    End Function

    Public Sub DisplayHelp(ByVal owner As Object, ByVal topic As String)
        ' The folder that a registry value named after the help file's name gives under HTML Help
        ' replaces the fixed default folder; without that key the default stays.
        Dim basepath As String = "C:\Program Files\SpreadNETWin\Help"
        Dim file_name As String = "SpWinJ.chm"
        Dim file_key As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\HTML Help")
        If Not IsNothing(file_key) Then basepath = CType(file_key.GetValue(file_name, basepath), String) : file_key.Close()
        Help.ShowHelp(CType(owner, Control), basepath + "\" + file_name, topic)
    End Sub
End Module
