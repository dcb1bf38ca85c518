' Lets the user pick the sheet's colors and the horizontal and vertical grid-line colors through
' one shared handler for eleven buttons, plus F1 help. Each button has a swatch control whose
' BackColor holds the current choice. The handler seeds a ColorDialog from that swatch and, only
' when the user confirms, writes the picked color back to the same swatch. For the five
' sheet-color swatches it also clears a matching Boolean field, which other parts of the class
' share.
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.Model

Imports System.Windows.Forms.Design

Partial Public Class SheetSettingsDlg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Buttons are told apart by their Name string, so a renamed button must be updated in both
    ''' Select blocks. If no case matches, the dialog opens on its previous color and the choice is
    ''' thrown away.
    ''' </summary>
    Private Sub ColorSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sht_clr_GrayAreaBackColorSelect.Click, sht_clr_LockBackColorSelect.Click, sht_clr_LockForeColorSelect.Click, sht_clr_SelBackColorSelect.Click, sht_clr_SelForeColorSelect.Click, sht_grd_Horz_ColorSelect.Click, sht_grd_Horz_HighlightColorSelect.Click, sht_grd_Horz_ShadowColorSelect.Click, sht_grd_Vert_ColorSelect.Click, sht_grd_Vert_HighlightColorSelect.Click, sht_grd_Vert_ShadowColorSelect.Click
        colorDialog1.AllowFullOpen = True
        ' SolidColorOnly restricts the pick to solid colors, and FullOpen shows the custom-color
        ' panel at once instead of behind a button.
        colorDialog1.SolidColorOnly = True
        colorDialog1.FullOpen = True
        ' Seeding from the swatch's BackColor makes the dialog open on the color the form
        ' currently shows.
        Select Case DirectCast(sender, Button).Name
            Case "sht_clr_GrayAreaBackColorSelect"
                colorDialog1.Color = sht_clr_GrayAreaBackColor.BackColor
            Case "sht_clr_LockBackColorSelect"
                colorDialog1.Color = sht_clr_LockBackColor.BackColor
            Case "sht_clr_LockForeColorSelect"
                colorDialog1.Color = sht_clr_LockForeColor.BackColor
            Case "sht_clr_SelBackColorSelect"
                colorDialog1.Color = sht_clr_SelBackColor.BackColor
            Case "sht_clr_SelForeColorSelect"
                colorDialog1.Color = sht_clr_SelForeColor.BackColor
            Case "sht_grd_Horz_ColorSelect"
                colorDialog1.Color = sht_grd_Horz_Color.BackColor
            Case "sht_grd_Horz_HighlightColorSelect"
                colorDialog1.Color = sht_grd_Horz_HighlightColor.BackColor
            Case "sht_grd_Horz_ShadowColorSelect"
                colorDialog1.Color = sht_grd_Horz_ShadowColor.BackColor
            Case "sht_grd_Vert_ColorSelect"
                colorDialog1.Color = sht_grd_Vert_Color.BackColor
            Case "sht_grd_Vert_HighlightColorSelect"
                colorDialog1.Color = sht_grd_Vert_HighlightColor.BackColor
            Case "sht_grd_Vert_ShadowColorSelect"
                colorDialog1.Color = sht_grd_Vert_ShadowColor.BackColor
        End Select
        ' On Cancel or close, nothing changes: swatches and flags keep their values.
        If colorDialog1.ShowDialog(Me) = DialogResult.OK Then
            Select Case DirectCast(sender, Button).Name
                Case "sht_clr_GrayAreaBackColorSelect"
                    sht_clr_GrayAreaBackColor.BackColor = colorDialog1.Color
                    ' The five sheet-color cases each set their own flag to False after storing
                    ' the color.
                    bGrayBack = False
                Case "sht_clr_LockBackColorSelect"
                    sht_clr_LockBackColor.BackColor = colorDialog1.Color
                    bLockBack = False
                Case "sht_clr_LockForeColorSelect"
                    sht_clr_LockForeColor.BackColor = colorDialog1.Color
                    bLockFore = False
                Case "sht_clr_SelBackColorSelect"
                    sht_clr_SelBackColor.BackColor = colorDialog1.Color
                    bSelBack = False
                Case "sht_clr_SelForeColorSelect"
                    sht_clr_SelForeColor.BackColor = colorDialog1.Color
                    bSelFore = False
                ' The six grid-line cases only update the swatch and have no flag to clear.
                Case "sht_grd_Horz_ColorSelect"
                    sht_grd_Horz_Color.BackColor = colorDialog1.Color
                Case "sht_grd_Horz_HighlightColorSelect"
                    sht_grd_Horz_HighlightColor.BackColor = colorDialog1.Color
                Case "sht_grd_Horz_ShadowColorSelect"
                    sht_grd_Horz_ShadowColor.BackColor = colorDialog1.Color
                Case "sht_grd_Vert_ColorSelect"
                    sht_grd_Vert_Color.BackColor = colorDialog1.Color
                Case "sht_grd_Vert_HighlightColorSelect"
                    sht_grd_Vert_HighlightColor.BackColor = colorDialog1.Color
                Case "sht_grd_Vert_ShadowColorSelect"
                    sht_grd_Vert_ShadowColor.BackColor = colorDialog1.Color

            End Select
        End If

    End Sub

    Private Sub SheetSettingsDlg_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Marking the key handled keeps F1 from being processed further once help for the
            ' sheet dialog is shown.
            e.Handled = True
            common.DisplayHelp(Me, "SDSheetDialog.html")
        End If
    End Sub

End Class
