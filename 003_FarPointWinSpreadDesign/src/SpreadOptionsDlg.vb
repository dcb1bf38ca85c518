' Lets a user edit the behaviour settings of one spread control in a tabbed dialog, moving each
' value between a spread property and the check box or radio button for it. Load first fills
' captions from common.rm, if present, and then calls FormExchange(True) to read the spread into
' the controls. OK calls FormExchange(False) to write the controls back into the spread, while
' Cancel only closes. Boolean settings go through ExchangeBoolProp. Enum settings go through
' ExchangeEnumProp, whose fixed-size overloads pack control/value pairs into an EnumButtonList
' array for one shared routine. Both helpers take the property ByRef, so VB assigns the result
' back to the property when the call returns.
Imports System.ComponentModel

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.SpreadWrapper
Partial Class SpreadOptionsDlg

    ''' <summary>
    ''' The spread whose properties the dialog edits, set only by the first constructor;
    ''' FormExchange reads and writes it directly.
    ''' </summary>
    Dim SpreadWrapper1 As FarPoint.SpreadWrapper.SpreadWrapper
    ''' <summary>
    ''' Stores the spread before InitializeComponent runs, so it is ready by the time Load calls
    ''' FormExchange.
    ''' </summary>
    Public Sub New(ByVal spread As FarPoint.SpreadWrapper.SpreadWrapper)
        MyBase.New()
        SpreadWrapper1 = spread

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub
    ''' <summary>
    ''' Leaves SpreadWrapper1 as Nothing, and FormExchange dereferences it in every call, so a form
    ''' loaded through this constructor needs the spread supplied some other way first.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Each line pairs one spread property with its control(s). Because the helpers take the
    ''' property ByRef, VB writes the returned value into the property after every call: with isInit
    ''' True that is the unchanged value, and with isInit False it is the value read from the form.
    ''' Adding a setting here only needs a new helper call with the matching control.
    ''' </summary>
    Private Sub FormExchange(ByVal isInit As Boolean)
        ' Copy values from our copy of the properties to our form
        ' OR (depending on if the isInit parameter is True) copy
        ' values to our copy of the properties
        ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).AllowEditOverflow, spOpt_Edit_AllowEditOverflow)
        ExchangeBoolProp(isInit, SpreadWrapper1.EditModePermanent, spOpt_Edit_EditModePermanent)
        ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).EditModeReplace, spOpt_Edit_EditModeReplace)
        ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).MoveActiveOnFocus, spOpt_Edit_MoveActiveOnFocus)

        ExchangeBoolProp(isInit, SpreadWrapper1.AllowDragDrop, spOpt_Gen_AllowDragDrop)
        ExchangeBoolProp(isInit, SpreadWrapper1.AllowDragFill, spOpt_Gen_AllowDragFill)
        ExchangeBoolProp(isInit, SpreadWrapper1.AllowUserFormulas, spOpt_Gen_AllowUserFormulas)
        ExchangeBoolProp(isInit, SpreadWrapper1.AutoClipboard, spOpt_Gen_AutoClipboard)
        ' The NoHeaders control is tied to 0 and the AllHeaders control to both header flags ORed
        ' together. If these are check boxes and the spread holds RowHeaders Or ColumnHeaders,
        ' loading checks RowHeaders, ColumnHeaders and AllHeaders and clears NoHeaders, and saving
        ' ORs the checked values back to the same flags. If they are radio buttons, only the one
        ' whose value equals the property exactly is checked.
        ExchangeEnumProp(isInit, CType(SpreadWrapper1, FpSpread).ClipboardOptions, spOpt_Gen_NoHeaders, 0, spOpt_Gen_RowHeaders, ClipboardOptions.RowHeaders, spOpt_Gen_ColumnHeaders, ClipboardOptions.ColumnHeaders, spOpt_Gen_AllHeaders, ClipboardOptions.RowHeaders Or ClipboardOptions.ColumnHeaders)
        ' Three mutually exclusive policies; whichever of the three controls is checked supplies
        ' the saved value.
        ExchangeEnumProp(isInit, SpreadWrapper1.TabStripPolicy, spOpt_Gen_TabStrip_Always, TabStripPolicy.Always, spOpt_Gen_TabStrip_Never, TabStripPolicy.Never, spOpt_Gen_TabStrip_AsNeeded, TabStripPolicy.AsNeeded)

        ' The ratio is not an on/off or enum value, so it is converted by hand: the spread keeps a
        ' fraction and the control shows a percentage, for example 0.25 shown as 25.
        If isInit = True Then
            spOpt_Gen_TabStripRatio.Value = CDec(CType(SpreadWrapper1, FpSpread).TabStripRatio * 100)

        Else
            ' Divides the control's Value by 100 before converting to Double, so 25 becomes 0.25.
            CType(SpreadWrapper1, FpSpread).TabStripRatio = CDbl(spOpt_Gen_TabStripRatio.Value / 100)
        End If

        ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ScrollBarMaxAlign, spOpt_SB_ScrollBarMaxAlign)
        ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).ScrollBarShowMax, spOpt_SB_ScrollBarShowMax)
        ' The horizontal and vertical scroll bars use separate control groups but the same
        ' ScrollBarPolicy values.
        ExchangeEnumProp(isInit, SpreadWrapper1.HorizontalScrollBarPolicy, spOpt_SB_HSB_Always, ScrollBarPolicy.Always, spOpt_SB_HSB_Never, ScrollBarPolicy.Never, spOpt_SB_HSB_AsNeeded, ScrollBarPolicy.AsNeeded)
        ExchangeEnumProp(isInit, SpreadWrapper1.VerticalScrollBarPolicy, spOpt_SB_VSB_Always, ScrollBarPolicy.Always, spOpt_SB_VSB_Never, ScrollBarPolicy.Never, spOpt_SB_VSB_AsNeeded, ScrollBarPolicy.AsNeeded)
        ' Only two controls feed ScrollBarTrackPolicy. When saving, the property becomes the OR of
        ' the checked ones, so it is 0 if neither is checked and Vertical Or Horizontal if both
        ' are.
        ExchangeEnumProp(isInit, CType(SpreadWrapper1, FpSpread).ScrollBarTrackPolicy, spOpt_SB_SBTrack_Vertical, ScrollBarTrackPolicy.Vertical, spOpt_SB_SBTrack_Horizontal, ScrollBarTrackPolicy.Horizontal)
        ExchangeEnumProp(isInit, CType(SpreadWrapper1, FpSpread).ScrollTipPolicy, spOpt_SB_ScrollTip_Vertical, ScrollTipPolicy.Vertical, spOpt_SB_ScrollTip_Horizontal, ScrollTipPolicy.Horizontal)

        ' Alignment and display policy are separate properties for columns and rows, so each axis
        ' takes two calls.
        ExchangeEnumProp(isInit, CType(SpreadWrapper1, FpSpread).ColumnSplitBoxAlignment, spOpt_SplitBox_Col_Leading, SplitBoxAlignment.Leading, spOpt_SplitBox_Col_Trailing, SplitBoxAlignment.Trailing)
        ExchangeEnumProp(isInit, CType(SpreadWrapper1, FpSpread).ColumnSplitBoxPolicy, spOpt_SplitBox_Col_Always, SplitBoxPolicy.Always, spOpt_SplitBox_Col_AsNeeded, SplitBoxPolicy.AsNeeded, spOpt_SplitBox_Col_Never, SplitBoxPolicy.Never)
        ExchangeEnumProp(isInit, CType(SpreadWrapper1, FpSpread).RowSplitBoxAlignment, spOpt_SplitBox_Row_Leading, SplitBoxAlignment.Leading, spOpt_SplitBox_Row_Trailing, SplitBoxAlignment.Trailing)
        ExchangeEnumProp(isInit, CType(SpreadWrapper1, FpSpread).RowSplitBoxPolicy, spOpt_SplitBox_Row_Always, SplitBoxPolicy.Always, spOpt_SplitBox_Row_AsNeeded, SplitBoxPolicy.AsNeeded, spOpt_SplitBox_Row_Never, SplitBoxPolicy.Never)

        ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).AllowCellOverflow, spOpt_View_AllowCellOverflow)
        ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).CellNoteIndicatorVisible, spOpt_View_CellNoteIndicatorVisible)
        ExchangeBoolProp(isInit, CType(SpreadWrapper1, FpSpread).RetainSelectionBlock, spOpt_View_RetainSelectionBlock)
        ' Six values, the largest overload. The CheckedChanged handlers further down keep Always
        ' from being checked together with any of the other five.
        ExchangeEnumProp(isInit, CType(SpreadWrapper1, FpSpread).ButtonDrawMode, spOpt_View_ButtonDrawMode_Always, ButtonDrawModes.Always, spOpt_View_ButtonDrawMode_CurrentCell, ButtonDrawModes.CurrentCell, spOpt_View_ButtonDrawMode_CurrentColumn, ButtonDrawModes.CurrentColumn, spOpt_View_ButtonDrawMode_CurrentRow, ButtonDrawModes.CurrentRow, spOpt_View_ButtonDrawMode_AlwaysPrimary, ButtonDrawModes.AlwaysPrimary, spOpt_View_ButtonDrawMode_AlwaysSecondary, ButtonDrawModes.AlwaysSecondary)
        ' The line continuation only splits the argument list; this is still the four-pair
        ' overload.
        ExchangeEnumProp(isInit, SpreadWrapper1.SelectionBlockOptions, spOpt_View_SelectBlockOptions_Cells, SelectionBlockOptions.Cells, spOpt_View_SelectBlockOptions_Rows, SelectionBlockOptions.Rows, spOpt_View_SelectBlockOptions_Columns, _
        SelectionBlockOptions.Columns, spOpt_View_SelectBlockOptions_Sheet, SelectionBlockOptions.Sheet)

    End Sub

    ''' <summary>
    ''' One handler serves every control listed and passes its paint event straight to
    ''' PaintSeparator.
    ''' </summary>
    Private Sub Label_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
                Handles spOpt_View_CellButtons.Paint, spOpt_View_Settings.Paint, spOpt_SplitBox_RowDisplay.Paint, _
                spOpt_SplitBox_ColDisplay.Paint, spOpt_SplitBox_ColAlign.Paint, spOpt_Gen_TabStrip.Paint, _
                spOpt_Gen_Settings.Paint, spOpt_Gen_ClipOptions.Paint, spOpt_View_BlockMode.Paint, spOpt_SB_VertScrollBar.Paint, spOpt_SB_HorzScrollBar.Paint, _
                spOpt_SB_Tracking.Paint, spOpt_SB_Settings.Paint, spOpt_SB_ScrollTip.Paint, spOpt_EditSettings.Paint, spOpt_SplitBox_RowAlign.Paint
        PaintSeparator(sender, e)
    End Sub
    ''' <summary>
    ''' The CheckBox is the only source or target of the value. val is ByRef, so the caller's
    ''' property receives the assignment in the save direction.
    ''' </summary>
    Private Sub ExchangeBoolProp(ByVal isInit As Boolean, ByRef val As Boolean, ByVal checkBox As CheckBox)
        If isInit = True Then
            checkBox.Checked = val
        Else
            val = checkBox.Checked
        End If
    End Sub

    ''' <summary>
    ''' Each fixed-arity overload packs its arguments into EnumButtonList entries and passes the
    ''' number filled as listCount. The core routine reads only that many entries.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, _
                                ByVal button1 As Object, ByVal buttonVal1 As Integer)
        ' Filled from index 0 up; listCount tells the core routine where the real pairs end.
        Dim list(1) As EnumButtonList
        list(0).button = button1
        list(0).buttonVal = buttonVal1
        ExchangeEnumProp(isInit, val, list, 1)
    End Sub


    ''' <summary>
    ''' Same packing as the one-pair overload, with two pairs.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, _
                                ByVal button1 As Object, ByVal buttonVal1 As Integer, _
                                ByVal button2 As Object, ByVal buttonVal2 As Integer)
        Dim list(2) As EnumButtonList
        list(0).button = button1
        list(0).buttonVal = buttonVal1
        list(1).button = button2
        list(1).buttonVal = buttonVal2
        ExchangeEnumProp(isInit, val, list, 2)
    End Sub

    ''' <summary>
    ''' Three pairs, used for the Always/Never/AsNeeded style policies.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, _
                                ByVal button1 As Object, ByVal buttonVal1 As Integer, _
                                ByVal button2 As Object, ByVal buttonVal2 As Integer, _
                                ByVal button3 As Object, ByVal buttonVal3 As Integer)
        Dim list(3) As EnumButtonList
        list(0).button = button1
        list(0).buttonVal = buttonVal1
        list(1).button = button2
        list(1).buttonVal = buttonVal2
        list(2).button = button3
        list(2).buttonVal = buttonVal3
        ExchangeEnumProp(isInit, val, list, 3)
    End Sub
    ''' <summary>
    ''' Four pairs, used for ClipboardOptions and SelectionBlockOptions.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, _
                                ByVal button1 As Object, ByVal buttonVal1 As Integer, _
                                ByVal button2 As Object, ByVal buttonVal2 As Integer, _
                                ByVal button3 As Object, ByVal buttonVal3 As Integer, _
                                ByVal button4 As Object, ByVal buttonVal4 As Integer)
        Dim list(4) As EnumButtonList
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
    ''' Five pairs, packed the same way as the smaller overloads.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, _
                                    ByVal button1 As Object, ByVal buttonVal1 As Integer, _
                                    ByVal button2 As Object, ByVal buttonVal2 As Integer, _
                                    ByVal button3 As Object, ByVal buttonVal3 As Integer, _
                                    ByVal button4 As Object, ByVal buttonVal4 As Integer, _
                                    ByVal button5 As Object, ByVal buttonVal5 As Integer)
        Dim list(5) As EnumButtonList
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
    ''' Six pairs, used for ButtonDrawMode.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, _
                                   ByVal button1 As Object, ByVal buttonVal1 As Integer, _
                                   ByVal button2 As Object, ByVal buttonVal2 As Integer, _
                                   ByVal button3 As Object, ByVal buttonVal3 As Integer, _
                                   ByVal button4 As Object, ByVal buttonVal4 As Integer, _
                                   ByVal button5 As Object, ByVal buttonVal5 As Integer, _
                                   ByVal button6 As Object, ByVal buttonVal6 As Integer)
        Dim list(6) As EnumButtonList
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
    ''' button is typed Object, so .Checked is late-bound and each control passed in must expose a
    ''' Checked property. Loading sets every listed control to checked or unchecked, so none keeps a
    ''' stale state. Saving rebuilds val from nothing and never keeps bits of the old value.
    ''' </summary>
    Private Sub ExchangeEnumProp(ByVal isInit As Boolean, ByRef val As Integer, _
                                    ByVal list() As EnumButtonList, ByVal listCount As Integer)
        ' Enumerated properties are handled a little differently.  When the form
        ' is being initialized, the property value determines which button is checked.
        ' When the form is returning control back to the property grid and properties
        ' are being set, the value of a property is determined by combining the 
        ' buttonVal values of the checked buttons.  Note that for radio buttons, we simply copy
        ' the buttonVal of the checked button.
        If isInit = True Then
            ' Only indices 0 to listCount - 1 are visited; anything later in the array is ignored.
            Dim i As Integer
            For i = 0 To listCount - 1
                ' A radio button stands for one exact value: with val equal to Rows, only the Rows
                ' button is checked, even if another button's value shares bits with it.
                If TypeOf list(i).button Is RadioButton Then
                    If val = list(i).buttonVal Then
                        list(i).button.Checked = True
                    Else
                        list(i).button.Checked = False
                    End If
                Else
                    ' A zero value cannot be tested with a bit mask, because val And 0 = 0 is
                    ' always true. It is checked only when val is exactly 0, which keeps a "none"
                    ' box from being ticked alongside every other setting.
                    If list(i).buttonVal = 0 Then
                        If val = 0 Then
                            list(i).button.Checked = True
                        Else
                            list(i).button.Checked = False
                        End If
                    Else
                        ' The box is checked only when all of its bits are present in val. A
                        ' combined value such as RowHeaders Or ColumnHeaders is therefore checked
                        ' only when both bits are set, while a single-flag box is checked whenever
                        ' its flag appears.
                        If (val And list(i).buttonVal) = list(i).buttonVal Then
                            list(i).button.Checked = True
                        Else
                            list(i).button.Checked = False
                        End If
                    End If
                End If
            Next i

        Else
            ' Starts from 0 so unchecked controls contribute nothing. A checked control whose
            ' value is 0 also leaves val unchanged.
            val = 0
            Dim i As Integer
            For i = 0 To listCount - 1
                ' ORing every checked control's value handles check-box flag sets and radio groups
                ' with the same code. With one radio button checked, the result is exactly that
                ' button's value.
                If list(i).button.Checked = True Then
                    val = val Or list(i).buttonVal
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Captions are applied before the values. FormExchange(True) runs even when no resources are
    ''' loaded, so the controls always reflect the spread, and in that case they keep their designer
    ''' text.
    ''' </summary>
    Private Sub SpreadOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
                                        Handles MyBase.Load
        ' Every caption lookup goes through common.rm, so the whole block is skipped when it is
        ' Nothing.
        If Not common.rm Is Nothing Then

            Me.Text = common.rm.GetString("SpreadOpt_Title")

            spOpt_TabEdit.Text = common.rm.GetString("spOpt_TabEdit")
            spOpt_TabScrollBars.Text = common.rm.GetString("spOpt_TabScrollBars")
            spOpt_TabGeneral.Text = common.rm.GetString("spOpt_TabGeneral")
            spOpt_TabSplitBox.Text = common.rm.GetString("spOpt_TabSplitBox")
            spOpt_TabView.Text = common.rm.GetString("spOpt_TabView")

            spOpt_Edit_MoveActiveOnFocus.Text = common.rm.GetString("spOpt_Edit_MoveActiveOnFocus")
            spOpt_Edit_EditModeReplace.Text = common.rm.GetString("spOpt_Edit_EditModeReplace")
            spOpt_Edit_EditModePermanent.Text = common.rm.GetString("spOpt_Edit_EditModePermanent")
            spOpt_Edit_AllowEditOverflow.Text = common.rm.GetString("spOpt_Edit_AllowEditOverflow")
            spOpt_EditSettings.Text = common.rm.GetString("spOpt_EditSettings")

            spOpt_SB_VSB_Always.Text = common.rm.GetString("spOpt_SB_VSB_Always")
            spOpt_SB_VSB_Never.Text = common.rm.GetString("spOpt_SB_VSB_Never")
            spOpt_SB_VSB_AsNeeded.Text = common.rm.GetString("spOpt_SB_VSB_AsNeeded")
            spOpt_SB_VertScrollBar.Text = common.rm.GetString("spOpt_SB_VertScrollBar")

            spOpt_SB_HSB_Always.Text = common.rm.GetString("spOpt_SB_HSB_Always")
            spOpt_SB_HSB_Never.Text = common.rm.GetString("spOpt_SB_HSB_Never")
            spOpt_SB_HSB_AsNeeded.Text = common.rm.GetString("spOpt_SB_HSB_AsNeeded")
            spOpt_SB_HorzScrollBar.Text = common.rm.GetString("spOpt_SB_HorzScrollBar")

            spOpt_SB_ScrollTip_Horizontal.Text = common.rm.GetString("spOpt_SB_ScrollTip_Horizontal")
            spOpt_SB_ScrollTip_Vertical.Text = common.rm.GetString("spOpt_SB_ScrollTip_Vertical")
            spOpt_SB_ScrollTip.Text = common.rm.GetString("spOpt_SB_ScrollTip")
            spOpt_SB_SBTrack_Horizontal.Text = common.rm.GetString("spOpt_SB_SBTrack_Horizontal")
            spOpt_SB_SBTrack_Vertical.Text = common.rm.GetString("spOpt_SB_SBTrack_Vertical")
            spOpt_SB_Tracking.Text = common.rm.GetString("spOpt_SB_Tracking")
            spOpt_SB_Settings.Text = common.rm.GetString("spOpt_SB_Settings")

            spOpt_SB_ScrollBarShowMax.Text = common.rm.GetString("spOpt_SB_ScrollBarShowMax")
            spOpt_SB_ScrollBarMaxAlign.Text = common.rm.GetString("spOpt_SB_ScrollBarMaxAlign")

            spOpt_Gen_RowHeaders.Text = common.rm.GetString("spOpt_Gen_RowHeaders")
            spOpt_Gen_NoHeaders.Text = common.rm.GetString("spOpt_Gen_NoHeaders")
            spOpt_Gen_ColumnHeaders.Text = common.rm.GetString("spOpt_Gen_ColumnHeaders")
            spOpt_Gen_ClipOptions.Text = common.rm.GetString("spOpt_Gen_ClipOptions")
            spOpt_Gen_AllHeaders.Text = common.rm.GetString("spOpt_Gen_AllHeaders")
            spOpt_Gen_TabStripRatioLabel.Text = common.rm.GetString("spOpt_Gen_TabStripRatioLabel")
            spOpt_Gen_TabStrip_AsNeeded.Text = common.rm.GetString("spOpt_Gen_TabStrip_AsNeeded")
            spOpt_Gen_TabStrip_Never.Text = common.rm.GetString("spOpt_Gen_TabStrip_Never")
            spOpt_Gen_TabStrip_Always.Text = common.rm.GetString("spOpt_Gen_TabStrip_Always")
            spOpt_Gen_TabStrip.Text = common.rm.GetString("spOpt_Gen_TabStrip")
            spOpt_Gen_Settings.Text = common.rm.GetString("spOpt_Gen_Settings")
            spOpt_Gen_AutoClipboard.Text = common.rm.GetString("spOpt_Gen_AutoClipboard")
            spOpt_Gen_AllowUserFormulas.Text = common.rm.GetString("spOpt_Gen_AllowUserFormulas")
            spOpt_Gen_AllowDragFill.Text = common.rm.GetString("spOpt_Gen_AllowDragFill")
            spOpt_Gen_AllowDragDrop.Text = common.rm.GetString("spOpt_Gen_AllowDragDrop")

            spOpt_SplitBox_RowDisplay.Text = common.rm.GetString("spOpt_SplitBox_RowDisplay")
            spOpt_SplitBox_Row_Always.Text = common.rm.GetString("spOpt_SplitBox_Row_Always")
            spOpt_SplitBox_Row_Never.Text = common.rm.GetString("spOpt_SplitBox_Row_Never")
            spOpt_SplitBox_Row_AsNeeded.Text = common.rm.GetString("spOpt_SplitBox_Row_AsNeeded")
            spOpt_SplitBox_Row_Trailing.Text = common.rm.GetString("spOpt_SplitBox_Row_Trailing")
            spOpt_SplitBox_RowAlign.Text = common.rm.GetString("spOpt_SplitBox_RowAlign")
            spOpt_SplitBox_Row_Leading.Text = common.rm.GetString("spOpt_SplitBox_Row_Leading")

            spOpt_SplitBox_ColDisplay.Text = common.rm.GetString("spOpt_SplitBox_ColDisplay")
            spOpt_SplitBox_Col_Always.Text = common.rm.GetString("spOpt_SplitBox_Col_Always")
            spOpt_SplitBox_Col_Never.Text = common.rm.GetString("spOpt_SplitBox_Col_Never")
            spOpt_SplitBox_Col_AsNeeded.Text = common.rm.GetString("spOpt_SplitBox_Col_AsNeeded")
            spOpt_SplitBox_ColAlign.Text = common.rm.GetString("spOpt_SplitBox_ColAlign")
            spOpt_SplitBox_Col_Leading.Text = common.rm.GetString("spOpt_SplitBox_Col_Leading")
            spOpt_SplitBox_Col_Trailing.Text = common.rm.GetString("spOpt_SplitBox_Col_Trailing")

            spOpt_View_GroupBox1.Text = common.rm.GetString("spOpt_View_GroupBox1")
            spOpt_View_SelectBlockOptions_Sheet.Text = common.rm.GetString("spOpt_View_SelectBlockOptions_Sheet")
            spOpt_View_SelectBlockOptions_Columns.Text = common.rm.GetString("spOpt_View_SelectBlockOptions_Columns")
            spOpt_View_SelectBlockOptions_Rows.Text = common.rm.GetString("spOpt_View_SelectBlockOptions_Rows")
            spOpt_View_SelectBlockOptions_Cells.Text = common.rm.GetString("spOpt_View_SelectBlockOptions_Cells")
            spOpt_View_ButtonDrawMode_AlwaysSecondary.Text = common.rm.GetString("spOpt_View_ButtonDrawMode_AlwaysSecondary")
            spOpt_View_ButtonDrawMode_AlwaysPrimary.Text = common.rm.GetString("spOpt_View_ButtonDrawMode_AlwaysPrimary")
            spOpt_View_ButtonDrawMode_CurrentRow.Text = common.rm.GetString("spOpt_View_ButtonDrawMode_CurrentRow")
            spOpt_View_ButtonDrawMode_CurrentColumn.Text = common.rm.GetString("spOpt_View_ButtonDrawMode_CurrentColumn")
            spOpt_View_ButtonDrawMode_CurrentCell.Text = common.rm.GetString("spOpt_View_ButtonDrawMode_CurrentCell")
            spOpt_View_ButtonDrawMode_Always.Text = common.rm.GetString("spOpt_View_ButtonDrawMode_Always")
            spOpt_View_BlockMode.Text = common.rm.GetString("spOpt_View_BlockMode")
            spOpt_View_CellButtons.Text = common.rm.GetString("spOpt_View_CellButtons")
            spOpt_View_RetainSelectionBlock.Text = common.rm.GetString("spOpt_View_RetainSelectionBlock")
            spOpt_View_CellNoteIndicatorVisible.Text = common.rm.GetString("spOpt_View_CellNoteIndicatorVisible")
            spOpt_View_AllowCellOverflow.Text = common.rm.GetString("spOpt_View_AllowCellOverflow")
            spOpt_View_Settings.Text = common.rm.GetString("spOpt_View_Settings")

            spOpt_Cancel.Text = common.rm.GetString("spOpt_Cancel")
            spOpt_OK.Text = common.rm.GetString("spOpt_OK")
            spOpt_Help.Text = common.rm.GetString("spOpt_Help")
        End If
        ' Setting Checked here fires the ButtonDrawMode CheckedChanged handlers, so their clearing
        ' rules also apply to the loaded values.
        FormExchange(True)
    End Sub


    ''' <summary>
    ''' The only path that writes the form back into the spread.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles spOpt_OK.Click
        ' Writes the values before DialogResult is set, so the spread already holds the new
        ' settings when the caller sees OK.
        FormExchange(False)
        ' Setting DialogResult on a form shown with ShowDialog closes it and returns this value to
        ' the caller.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Leaves the spread as Load found it, because FormExchange(False) is never called on this
    ''' path.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles spOpt_Cancel.Click
        ' Closes a modally shown form and reports Cancel to the caller.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ' Since the end-user can only select a single button draw mode, we try to
    ' emulate radio buttons by clearing all the other buttons when any one gets
    ' checked.
    Private Sub spOpt_View_ButtonDrawMode_Always_CheckedChanged( _
                    ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles spOpt_View_ButtonDrawMode_Always.CheckedChanged
        ' Acts only when the box becomes checked. Clearing the others raises their CheckedChanged
        ' events, but those handlers do nothing on an uncheck, so the events cannot bounce back
        ' and forth.
        If spOpt_View_ButtonDrawMode_Always.Checked = True Then
            spOpt_View_ButtonDrawMode_AlwaysPrimary.Checked = False
            spOpt_View_ButtonDrawMode_AlwaysSecondary.Checked = False
            spOpt_View_ButtonDrawMode_CurrentRow.Checked = False
            spOpt_View_ButtonDrawMode_CurrentColumn.Checked = False
            spOpt_View_ButtonDrawMode_CurrentCell.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The five non-Always modes may be checked together and are ORed when saved. Only Always is
    ''' made exclusive against them.
    ''' </summary>
    Private Sub spOpt_View_ButtonDrawMode_Others_CheckedChanged( _
                    ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles spOpt_View_ButtonDrawMode_CurrentCell.CheckedChanged, _
                    spOpt_View_ButtonDrawMode_CurrentColumn.CheckedChanged, _
                    spOpt_View_ButtonDrawMode_CurrentRow.CheckedChanged, _
                    spOpt_View_ButtonDrawMode_AlwaysPrimary.CheckedChanged, _
                    spOpt_View_ButtonDrawMode_AlwaysSecondary.CheckedChanged
        ' The sender is cast to CheckBox, so every control in the Handles list must be a CheckBox.
        ' Unchecking Always re-enters the other handler, which ignores an uncheck.
        If CType(sender, CheckBox).Checked = True Then
            spOpt_View_ButtonDrawMode_Always.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Passes this form and a fixed page name to DisplayHelp.
    ''' </summary>
    Private Sub spOpt_Help_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles spOpt_Help.Click
        DisplayHelp(Me, "SDSpreadDialog.html")
    End Sub

    ''' <summary>
    ''' Sends F1 to the same routine as the Help button.
    ''' </summary>
    Private Sub SpreadOptionsDlg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Marks the key as handled before help is shown, so later key handlers treat F1 as
            ' consumed.
            e.Handled = True
            spOpt_Help_Click(sender, System.EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Pairs a control with the integer value it stands for, so the core ExchangeEnumProp can treat
    ''' any enum property as a plain Integer.
    ''' </summary>
    Private Structure EnumButtonList
        ''' <summary>
        ''' Object rather than a specific control type, so radio buttons and check boxes fit the
        ''' same list; the core routine tells them apart with TypeOf.
        ''' </summary>
        Dim button As Object
        Dim buttonVal As Integer
    End Structure

End Class
