Imports System.Drawing.Printing

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

#Region "Print Options Dialog"

Partial Public Class PrintOptionsDlg
    Inherits System.Windows.Forms.Form

#Region "Fields"
    ' Helper structure pairing a button with its value
    Private Structure EnumButtonList
        Public button As Object
        Public buttonVal As Integer
    End Structure

#End Region

#Region "Event Handlers"

    ' Translates the form and control text, then loads the current settings
    Private Sub PrintOptionsDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When rm is Nothing the designer text and list items stay as they are, but the
        ' current settings are still loaded below.
        If rm Is Nothing = False Then

            ' Main form and all control text
            Me.Text = rm.GetString("PrintOptionsDlg")

            ' Controls: General Tab
            prt_TabGeneral.Text = rm.GetString("prt_TabGeneral")
            prt_Gen_ZoomPctLabel.Text = rm.GetString("prt_Gen_ZoomPctLabel")
            prt_Gen_BestFitRows.Text = rm.GetString("prt_Gen_BestFitRows")
            prt_Gen_BestFitCols.Text = rm.GetString("prt_Gen_BestFitCols")
            prt_Gen_ZoomLabel.Text = rm.GetString("prt_Gen_ZoomLabel")
            prt_Gen_UseMax.Text = rm.GetString("prt_Gen_UseMax")
            prt_Gen_AbortMsgLabel.Text = rm.GetString("prt_Gen_AbortMsgLabel")
            prt_Gen_PrintJobLabel.Text = rm.GetString("prt_Gen_PrintJobLabel")
            prt_Gen_PrinterNameLabel.Text = rm.GetString("prt_Gen_PrinterNameLabel")
            prt_Gen_Preview.Text = rm.GetString("prt_Gen_Preview")

            ' Controls: Output Tab
            prt_TabOutput.Text = rm.GetString("prt_TabOutput")
            prt_Out_OrientationLabel.Text = rm.GetString("prt_Out_OrientationLabel")
            prt_Out_TypeLabel.Text = rm.GetString("prt_Out_TypeLabel")
            prt_Out_ShowPrintDialog.Text = rm.GetString("prt_Out_ShowPrintDialog")
            prt_Out_ShowShadows.Text = rm.GetString("prt_Out_ShowShadows")
            prt_Out_ShowGrid.Text = rm.GetString("prt_Out_ShowGrid")
            prt_Out_ShowRowHeaders.Text = rm.GetString("prt_Out_ShowRowHeaders")
            prt_Out_ShowColumnHeaders.Text = rm.GetString("prt_Out_ShowColumnHeaders")
            prt_Out_ShowColor.Text = rm.GetString("prt_Out_ShowColor")
            prt_Out_ShowBorder.Text = rm.GetString("prt_Out_ShowBorder")

            ' Controls: Head and Footers Tab
            prt_TabHeadFoot.Text = rm.GetString("prt_TabHeadFoot")
            prt_HeadFoot_Footer.Text = rm.GetString("prt_HeadFoot_Footer")
            prt_HeadFoot_Header.Text = rm.GetString("prt_HeadFoot_Header")
            prt_HeadFoot_AddButton.Text = rm.GetString("prt_HeadFoot_AddButton")
            prt_HeadFoot_ControlCharsLabel.Text = rm.GetString("prt_HeadFoot_ControlCharsLabel")

            ' Controls: SmartPrint Tab
            prt_TabSmartPrint.Text = rm.GetString("prt_TabSmartPrint")
            prt_SmartPrint_DeleteButton.Text = rm.GetString("prt_SmartPrint_DeleteButton")
            prt_SmartPrint_IntervalLabel.Text = rm.GetString("prt_SmartPrint_IntervalLabel")
            prt_SmartPrint_EndLabel.Text = rm.GetString("prt_SmartPrint_EndLabel")
            prt_SmartPrint_StartLabel.Text = rm.GetString("prt_SmartPrint_StartLabel")
            prt_SmartPrint_ResetLabel.Text = rm.GetString("prt_SmartPrint_ResetLabel")
            prt_SmartPrint_OptionsLabel.Text = rm.GetString("prt_SmartPrint_OptionsLabel")
            prt_SmartPrint_AddButton.Text = rm.GetString("prt_SmartPrint_AddButton")
            prt_SmartPrint_RuleLabel.Text = rm.GetString("prt_SmartPrint_RuleLabel")
            prt_SmartPrint_UseSmartPrint.Text = rm.GetString("prt_SmartPrint_UseSmartPrint")

            ' Controls: Pagination Tab
            prt_TabPagination.Text = rm.GetString("prt_TabPagination")
            prt_Pag_RowEndLabel.Text = rm.GetString("prt_Pag_RowEndLabel")
            prt_Pag_RowStartLabel.Text = rm.GetString("prt_Pag_RowStartLabel")
            prt_Pag_ColEndLabel.Text = rm.GetString("prt_Pag_ColEndLabel")
            prt_Pag_ColStartLabel.Text = rm.GetString("prt_Pag_ColStartLabel")
            prt_Pag_PageEndLabel.Text = rm.GetString("prt_Pag_PageEndLabel")
            prt_Pag_PageStartLabel.Text = rm.GetString("prt_Pag_PageStartLabel")
            prt_Pag_PageOrderLabel.Text = rm.GetString("prt_Pag_PageOrderLabel")
            prt_Pag_FirstPageLabel.Text = rm.GetString("prt_Pag_FirstPageLabel")
            prt_Pag_RowLabel.Text = rm.GetString("prt_Pag_RowLabel")
            prt_Pag_ColumnLabel.Text = rm.GetString("prt_Pag_ColumnLabel")
            prt_Pag_PageLabel.Text = rm.GetString("prt_Pag_PageLabel")
            prt_Pag_SettingsLabel.Text = rm.GetString("prt_Pag_SettingsLabel")

            ' Controls: Margins Tab
            prt_TabMargins.Text = rm.GetString("prt_TabMargins")
            prt_Margin_SizingNote.Text = rm.GetString("prt_Margin_SizingNote")
            prt_Margin_RegionsLabel.Text = rm.GetString("prt_Margin_RegionsLabel")
            prt_Margin_FooterLabel.Text = rm.GetString("prt_Margin_FooterLabel")
            prt_Margin_HeaderLabel.Text = rm.GetString("prt_Margin_HeaderLabel")
            prt_Margin_BottomLabel.Text = rm.GetString("prt_Margin_BottomLabel")
            prt_Margin_RightLabel.Text = rm.GetString("prt_Margin_RightLabel")
            prt_Margin_LeftLabel.Text = rm.GetString("prt_Margin_LeftLabel")
            prt_Margin_TopLabel.Text = rm.GetString("prt_Margin_TopLabel")

            ' Controls: Dialog
            prt_CancelButton.Text = rm.GetString("prt_CancelButton")
            prt_OKButton.Text = rm.GetString("prt_OKButton")

            ' Each list is cleared before it is refilled, so loading again does not duplicate
            ' entries. The item order is the index order the rest of the dialog reads.
            prt_Out_Orientation.Items.Clear()
            prt_Out_Orientation.Items.AddRange(New Object() {rm.GetString("prt_Orientation1"), rm.GetString("prt_Orientation2"), rm.GetString("prt_Orientation3")})
            prt_Out_PrintType.Items.Clear()
            prt_Out_PrintType.Items.AddRange(New Object() {rm.GetString("prt_PrintType1"), rm.GetString("prt_PrintType2"), rm.GetString("prt_PrintType3"), rm.GetString("prt_PrintType4")})
            prt_HeadFoot_ControlChars.Items.Clear()
            ' These 17 entries must stay in the same order as the control character codes in
            ' HeadFoot_Add_Clicked, which picks a code by this list's SelectedIndex.
            prt_HeadFoot_ControlChars.Items.AddRange(New Object() {rm.GetString("prt_ControlChars1"), rm.GetString("prt_ControlChars2"), rm.GetString("prt_ControlChars3"), rm.GetString("prt_ControlChars4"), _
                                                                   rm.GetString("prt_ControlChars5"), rm.GetString("prt_ControlChars6"), rm.GetString("prt_ControlChars7"), rm.GetString("prt_ControlChars8"), _
                                                                   rm.GetString("prt_ControlChars9"), rm.GetString("prt_ControlChars10"), rm.GetString("prt_ControlChars11"), rm.GetString("prt_ControlChars12"), _
                                                                   rm.GetString("prt_ControlChars13"), rm.GetString("prt_ControlChars14"), rm.GetString("prt_ControlChars15"), rm.GetString("prt_ControlChars16"), _
                                                                   rm.GetString("prt_ControlChars17")})
            prt_SmartPrint_ResetOption.Items.Clear()
            ' SelectedIndex is cast straight to ResetOption when a rule is added, so entry i
            ' must name the enum value i.
            prt_SmartPrint_ResetOption.Items.AddRange(New Object() {rm.GetString("prt_ResetOptions1"), rm.GetString("prt_ResetOptions2"), rm.GetString("prt_ResetOptions3")})
            prt_SmartPrint_Rule.Items.Clear()
            ' The rule order is fixed: index 0 is the scale rule, 1 the landscape rule and 2
            ' the best fit column rule. SmartPrint_Add_Click and
            ' SmartPrint_Rule_SelectedIndexChanged both test these indexes.
            prt_SmartPrint_Rule.Items.AddRange(New Object() {rm.GetString("prt_SmartPrintRules1"), rm.GetString("prt_SmartPrintRules2"), rm.GetString("prt_SmartPrintRules3")})
            prt_Pag_PageOrder.Items.Clear()
            prt_Pag_PageOrder.Items.AddRange(New Object() {rm.GetString("prt_PageOrder1"), rm.GetString("prt_PageOrder2"), rm.GetString("prt_PageOrder3")})

        End If

        ' This runs after the lists are refilled, because clearing a list drops its selection
        ' and anything selected before this point would be lost.
        Me.FormExchange(True)

    End Sub

    '=======================================================================================================
    ' PRINT OPTIONS DIALOG
    '=======================================================================================================
    ' Purpose: Ok button clicked, save the values 
    '
    ' Postconditions: Name = OK_Click
    '
    ' Parameters: Name = sender, Type = System.Object
    '                - Name = The object that raised this event
    '             Name = e, Type = System.EventArgs
    '                - Information about the event
    '
    ' Returns: Nothing
    '=======================================================================================================

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prt_OKButton.Click

        ' Control values are copied back only here. Cancel skips this step, so edits made in
        ' the dialog are discarded.
        Me.FormExchange(False)
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    '=======================================================================================================
    ' PRINT OPTIONS DIALOG
    '=======================================================================================================
    ' Purpose: Cancel button clicked, close without saving the values 
    '
    ' Postconditions: Name = Cancel_Click
    '
    ' Parameters: Name = sender, Type = System.Object
    '                - Name = The object that raised this event
    '             Name = e, Type = System.EventArgs
    '                - Information about the event
    '
    ' Returns: Nothing
    '=======================================================================================================

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prt_CancelButton.Click


        ' Nothing is written back here, so the settings keep the values loaded in
        ' PrintOptionsDlg_Load.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    '=======================================================================================================
    ' PRINT OPTIONS DIALOG
    '=======================================================================================================
    ' Purpose: Adds selected control character to header or footer
    '
    ' Postconditions: Name = HeadFoot_Add_Clicked
    '
    ' Parameters: Name = sender, Type = System.Object
    '                - Name = The object that raised this event
    '             Name = e, Type = System.EventArgs
    '                - Information about the event
    '
    ' Returns: Nothing
    '=======================================================================================================

    Private Sub HeadFoot_Add_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles prt_HeadFoot_AddButton.Click

        ' Define control chars list
        Dim controlChars As New ArrayList
        ' Populate Control Chars List
        controlChars.AddRange(New Object() {"/n", "/l", "/r", "/c", "/p", "/pc", "//", "/fn", "/fz", "/fb0", "/fb1", "/fi0", "/fi1", "/fu0", "/fu1", "/fk0", "/fk1"})
        ' Determine if we are adding to header or footer
        If prt_HeadFoot_Header.Checked = True Then
            ' Add to header

            prt_HeadFoot_HeaderText.Text = prt_HeadFoot_HeaderText.Text + controlChars(prt_HeadFoot_ControlChars.SelectedIndex)

        Else
            ' Add to footer

            prt_HeadFoot_FooterText.Text = prt_HeadFoot_FooterText.Text + controlChars(prt_HeadFoot_ControlChars.SelectedIndex)

        End If

    End Sub

    '=======================================================================================================
    ' PRINT OPTIONS DIALOG
    '=======================================================================================================
    ' Purpose: Switches visible footer text box to header 
    '
    ' Postconditions: Name = HeadFoot_Header_CheckedChanged
    '
    ' Parameters: Name = sender, Type = System.Object
    '                - Name = The object that raised this event
    '             Name = e, Type = System.EventArgs
    '                - Information about the event
    '
    ' Returns: Nothing
    '=======================================================================================================

    Private Sub HeadFoot_Header_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prt_HeadFoot_Header.CheckedChanged

        ' Show header
        prt_HeadFoot_HeaderText.Visible = True
        ' This runs on every change of the Header option, checked or cleared, and does not
        ' test Checked. The Footer handler sets the opposite state. Adding a control character
        ' goes by Header.Checked, not by which box is visible.
        prt_HeadFoot_FooterText.Visible = False

    End Sub

    '=======================================================================================================
    ' PRINT OPTIONS DIALOG
    '=======================================================================================================
    ' Purpose: Switches visible header text box to footer 
    '
    ' Postconditions: Name = HeadFoot_Footer_CheckedChanged
    '
    ' Parameters: Name = sender, Type = System.Object
    '                - Name = The object that raised this event
    '             Name = e, Type = System.EventArgs
    '                - Information about the event
    '
    ' Returns: Nothing
    '=======================================================================================================

    Private Sub HeadFoot_Footer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prt_HeadFoot_Footer.CheckedChanged

        ' Show footer
        prt_HeadFoot_FooterText.Visible = True
        ' This mirrors the header handler and also runs when the Footer option is cleared.
        prt_HeadFoot_HeaderText.Visible = False

    End Sub

    '=======================================================================================================
    ' PRINT OPTIONS DIALOG
    '=======================================================================================================
    ' Purpose: Shows or hides the scale rule controls 
    '
    ' Postconditions: Name = SmartPrint_Rule_SelectedIndexChanged
    '
    ' Parameters: Name = sender, Type = System.Object
    '                - Name = The object that raised this event
    '             Name = e, Type = System.EventArgs
    '                - Information about the event
    '
    ' Returns: Nothing
    '=======================================================================================================

    Private Sub SmartPrint_Rule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prt_SmartPrint_Rule.SelectedIndexChanged

        ' Only the scale rule (index 0) takes start, end and interval values. The other rules
        ' hide these boxes.
        If prt_SmartPrint_Rule.SelectedIndex = 0 Then
            prt_SmartPrint_StartLabel.Visible = True
            prt_SmartPrint_EndLabel.Visible = True
            prt_SmartPrint_IntervalLabel.Visible = True
            prt_SmartPrint_ScaleStartFactor.Visible = True
            ' Avoids problem with text changed event on load an an empty string causing exception
            If prt_SmartPrint_ScaleStartFactor.Text = "" Then
                ' The defaults 1.0, 1.0 and 0.1 match the fallbacks SmartPrint_Add_Click uses
                ' when a box cannot be parsed.
                prt_SmartPrint_ScaleStartFactor.Text = "1.0"
            End If
            prt_SmartPrint_ScaleEndFactor.Visible = True
            ' Avoids problem with text changed event on load an an empty string causing exception
            If prt_SmartPrint_ScaleEndFactor.Text = "" Then
                prt_SmartPrint_ScaleEndFactor.Text = "1.0"
            End If
            prt_SmartPrint_ScaleInterval.Visible = True
            ' Avoids problem with text changed event on load an an empty string causing exception
            If prt_SmartPrint_ScaleInterval.Text = "" Then
                prt_SmartPrint_ScaleInterval.Text = "0.1"
            End If
        Else
            ' Hiding the boxes keeps the typed values, so they come back if the scale rule is
            ' chosen again.
            prt_SmartPrint_StartLabel.Visible = False
            prt_SmartPrint_EndLabel.Visible = False
            prt_SmartPrint_IntervalLabel.Visible = False
            prt_SmartPrint_ScaleStartFactor.Visible = False
            prt_SmartPrint_ScaleEndFactor.Visible = False
            prt_SmartPrint_ScaleInterval.Visible = False
        End If

    End Sub

    '=======================================================================================================
    ' PRINT OPTIONS DIALOG
    '=======================================================================================================
    ' Purpose: Adds the chosen rule to the list of chosen rules
    '
    ' Postconditions: Name = SmartPrint_Add_Click
    '
    ' Parameters: Name = sender, Type = System.Object
    '                - Name = The object that raised this event
    '             Name = e, Type = System.EventArgs
    '                - Information about the event
    '
    ' Returns: Nothing
    '=======================================================================================================

    Private Sub SmartPrint_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prt_SmartPrint_AddButton.Click

        ' Both the rule list and the reset option list need a selection, because SelectedItem
        ' is Nothing otherwise and ToString cannot be called on it. Example text: "<rule>,
        ' Reset Option = <reset>". For a scale rule with the defaults, ", Start Factor = 1,
        ' End Factor = 1, Interval = 0.1" is appended, since Single.ToString drops the ".0".
        Dim stringRep As String = prt_SmartPrint_Rule.SelectedItem.ToString
        stringRep = stringRep & ", Reset Option = " & prt_SmartPrint_ResetOption.SelectedItem.ToString

        If prt_SmartPrint_Rule.SelectedIndex = 0 Then
            Dim start As Single
            Dim [end] As Single
            Dim interval As Single
            ' Each factor falls back on its own. Empty or non-numeric text makes CSng throw
            ' InvalidCastException, and only that box takes its default.
            Try
                start = CSng(prt_SmartPrint_ScaleStartFactor.Text)
            Catch ex As InvalidCastException
                start = 1.0F
            End Try
            Try
                [end] = CSng(prt_SmartPrint_ScaleEndFactor.Text)
            Catch ex As InvalidCastException
                [end] = 1.0F
            End Try
            Try
                interval = CSng(prt_SmartPrint_ScaleInterval.Text)
            Catch ex As InvalidCastException
                interval = 0.1F
            End Try
            ' rulesCollection and the list box are kept in step, so entry i in one matches
            ' entry i in the other. SmartPrint_Delete_Click removes both by the same index.
            rulesCollection.Add(New ScaleRule(CType(prt_SmartPrint_ResetOption.SelectedIndex, ResetOption), start, [end], interval))
            stringRep = stringRep & ", Start Factor = " & start.ToString & ", End Factor = " & [end].ToString & ", Interval = " & interval.ToString
        ElseIf prt_SmartPrint_Rule.SelectedIndex = 1 Then
            rulesCollection.Add(New LandscapeRule(CType(prt_SmartPrint_ResetOption.SelectedIndex, ResetOption)))
        ElseIf prt_SmartPrint_Rule.SelectedIndex = 2 Then
            rulesCollection.Add(New BestFitColumnRule(CType(prt_SmartPrint_ResetOption.SelectedIndex, ResetOption)))
        End If

        prt_SmartPrint_RulesCollection.Items.Add(stringRep)

        ' Delete is enabled only once at least one rule exists.
        prt_SmartPrint_DeleteButton.Enabled = True

        ' Draw focus rectangle
        prt_SmartPrint_RulesCollection.SelectedIndex = prt_SmartPrint_RulesCollection.Items.Count - 1

    End Sub

    '=======================================================================================================
    ' PRINT OPTIONS DIALOG
    '=======================================================================================================
    ' Purpose: Removes the selected rule from the list of chosen rules
    '
    ' Postconditions: Name = SmartPrint_Delete_Click
    '
    ' Parameters: Name = sender, Type = System.Object
    '                - Name = The object that raised this event
    '             Name = e, Type = System.EventArgs
    '                - Information about the event
    '
    ' Returns: Nothing
    '=======================================================================================================

    Private Sub SmartPrint_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prt_SmartPrint_DeleteButton.Click

        ' Remove from the collection
        rulesCollection.RemoveAt(prt_SmartPrint_RulesCollection.SelectedIndex)
        ' Remove from the display 
        prt_SmartPrint_RulesCollection.Items.RemoveAt(prt_SmartPrint_RulesCollection.SelectedIndex)

        ' Select first item 
        If prt_SmartPrint_RulesCollection.Items.Count > 0 Then
            ' Reselecting the first rule keeps SelectedIndex valid for the next Delete while
            ' rules remain.
            prt_SmartPrint_RulesCollection.SelectedIndex = 0
        Else
            ' With the list empty, SelectedIndex would be -1, so Delete stays off until a rule
            ' is added.
            prt_SmartPrint_DeleteButton.Enabled = False
        End If

    End Sub

    '=======================================================================================================
    ' PRINT OPTIONS DIALOG
    '=======================================================================================================
    ' Purpose: Warns when the text box does not hold a number
    '
    ' Postconditions: Name = Float_TextChanged
    '
    ' Parameters: Name = sender, Type = System.Object
    '                - Name = The object that raised this event
    '             Name = e, Type = System.EventArgs
    '                - Information about the event
    '
    ' Returns: Nothing
    '=======================================================================================================
    Private Sub Float_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles prt_Margin_Footer.TextChanged, prt_Margin_Header.TextChanged, prt_Margin_Bottom.TextChanged, prt_Margin_Right.TextChanged, prt_Margin_Left.TextChanged, prt_Margin_Top.TextChanged, _
                                                                                               prt_SmartPrint_ScaleStartFactor.TextChanged, prt_SmartPrint_ScaleEndFactor.TextChanged, prt_SmartPrint_ScaleInterval.TextChanged, prt_Gen_ZoomFactor.TextChanged
        ' The parsed value is discarded, because this only checks the text. Empty text is
        ' allowed so a box can be cleared while typing. Any keystroke that leaves unparsable
        ' text, such as "1a", raises the warning at once.
        Try
            If CType(sender, TextBox).Text <> "" Then
                Dim value As Single = CSng(CType(sender, TextBox).Text)
            End If
        Catch ex As InvalidCastException
            MessageBox.Show(rm.GetString("OnlyNumbersWarning"), rm.GetString("InvalidValueTitle"))
            ' Selecting the text lets the next keystroke replace the bad entry, and Focus
            ' brings the caret back to the box after the message box closes.
            CType(sender, TextBox).SelectAll()
            CType(sender, TextBox).Focus()
        End Try
    End Sub

    '=======================================================================================================
    ' PRINT OPTIONS DIALOG
    '=======================================================================================================
    ' Purpose: Warns when the text box does not hold an integer
    '
    ' Postconditions: Name = Integer_TextChanged
    '
    ' Parameters: Name = sender, Type = System.Object
    '                - Name = The object that raised this event
    '             Name = e, Type = System.EventArgs
    '                - Information about the event
    '
    ' Returns: Nothing
    '=======================================================================================================

    Private Sub Integer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles prt_Pag_ColumnEnd.TextChanged, prt_Pag_ColumnStart.TextChanged, prt_Pag_RowStart.TextChanged, prt_Pag_PageEnd.TextChanged, prt_Pag_PageStart.TextChanged, prt_Pag_FirstPageNumber.TextChanged, prt_Pag_RowEnd.TextChanged
        ' This is the same check as Float_TextChanged but uses CInt. CInt also accepts text
        ' with a fraction and rounds it, so "2.6" passes as 3. Empty text passes too.
        Try
            If CType(sender, TextBox).Text <> "" Then
                Dim value As Integer = CInt(CType(sender, TextBox).Text)
            End If
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            MessageBox.Show(rm.GetString("OnlyIntegersWarning"), rm.GetString("InvalidValueTitle"))
            CType(sender, TextBox).SelectAll()
            CType(sender, TextBox).Focus()
        End Try
    End Sub

    '=======================================================================================================
    ' PRINT OPTIONS DIALOG
    '=======================================================================================================
    ' Purpose: Shows the help page when F1 is pressed
    '
    ' Postconditions: Name = PrintOptionsDlg_KeyDown
    '
    ' Parameters: Name = sender, Type = System.Object
    '                - Name = The object that raised this event
    '             Name = e, Type = System.KeyEventArgs
    '                - Information about the keyDown event
    '
    ' Returns: Nothing
    '=======================================================================================================

    Private Sub PrintOptionsDlg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Setting Handled stops the key from being processed further once help is shown.
        If e.KeyCode = Keys.F1 Then
            e.Handled = True
            DisplayHelp(Me, "SDPrintDialog.html")
        End If
    End Sub

#End Region

End Class

#End Region
