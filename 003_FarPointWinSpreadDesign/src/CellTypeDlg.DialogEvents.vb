' Handles the cell-type dialog's button, colour, image, format, move and closing events, and
' writes a chosen cell type or value onto theControl's active sheet. OK runs ApplyChanges and, if
' it fails, sets abortClosing so that the Closing handler cancels that one close and clears the
' flag. Apply runs ApplyChanges without closing. The colour and image pickers share one
' ColorDialog or OpenFileDialog and use the clicked button's Name to pick the preview label or
' picture box to update. ApplyCellType and ApplyData both walk the sheet's selections and fall
' back to the active cell when nothing is selected.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Globalization
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class CellTypeDlg
    Inherits System.Windows.Forms.Form

#Region " Ct_DlgEvents "


    ''' <summary>
    ''' Me.Close is called whatever ApplyChanges returns; only the abortClosing flag stops the form
    ''' from closing.
    ''' </summary>
    Private Sub ct_OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ct_OKButton.Click

        ' The flag is read and then cleared by CellTypeDlg_Closing, so a failed apply keeps the
        ' dialog open for exactly one close attempt.
        If (Not ApplyChanges()) Then
            abortClosing = True
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without applying anything, but changes already written by the Apply button stay on
    ''' the sheet.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ct_CancelButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The result of ApplyChanges is ignored here, because the dialog stays open either way.
    ''' </summary>
    Private Sub ct_ApplyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ct_ApplyButton.Click
        ApplyChanges()
    End Sub

    ''' <summary>
    ''' One handler serves all fourteen colour buttons, so the shared colorDialog1 options are set
    ''' again on every call.
    ''' </summary>
    Private Sub ColorSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles ct_btn_ButtonColorSelect.Click, ct_btn_DarkColorSelect.Click, ct_btn_LightColorSelect.Click, ct_btn_TextColorSelect.Click, _
         ct_bg_TransparencyColorSelect.Click, ct_img_TransparencyColorSelect.Click, _
         ct_hlk_LinkColorSelect.Click, ct_hlk_VisitedColorSelect.Click, ct_prg_FillColorSelect.Click, ct_prg_FillTextColorSelect.Click, _
         ct_sld_KnobColorSelect.Click, ct_sld_KnobTransparencyColorSelect.Click, ct_sld_TrackColorSelect.Click, ct_sld_TrackTransparencyColorSelect.Click

        colorDialog1.AllowFullOpen = True
        colorDialog1.SolidColorOnly = True
        colorDialog1.FullOpen = True

        ' Seeds the dialog with the colour the preview label currently shows. A button name not
        ' listed here leaves the colour from the previous pick in the dialog.
        Select Case DirectCast(sender, Windows.Forms.Button).Name
            Case "ct_btn_ButtonColorSelect"
                colorDialog1.Color = ct_btn_ButtonColor.BackColor
            Case "ct_btn_TextColorSelect"
                colorDialog1.Color = ct_btn_TextColor.BackColor
            Case "ct_btn_DarkColorSelect"
                colorDialog1.Color = ct_btn_DarkColor.BackColor
            Case "ct_btn_LightColorSelect"
                colorDialog1.Color = ct_btn_LightColor.BackColor
            Case "ct_bg_TransparencyColorSelect"
                colorDialog1.Color = ct_bg_TransparencyColor.BackColor
            Case "ct_img_TransparencyColorSelect"
                colorDialog1.Color = ct_img_TransparencyColor.BackColor
            Case "ct_hlk_LinkColorSelect"
                colorDialog1.Color = ct_hlk_LinkColor.BackColor
            Case "ct_hlk_VisitedColorSelect"
                colorDialog1.Color = ct_hlk_VisitedColor.BackColor
            Case "ct_prg_FillColorSelect"
                colorDialog1.Color = ct_prg_FillColor.BackColor
            Case "ct_prg_FillTextColorSelect"
                colorDialog1.Color = ct_prg_FillTextColor.BackColor
            Case "ct_sld_TrackColorSelect"
                colorDialog1.Color = ct_sld_TrackColor.BackColor
            Case "ct_sld_TrackTransparencyColorSelect"
                colorDialog1.Color = ct_sld_TrackTransparencyColor.BackColor
            Case "ct_sld_KnobColorSelect"
                colorDialog1.Color = ct_sld_KnobColor.BackColor
            Case "ct_sld_KnobTransparencyColorSelect"
                colorDialog1.Color = ct_sld_KnobTransparencyColor.BackColor
        End Select

        ' Cancelling the dialog returns before any preview is touched, so the old colour and
        ' caption stay as they were.
        If (colorDialog1.ShowDialog(Me) <> DialogResult.OK) Then
            Return
        End If

        ' Each preview label shows its colour as BackColor. Clearing Text removes the "not set"
        ' caption that ct_contextMenu_Reset_Click writes, so a label with empty Text means a
        ' colour has been chosen.
        Select Case DirectCast(sender, Windows.Forms.Button).Name
            Case "ct_btn_ButtonColorSelect"
                ct_btn_ButtonColor.BackColor = colorDialog1.Color
                ct_btn_ButtonColor.Text = Nothing
            Case "ct_btn_TextColorSelect"
                ct_btn_TextColor.BackColor = colorDialog1.Color
                ct_btn_TextColor.Text = Nothing
            Case "ct_btn_DarkColorSelect"
                ct_btn_DarkColor.BackColor = colorDialog1.Color
                ct_btn_DarkColor.Text = Nothing
            Case "ct_btn_LightColorSelect"
                ct_btn_LightColor.BackColor = colorDialog1.Color
                ct_btn_LightColor.Text = Nothing
            Case "ct_bg_TransparencyColorSelect"
                ct_bg_TransparencyColor.BackColor = colorDialog1.Color
                ct_bg_TransparencyColor.Text = Nothing
            Case "ct_img_TransparencyColorSelect"
                ct_img_TransparencyColor.BackColor = colorDialog1.Color
                ct_img_TransparencyColor.Text = Nothing
            Case "ct_hlk_LinkColorSelect"
                ct_hlk_LinkColor.BackColor = colorDialog1.Color
                ct_hlk_LinkColor.Text = Nothing
            Case "ct_hlk_VisitedColorSelect"
                ct_hlk_VisitedColor.BackColor = colorDialog1.Color
                ct_hlk_VisitedColor.Text = Nothing
            Case "ct_prg_FillColorSelect"
                ct_prg_FillColor.BackColor = colorDialog1.Color
                ct_prg_FillColor.Text = Nothing
            Case "ct_prg_FillTextColorSelect"
                ct_prg_FillTextColor.BackColor = colorDialog1.Color
                ct_prg_FillTextColor.Text = Nothing
            Case "ct_sld_TrackColorSelect"
                ct_sld_TrackColor.BackColor = colorDialog1.Color
                ct_sld_TrackColor.Text = Nothing
            Case "ct_sld_TrackTransparencyColorSelect"
                ct_sld_TrackTransparencyColor.BackColor = colorDialog1.Color
                ct_sld_TrackTransparencyColor.Text = Nothing
            Case "ct_sld_KnobColorSelect"
                ct_sld_KnobColor.BackColor = colorDialog1.Color
                ct_sld_KnobColor.Text = Nothing
            Case "ct_sld_KnobTransparencyColorSelect"
                ct_sld_KnobTransparencyColor.BackColor = colorDialog1.Color
                ct_sld_KnobTransparencyColor.Text = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' The three picture caption labels all draw their separator through common.PaintSeparator.
    ''' </summary>
    Private Sub PictureLabel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles ct_chk_TruePictureLabel.Paint, ct_chk_IndPictureLabel.Paint, ct_chk_FalsePictureLabel.Paint
        common.PaintSeparator(sender, e)
    End Sub

    ''' <summary>
    ''' One handler serves all nineteen image buttons. The chosen file is loaded straight into the
    ''' matching preview PictureBox, selected by the sender's Name.
    ''' </summary>
    Private Sub ImageSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ct_chk_PictureFalseDisabledSelect.Click, ct_chk_PictureFalsePressedSelect.Click, _
            ct_chk_PictureFalseSelect.Click, ct_chk_PictureTrueDisabledSelect.Click, ct_chk_PictureTruePressedSelect.Click, ct_chk_PictureTrueSelect.Click, _
            ct_chk_PictureIndeterminateDisabledSelect.Click, ct_chk_PictureIndeterminatePressedSelect.Click, ct_chk_PictureIndeterminateSelect.Click, ct_btn_PictureSelect.Click, ct_btn_PictureDownSelect.Click, _
            ct_bg_ImageSelect.Click, ct_img_ImageSelect.Click, ct_mul_PictureFalseSelect.Click, ct_mul_PictureFalsePressedSelect.Click, ct_mul_PictureTrueSelect.Click, _
            ct_mul_PictureTruePressedSelect.Click, ct_sld_KnobImageSelect.Click, ct_sld_TrackImageSelect.Click

        openFileDialog1.Filter = "All files (*.*)|*.*|BMP files(*.bmp)|*.bmp|JPG files(*.jpg)|*.jpg|GIF files(*.gif)|*.gif"
        openFileDialog1.FilterIndex = 0
        openFileDialog1.Multiselect = False
        openFileDialog1.CheckFileExists = True
        openFileDialog1.CheckPathExists = True

        ' In VB a string compared with Nothing is compared as an empty string, so both FileName
        ' tests require a non-empty path. And does not short-circuit, so every part is evaluated
        ' even after Cancel.
        If (openFileDialog1.ShowDialog() = DialogResult.OK And _
        openFileDialog1.FileName <> Nothing And openFileDialog1.FileName.Length > 0) Then

            ' Image.FromFile throws for a missing file or one that is not a readable image. The
            ' catch then shows the localized error and leaves the preview's previous image in
            ' place.
            Try
                Select Case (DirectCast(sender, Windows.Forms.Button).Name)
                    Case "ct_chk_PictureFalseDisabledSelect"
                        ct_chk_PictureFalseDisabled.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_chk_PictureFalsePressedSelect"
                        ct_chk_PictureFalsePressed.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_chk_PictureFalseSelect"
                        ct_chk_PictureFalse.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_chk_PictureTrueDisabledSelect"
                        ct_chk_PictureTrueDisabled.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_chk_PictureTruePressedSelect"
                        ct_chk_PictureTruePressed.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_chk_PictureTrueSelect"
                        ct_chk_PictureTrue.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_chk_PictureIndeterminateDisabledSelect"
                        ct_chk_PictureIndeterminateDisabled.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_chk_PictureIndeterminatePressedSelect"
                        ct_chk_PictureIndeterminatePressed.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_chk_PictureIndeterminateSelect"
                        ct_chk_PictureIndeterminate.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_btn_PictureSelect"
                        ct_btn_Picture.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_btn_PictureDownSelect"
                        ct_btn_PictureDown.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_bg_ImageSelect"
                        ct_bg_Image.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_img_ImageSelect"
                        ct_img_Image.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_mul_PictureFalseSelect"
                        ct_mul_PictureFalse.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_mul_PictureFalsePressedSelect"
                        ct_mul_PictureFalsePressed.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_mul_PictureTrueSelect"
                        ct_mul_PictureTrue.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_mul_PictureTruePressedSelect"
                        ct_mul_PictureTruePressed.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_sld_KnobImageSelect"
                        ct_sld_KnobImage.Image = Image.FromFile(openFileDialog1.FileName)
                    Case "ct_sld_TrackImageSelect"
                        ct_sld_TrackImage.Image = Image.FromFile(openFileDialog1.FileName)
                End Select
            Catch
                MessageBox.Show(common.rm.GetString("ImageLoadError"), common.rm.GetString("DesignerErrorTitle"))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Forces the shadow size to a non-negative whole number. "-3" becomes "3", "abc" or an empty
    ''' box becomes "1", and "2.6" becomes "3" because CInt rounds. Setting Text raises TextChanged
    ''' again, but the second pass gets back the same normalized string, so the loop settles.
    ''' </summary>
    Private Sub ct_btn_ShadowSize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ct_btn_ShadowSize.TextChanged
        Dim test As Integer

        Try
            test = CInt(ct_btn_ShadowSize.Text)
        Catch
            test = 1
        End Try

        ct_btn_ShadowSize.Text = Math.Abs(test).ToString()
    End Sub

    ''' <summary>
    ''' Index 0 clears the grid, which means no custom date format. Index 1 loads the invariant
    ''' culture and index 2 the current culture. The shared instances are read-only, so Clone gives
    ''' a writable copy that the PropertyGrid can edit without changing the culture itself.
    ''' </summary>
    Private Sub ct_gnl_DateTimeFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ct_gnl_DateTimeFormat.SelectedIndexChanged
        Dim newObj As DateTimeFormatInfo

        Select Case ct_gnl_DateTimeFormat.SelectedIndex
            Case 0
                ct_gnl_DateTimeFormatGrid.SelectedObject = Nothing
            Case 1
                newObj = CType(DateTimeFormatInfo.InvariantInfo().Clone(), DateTimeFormatInfo)
                ct_gnl_DateTimeFormatGrid.SelectedObject = newObj
            Case 2
                newObj = CType(DateTimeFormatInfo.CurrentInfo().Clone(), DateTimeFormatInfo)
                ct_gnl_DateTimeFormatGrid.SelectedObject = newObj
        End Select
    End Sub

    ''' <summary>
    ''' Same scheme as the date format list: 0 clears the grid, and 1 and 2 load writable clones of
    ''' the invariant and current NumberFormatInfo.
    ''' </summary>
    Private Sub ct_gnl_NumberFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ct_gnl_NumberFormat.SelectedIndexChanged
        Dim newObj As NumberFormatInfo
        Select Case ct_gnl_NumberFormat.SelectedIndex
            Case 0
                ct_gnl_NumberFormatGrid.SelectedObject = Nothing
            Case 1
                newObj = CType(NumberFormatInfo.InvariantInfo().Clone(), NumberFormatInfo)
                ct_gnl_NumberFormatGrid.SelectedObject = newObj
            Case 2
                newObj = CType(NumberFormatInfo.CurrentInfo().Clone(), NumberFormatInfo)
                ct_gnl_NumberFormatGrid.SelectedObject = newObj
        End Select
    End Sub

    ''' <summary>
    ''' A close that ApplyChanges flagged is cancelled once and the flag is reset, so the next close
    ''' goes ahead unless another failed apply sets it again.
    ''' </summary>
    Private Sub CellTypeDlg_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If (abortClosing = True) Then
            e.Cancel = True
            abortClosing = False
        Else
            ' Only when the form really closes does the background preview drop its image
            ' reference.
            ct_bg_Image.Image = Nothing
        End If

    End Sub

    'Reposition the child windows.
    Private Sub CellTypeDlg_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        ' Moves the drop-down windows of the minimum and maximum date spreads so they follow the
        ' form. Each anchor is the spread's left edge, and its top plus two spread heights, offset
        ' by TabControl1's position. For example, a spread at Left 10, Top 20 and Height 25 inside
        ' a tab control at (5,5) gives client point (15,75), which is then converted to screen
        ' coordinates.
        Dim maxLocation As Point
        Dim minLocation As Point

        Dim screenMaxLoc As Point
        Dim screenMinLoc As Point

        maxLocation = New Point(ct_dtm_MaximumDateSpread.Left + TabControl1.Location.X, ct_dtm_MaximumDateSpread.Top + 2 * ct_dtm_MaximumDateSpread.Height + TabControl1.Location.Y)
        minLocation = New Point(ct_dtm_MinimumDateSpread.Left + TabControl1.Location.X, ct_dtm_MinimumDateSpread.Top + 2 * ct_dtm_MinimumDateSpread.Height + TabControl1.Location.Y)

        'We want to set new locations.
        If (Not ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 1).CellType Is Nothing) Then

            Dim intCt As CustomDropCellType = CType(ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 1).CellType, CustomDropCellType)
            screenMaxLoc = PointToScreen(maxLocation)
            intCt.SetNewLocation(screenMaxLoc.X, PointToScreen(maxLocation).Y)
        End If

        If (Not ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 1).CellType Is Nothing) Then

            Dim intCt As CustomDropCellType = CType(ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 1).CellType, CustomDropCellType)
            screenMinLoc = PointToScreen(minLocation)
            intCt.SetNewLocation(screenMinLoc.X, PointToScreen(minLocation).Y)
        End If
    End Sub

    'A context menu for the picture properties on various controls.
    Private Sub ct_contextMenu_Reset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ct_contextMenu_Reset.Click
        ' A PictureBox source is cleared to no image on a white background.
        If (TypeOf ct_contextMenu.SourceControl Is PictureBox) Then
            CType(ct_contextMenu.SourceControl, PictureBox).Image = Nothing
            CType(ct_contextMenu.SourceControl, PictureBox).BackColor = Color.White
        ElseIf (Not CType(ct_contextMenu.SourceControl, Label).Tag Is Nothing And Not CType(CType(ct_contextMenu.SourceControl, Label).Tag, Color).IsEmpty) Then
            CType(ct_contextMenu.SourceControl, Label).Text = Nothing
            CType(ct_contextMenu.SourceControl, Label).BackColor = CType(CType(ct_contextMenu.SourceControl, Label).Tag, Color)
        Else
            ' With no default colour, the label goes back to the localized "not set" caption on
            ' the system control colour. This is the state that ColorSelect_Click clears.
            CType(ct_contextMenu.SourceControl, Label).Text = common.rm.GetString("Color_NotSet")
            CType(ct_contextMenu.SourceControl, Label).BackColor = SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' The shared menu item reads "Clear" for picture boxes and "Reset" for colour labels, matching
    ''' what the Reset handler does for each.
    ''' </summary>
    Private Sub ct_contextMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ct_contextMenu.Popup
        If (TypeOf ct_contextMenu.SourceControl Is PictureBox) Then
            ct_contextMenu_Reset.Text = common.rm.GetString("ct_Context_Clear")
        Else
            ct_contextMenu_Reset.Text = common.rm.GetString("ct_Context_Reset")
        End If
    End Sub

    Private Sub ct_HelpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ct_HelpButton.Click
        common.DisplayHelp(Me, "SDCellTypesDialog.html")
    End Sub

    ''' <summary>
    ''' F1 is marked handled and sent to the Help button handler, so both open the same help page.
    ''' </summary>
    Private Sub CellTypeDlg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            e.Handled = True
            ct_HelpButton_Click(sender, EventArgs.Empty)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Applies ct to every selected range, or to the active cell when nothing is selected. A range
    ''' with Row and Column both -1 is the whole sheet and sets the default style. Column -1 means
    ''' whole rows, for example Row 2 with RowCount 3 sets rows 2, 3 and 4. Row -1 means whole
    ''' columns. Any other range is treated as a block of cells.
    ''' </summary>
    Public Sub ApplyCellType(ByVal ct As ICellType, ByVal locked As Boolean)
        Dim x, y, a As Integer
        Dim r As CellRange

        'figure out what to do
        a = theControl.ActiveSheet.SelectionCount
        If (a > 0) Then    'there is a selection
            For i As Integer = 0 To a - 1
                r = theControl.ActiveSheet.GetSelection(i)
                If ((r.Column = -1) And (r.Row = -1)) Then
                    theControl.ActiveSheet.DefaultStyle.CellType = ct
                    ' For a Boolean, Nothing is False, so this test is just locked = True. Locked
                    ' is therefore written only as True, and a False argument leaves existing
                    ' Locked settings unchanged. The same holds in every branch below.
                    If (locked <> Nothing) Then
                        theControl.ActiveSheet.DefaultStyle.Locked = locked
                    End If
                ElseIf (r.Column = -1) Then  'a row selected
                    For y = 0 To r.RowCount - 1
                        theControl.ActiveSheet.Rows(y + r.Row).CellType = ct
                        If (locked <> Nothing) Then
                            theControl.ActiveSheet.Rows(y + r.Row).Locked = locked
                        End If
                    Next
                ElseIf (r.Row = -1) Then    'a column is selected
                    For x = 0 To r.ColumnCount - 1
                        theControl.ActiveSheet.Columns(x + r.Column).CellType = ct
                        If (locked <> Nothing) Then
                            theControl.ActiveSheet.Columns(x + r.Column).Locked = locked
                        End If
                    Next
                Else    'cell or cells are selected
                    For y = 0 To r.RowCount - 1
                        For x = 0 To r.ColumnCount - 1
                            theControl.ActiveSheet.Cells(y + r.Row, x + r.Column).CellType = ct
                            If (locked <> Nothing) Then
                                theControl.ActiveSheet.Cells(y + r.Row, x + r.Column).Locked = locked
                            End If
                        Next
                    Next
                End If
            Next
        Else
            'no selection
            theControl.ActiveSheet.Cells(theControl.ActiveSheet.ActiveRowIndex, theControl.ActiveSheet.ActiveColumnIndex).CellType = ct
            ' The same lock rule applies to the active cell when there is no selection.
            If (locked <> Nothing) Then
                theControl.ActiveSheet.Cells(theControl.ActiveSheet.ActiveRowIndex, theControl.ActiveSheet.ActiveColumnIndex).Locked = locked
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks the hosting DesignerMain dirty before writing, so the change counts as unsaved even if
    ''' a later SetValue throws.
    ''' </summary>
    Public Sub ApplyData(ByVal data As Object)
        If (TypeOf (CType(theControl, Control).TopLevelControl) Is DesignerMain) Then
            CType(CType(theControl, Control).TopLevelControl, DesignerMain).SetDirty(True)
        End If

        Dim x, y, a As Integer
        Dim r As CellRange

        'figure out what to do
        a = theControl.ActiveSheet.SelectionCount
        If (a > 0) Then    'there is a selection
            For i As Integer = 0 To a - 1
                r = theControl.ActiveSheet.GetSelection(i)
                ' Only cell-block selections receive the value; whole-row, whole-column and
                ' whole-sheet selections are skipped. Row 1 with RowCount 2 and Column 3 with
                ' ColumnCount 2 sets cells (1,3), (1,4), (2,3) and (2,4).
                If (((r.Column <> -1) And (r.Row <> -1))) Then
                    For y = 0 To r.RowCount - 1
                        For x = 0 To r.ColumnCount - 1
                            theControl.ActiveSheet.SetValue(y + r.Row, x + r.Column, data)
                        Next
                    Next
                End If
            Next
        Else
            'no selection
            theControl.ActiveSheet.SetValue(theControl.ActiveSheet.ActiveRowIndex, theControl.ActiveSheet.ActiveColumnIndex, data)
        End If

        ' Refreshes the designer's property grid so it shows the newly written values.
        If (TypeOf (CType(theControl, Control).TopLevelControl) Is DesignerMain) Then
            CType(CType(theControl, Control).TopLevelControl, DesignerMain).propGrid.Refresh()
        End If
    End Sub


End Class
