' Copies the active sheet's print settings between the spread's PrintInfo and the dialog's
' controls, in a direction chosen by one flag. FormExchange drives the transfer: with isInit True
' it fills check boxes, text boxes and combo boxes from PrintInfo, and with False it reads the
' controls and writes PrintInfo back, scaling zoom and margins and raising negatives to zero on
' the way. Each Exchange helper handles one kind of control and takes the value ByRef, so one call
' serves both directions. Smart print rules go through the rulesCollection field, which is filled
' at init and assigned to the sheet on commit.
Imports CultureInfo = System.Globalization.CultureInfo


Partial Public Class PrintOptionsDlg
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Call with True to load the controls and with False to apply them. When a PrintInfo property
    ''' is passed to a ByRef helper parameter, VB copies it in and writes it back after the call,
    ''' which is how the False pass stores control values without explicit assignments.
    ''' </summary>
    Private Sub FormExchange(ByVal isInit As Boolean)

        '对于print info 对象中各属性的数据交换

        Dim intval As Integer

        'General
        Me.ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Preview, prt_Gen_Preview)
        Me.ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.UseMax, prt_Gen_UseMax)
        ' With negHide False the text is shown and read back unchanged, so an empty box stores an
        ' empty string.
        Me.ExchangeStringProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Printer, prt_Gen_Printer, False)
        Me.ExchangeStringProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.JobName, prt_Gen_JobName, False)
        Me.ExchangeStringProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.AbortMessage, prt_Gen_AbortMessage, False)
        Me.ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.BestFitCols, prt_Gen_BestFitCols)
        Me.ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.BestFitRows, prt_Gen_BestFitRows)
        If isInit Then
            ' PrintInfo keeps zoom as a fraction while the box shows a percentage, so a ZoomFactor
            ' of 0.75 is shown as 75.
            zoomFactor = CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.ZoomFactor * 100
            Me.ExchangeStringProp(isInit, zoomFactor, prt_Gen_ZoomFactor, False)
        Else
            Dim zoomText As String = Nothing
            Dim zoomValue As Single
            ' The text is read into a local first so that unparsable input can be rejected: if
            ' TryParse fails, zoomFactor keeps its earlier value, normally the one set at init,
            ' and entering "abc" leaves the zoom as it was.
            Me.ExchangeStringProp(isInit, zoomText, prt_Gen_ZoomFactor, False)
            If Single.TryParse(zoomText, zoomValue) Then zoomFactor = zoomValue
            If (zoomFactor < 0) Then zoomFactor = 0
            ' The percentage is turned back into a fraction: 150 stores 1.5, and a negative entry,
            ' already raised to 0 above, stores 0.
            CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.ZoomFactor = CSng(zoomFactor / 100)
        End If

        'Output
        Me.ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.ShowBorder, prt_Out_ShowBorder)
        Me.ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.ShowColor, prt_Out_ShowColor)
        Me.ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.ShowColumnHeaders, prt_Out_ShowColumnHeaders)
        Me.ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.ShowRowHeaders, prt_Out_ShowRowHeaders)
        Me.ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.ShowGrid, prt_Out_ShowGrid)
        Me.ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.ShowPrintDialog, prt_Out_ShowPrintDialog)
        Me.ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.ShowShadows, prt_Out_ShowShadows)

        ' SelectedIndex is used directly as the enum's numeric value, so the combo items must be
        ' in the same order as the enum values. The assignment after the exchange runs in both
        ' directions; at init it stores back the same value that was just read.
        intval = CType(CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.PrintType, Integer)
        Me.ExchangeEnumComboProp(isInit, intval, prt_Out_PrintType)
        CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.PrintType = CType(intval, PrintType)

        ' Orientation follows the same index-equals-value pattern as PrintType.
        intval = CType(CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Orientation, Integer)
        Me.ExchangeEnumComboProp(isInit, intval, prt_Out_Orientation)
        CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Orientation = CType(intval, PrintOrientation)


        'Headers and Footers
        If isInit Then
            ' Init only: the header option is preselected and the control-character list starts at
            ' its first entry; these two controls are not written to PrintInfo in this method.
            prt_HeadFoot_Header.Checked = True
            prt_HeadFoot_ControlChars.SelectedIndex = 0
        End If
        ' Header and footer text pass through unchanged, with no empty-box substitution.
        Me.ExchangeStringProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Header, prt_HeadFoot_HeaderText, False)
        Me.ExchangeStringProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Footer, prt_HeadFoot_FooterText, False)

        'Smart Print
        Me.ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.UseSmartPrint, prt_SmartPrint_UseSmartPrint)
        If isInit Then
            prt_SmartPrint_Rule.SelectedIndex = 0
            prt_SmartPrint_ResetOption.SelectedIndex = 0
            ' Fills both the rules list box and rulesCollection from the sheet's current rules.
            LoadRulesList(CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.SmartPrintRules)
        Else
            ' On commit the sheet's rules are replaced by whatever rulesCollection holds at this
            ' point.
            CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.SmartPrintRules = rulesCollection
        End If

        'Page
        Me.ExchangeStringProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.FirstPageNumber, prt_Pag_FirstPageNumber, False)

        intval = CType(CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.PageOrder, Integer)
        Me.ExchangeEnumComboProp(isInit, intval, prt_Pag_PageOrder)
        CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.PageOrder = CType(intval, PrintPageOrder)

        ' negHide True: a stored -1 shows as an empty box and an empty box is written back as -1,
        ' so a PageStart of -1 displays blank and clearing the box restores -1.
        Me.ExchangeStringProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.PageStart, prt_Pag_PageStart, True)
        Me.ExchangeStringProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.PageEnd, prt_Pag_PageEnd, True)
        Me.ExchangeStringProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.ColStart, prt_Pag_ColumnStart, True)
        Me.ExchangeStringProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.ColEnd, prt_Pag_ColumnEnd, True)
        Me.ExchangeStringProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.RowStart, prt_Pag_RowStart, True)
        Me.ExchangeStringProp(isInit, CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.RowEnd, prt_Pag_RowEnd, True)


        'Margins
        If isInit Then
            ' The margin fields hold PrintInfo's integer margins divided by 100, so a Margin.Top
            ' of 50 is shown as 0.5.
            marginsTop = CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Margin.Top / 100
            marginsLeft = CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Margin.Left / 100
            marginsRight = CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Margin.Right / 100
            marginsBottom = CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Margin.Bottom / 100
            marginsHeader = CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Margin.Header / 100
            marginsFooter = CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Margin.Footer / 100
            Me.ExchangeStringProp(isInit, marginsTop, prt_Margin_Top, False)
            Me.ExchangeStringProp(isInit, marginsLeft, prt_Margin_Left, False)
            Me.ExchangeStringProp(isInit, marginsRight, prt_Margin_Right, False)
            Me.ExchangeStringProp(isInit, marginsBottom, prt_Margin_Bottom, False)
            Me.ExchangeStringProp(isInit, marginsHeader, prt_Margin_Header, False)
            Me.ExchangeStringProp(isInit, marginsFooter, prt_Margin_Footer, False)
        Else
            ' Text is read into the margin fields first and negatives are raised to 0 afterwards,
            ' so an entry of -0.2 is stored as 0.
            Me.ExchangeStringProp(isInit, marginsTop, prt_Margin_Top, False)
            Me.ExchangeStringProp(isInit, marginsLeft, prt_Margin_Left, False)
            Me.ExchangeStringProp(isInit, marginsRight, prt_Margin_Right, False)
            Me.ExchangeStringProp(isInit, marginsBottom, prt_Margin_Bottom, False)
            Me.ExchangeStringProp(isInit, marginsHeader, prt_Margin_Header, False)
            Me.ExchangeStringProp(isInit, marginsFooter, prt_Margin_Footer, False)
            If (marginsTop < 0) Then marginsTop = 0
            If (marginsLeft < 0) Then marginsLeft = 0
            If (marginsRight < 0) Then marginsRight = 0
            If (marginsBottom < 0) Then marginsBottom = 0
            If (marginsHeader < 0) Then marginsHeader = 0
            If (marginsFooter < 0) Then marginsFooter = 0
            ' Multiplying by 100 reverses the display scaling, and CInt rounds to the nearest
            ' integer with ties going to the even one, so 1.25 stores 125.
            CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Margin.Top = CInt(marginsTop * 100)
            CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Margin.Left = CInt(marginsLeft * 100)
            CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Margin.Right = CInt(marginsRight * 100)
            CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Margin.Bottom = CInt(marginsBottom * 100)
            CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Margin.Header = CInt(marginsHeader * 100)
            CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.Margin.Footer = CInt(marginsFooter * 100)
        End If
    End Sub

    ''' <summary>
    ''' Adds one display line per rule to the list box and appends each rule to rulesCollection. The
    ''' loop reads the active sheet's SmartPrintRules, the same collection FormExchange passes in as
    ''' rules.
    ''' </summary>
    Private Sub LoadRulesList(ByVal rules As SmartPrintRulesCollection)
        Dim s As String
        prt_SmartPrint_RulesCollection.Items.Clear()
        Dim rule As SmartPrintRule

        For Each rule In CType(SpreadWrapper1, FpSpread).ActiveSheet.PrintInfo.SmartPrintRules
            rulesCollection.Add(rule)

            ' Every line starts with the rule kind and its reset option; only the three listed
            ' rule types set the prefix.
            If TypeOf rule Is ScaleRule Then
                s = "Scale Rule, Reset Option = " + rule.ResetOption.ToString()
            ElseIf TypeOf rule Is LandscapeRule Then
                s = "Landscape Rule, Reset Option = " + rule.ResetOption.ToString()
            ElseIf TypeOf rule Is BestFitColumnRule Then
                s = "Best Fit Column Rule, Reset Option = " + rule.ResetOption.ToString()
            End If
            ' Scale rules also list their start factor, end factor and interval after the common
            ' prefix.
            If TypeOf rule Is ScaleRule Then
                s = s + ", Start Factor = " + CType(rule, ScaleRule).StartFactor.ToString() + ", End Factor = " + CType(rule, ScaleRule).EndFactor.ToString() + ", Interval = " + CType(rule, ScaleRule).Interval.ToString()
            End If
            prt_SmartPrint_RulesCollection.Items.Add(s)

        Next

        ' The delete button is enabled only when at least one rule is listed, and in that case the
        ' first line is selected, so a selection always exists while the button is enabled.
        If prt_SmartPrint_RulesCollection.Items.Count = 0 Then
            prt_SmartPrint_DeleteButton.Enabled = False
        Else
            prt_SmartPrint_DeleteButton.Enabled = True
            prt_SmartPrint_RulesCollection.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all six separator labels; the drawing is delegated to
    ''' common.PaintSeparator with the label as sender.
    ''' </summary>
    Private Sub Label_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _
    prt_Pag_SettingsLabel.Paint, prt_Pag_RowLabel.Paint, prt_Pag_PageLabel.Paint, prt_Pag_ColumnLabel.Paint, _
     prt_Margin_RegionsLabel.Paint, prt_SmartPrint_OptionsLabel.Paint

        ' The sender identifies which label is being painted.
        common.PaintSeparator(sender, e)

    End Sub



#Region "Exchange Helper Functions"

    ''' <summary>
    ''' A Nothing textbox makes the call do nothing in either direction. negHide marks fields where
    ''' -1 means unset and is shown as blank.
    ''' </summary>
    Private Sub ExchangeStringProp(ByVal isInit As Boolean, ByRef val As String, ByVal textbox As System.Windows.Forms.TextBox, ByVal negHide As Boolean)
        If Not textbox Is Nothing Then
            If (isInit) Then
                ' If val is Nothing the negHide check is skipped and the Nothing is assigned to
                ' the box, which leaves it empty.
                If (negHide And Not (val Is Nothing)) Then
                    If (val.Equals("-1")) Then
                        textbox.Text = ""
                    Else
                        textbox.Text = val
                    End If
                Else
                    textbox.Text = val
                End If
            Else
                ' Only an empty box maps to "-1"; any other text, including spaces, is stored as
                ' typed.
                If (negHide And textbox.Text.Length = 0) Then
                    val = "-1"
                Else
                    val = textbox.Text
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Copies Checked to or from the Boolean; a Nothing check box leaves both sides unchanged.
    ''' </summary>
    Private Sub ExchangeBoolProp(ByVal isInit As Boolean, ByRef val As Boolean, ByVal checkBox As System.Windows.Forms.CheckBox)
        If Not checkBox Is Nothing Then
            If (isInit) Then
                checkBox.Checked = val
            Else
                val = checkBox.Checked
            End If
        End If
    End Sub

    ''' <summary>
    ''' No range check is made: at init val is used as the index as it is, and on commit a combo
    ''' with no selection yields SelectedIndex -1.
    ''' </summary>
    Private Sub ExchangeEnumComboProp(ByVal isInit As Boolean, ByRef val As Integer, ByVal comboBox As System.Windows.Forms.ComboBox)
        If Not comboBox Is Nothing Then
            If (isInit) Then
                comboBox.SelectedIndex = val
            Else
                val = comboBox.SelectedIndex

            End If
        End If
    End Sub


    ''' <summary>
    ''' The one- to six-pair overloads pack their button/value arguments into an EnumButtonList
    ''' array and forward to the array version. New EnumButtonList(n) creates n + 1 slots in VB, and
    ''' listCount keeps the loop to the n that are filled.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, ByVal button1 As Object, ByVal buttonVal1 As Integer)
        Dim list As EnumButtonList() = New EnumButtonList(1) {}
        list(0).button = button1
        list(0).buttonVal = buttonVal1

        ExchangeEnumProp(isInit, val, list, 1)
    End Sub


    ''' <summary>
    ''' Two pairs, packed the same way.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, ByVal button1 As Object, ByVal buttonVal1 As Integer, ByVal button2 As Object, ByVal buttonVal2 As Integer)
        Dim list As EnumButtonList() = New EnumButtonList(2) {}
        list(0).button = button1
        list(0).buttonVal = buttonVal1
        list(1).button = button2
        list(1).buttonVal = buttonVal2

        ExchangeEnumProp(isInit, val, list, 2)
    End Sub

    ''' <summary>
    ''' Three pairs, packed the same way.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, ByVal button1 As Object, ByVal buttonVal1 As Integer, ByVal button2 As Object, ByVal buttonVal2 As Integer, _
    ByVal button3 As Object, ByVal buttonVal3 As Integer)
        Dim list As EnumButtonList() = New EnumButtonList(3) {}
        list(0).button = button1
        list(0).buttonVal = buttonVal1
        list(1).button = button2
        list(1).buttonVal = buttonVal2
        list(2).button = button3
        list(2).buttonVal = buttonVal3

        ExchangeEnumProp(isInit, val, list, 3)
    End Sub

    ''' <summary>
    ''' Four pairs, packed the same way.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, ByVal button1 As Object, ByVal buttonVal1 As Integer, ByVal button2 As Object, ByVal buttonVal2 As Integer, _
    ByVal button3 As Object, ByVal buttonVal3 As Integer, ByVal button4 As Object, ByVal buttonVal4 As Integer)
        Dim list As EnumButtonList() = New EnumButtonList(4) {}
        list(0).button = button1
        list(0).buttonVal = buttonVal1
        list(1).button = button2
        list(1).buttonVal = buttonVal2
        list(2).button = button3
        list(2).buttonVal = buttonVal3
        list(3).button = button4
        list(3).buttonVal = buttonVal4

        ExchangeEnumProp(isInit, val, list, 4)
    End Sub

    ''' <summary>
    ''' Five pairs, packed the same way.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, ByVal button1 As Object, ByVal buttonVal1 As Integer, ByVal button2 As Object, ByVal buttonVal2 As Integer, _
     ByVal button3 As Object, ByVal buttonVal3 As Integer, ByVal button4 As Object, ByVal buttonVal4 As Integer, ByVal button5 As Object, ByVal buttonVal5 As Integer)
        Dim list As EnumButtonList() = New EnumButtonList(5) {}
        list(0).button = button1
        list(0).buttonVal = buttonVal1
        list(1).button = button2
        list(1).buttonVal = buttonVal2
        list(2).button = button3
        list(2).buttonVal = buttonVal3
        list(3).button = button4
        list(3).buttonVal = buttonVal4
        list(4).button = button5
        list(4).buttonVal = buttonVal5

        ExchangeEnumProp(isInit, val, list, 5)
    End Sub

    ''' <summary>
    ''' Six pairs, packed the same way.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, ByVal button1 As Object, ByVal buttonVal1 As Integer, ByVal button2 As Object, ByVal buttonVal2 As Integer, _
     ByVal button3 As Object, ByVal buttonVal3 As Integer, ByVal button4 As Object, ByVal buttonVal4 As Integer, ByVal button5 As Object, ByVal buttonVal5 As Integer, _
     ByVal button6 As Object, ByVal buttonVal6 As Integer)
        Dim list As EnumButtonList() = New EnumButtonList(6) {}
        list(0).button = button1
        list(0).buttonVal = buttonVal1
        list(1).button = button2
        list(1).buttonVal = buttonVal2
        list(2).button = button3
        list(2).buttonVal = buttonVal3
        list(3).button = button4
        list(3).buttonVal = buttonVal4
        list(4).button = button5
        list(4).buttonVal = buttonVal5
        list(5).button = button6
        list(5).buttonVal = buttonVal6
        ExchangeEnumProp(isInit, val, list, 6)
    End Sub


    ''' <summary>
    ''' Maps an integer to a set of buttons and back. Radio buttons act as exclusive choices, and
    ''' other buttons act as bit flags. Checked is reached through late binding on Object, so any
    ''' button object with a Checked property can be used.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, ByVal list As EnumButtonList(), ByVal listCount As Integer)
        If isInit Then
            For i As Integer = 0 To listCount - 1
                ' A radio button is checked only when val equals its value exactly, so at most the
                ' buttons sharing that value end up checked.
                If TypeOf list(i).button Is RadioButton Then
                    If (val = list(i).buttonVal) Then

                        list(i).button.Checked = True
                    Else


                        list(i).button.Checked = False
                    End If
                ElseIf list(i).buttonVal = 0 Then
                    If (val = 0) Then
                        list(i).button.Checked = True
                    Else
                        list(i).button.Checked = False
                    End If
                Else
                    ' Flag test: with val 5, a button with value 4 is checked, because 5 And 4 =
                    ' 4, and a button with value 2 is unchecked, because 5 And 2 = 0.
                    If ((val And list(i).buttonVal) = list(i).buttonVal) Then
                        list(i).button.Checked = True
                    Else
                        list(i).button.Checked = False
                    End If
                End If
            Next
        Else
            ' On commit the value is rebuilt from scratch as the OR of the checked buttons'
            ' values: checking the buttons for 1 and 4 gives 5, and checking none gives 0.
            val = 0

            For i As Integer = 0 To listCount - 1
                If (list(i).button.Checked = True) Then
                    val = val Or list(i).buttonVal
                End If
            Next
        End If

    End Sub
#End Region


End Class
