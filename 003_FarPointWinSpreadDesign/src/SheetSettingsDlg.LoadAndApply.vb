' Edits the settings of the active sheet held by the spread wrapper on designForm. On load the
' form optionally localizes its captions from common.rm, then calls ApplyChanges(False) to copy
' the sheet's current values into the controls. OK and Apply call ApplyChanges(True) to write the
' control values back to the sheet; OK then closes the form, while Cancel closes it without
' writing. Five color flags (bGrayBack, bLockBack, bLockFore, bSelBack, bSelFore) are shared
' between the two passes: the read pass sets a flag when the sheet's color is empty, and the write
' pass skips that color while its flag is set.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class SheetSettingsDlg
    Inherits System.Windows.Forms.Form

#Region "DIALOG EVENTS"
    Private Sub SheetSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Localization is optional: when common.rm is Nothing every caption keeps its designer
        ' text, and the read pass below still runs. Each resource key equals the control's own
        ' name, except the form title, which uses the key "SheetSettingsDlg".
        If Not common.rm Is Nothing Then
            Me.Text = common.rm.GetString("SheetSettingsDlg")
            Me.sht_btn_Apply.Text = common.rm.GetString("sht_btn_Apply")
            Me.sht_btn_Cancel.Text = common.rm.GetString("sht_btn_Cancel")
            Me.sht_btn_OK.Text = common.rm.GetString("sht_btn_OK")
            Me.sht_TabGeneral.Text = common.rm.GetString("sht_TabGeneral")
            Me.sht_gen_OperationMode.Text = common.rm.GetString("sht_gen_OperationMode")
            Me.sht_gen_OpMode_ExtendedSelect.Text = common.rm.GetString("sht_gen_OpMode_ExtendedSelect")
            Me.sht_gen_OpMode_MultiSelect.Text = common.rm.GetString("sht_gen_OpMode_MultiSelect")
            Me.sht_gen_OpMode_SingleSelect.Text = common.rm.GetString("sht_gen_OpMode_SingleSelect")
            Me.sht_gen_OpMode_RowMode.Text = common.rm.GetString("sht_gen_OpMode_RowMode")
            Me.sht_gen_OpMode_ReadOnly.Text = common.rm.GetString("sht_gen_OpMode_ReadOnly")
            Me.sht_gen_OpMode_Normal.Text = common.rm.GetString("sht_gen_OpMode_Normal")
            Me.sht_gen_Protect.Text = common.rm.GetString("sht_gen_Protect")
            Me.sht_gen_FrozenRowCnt.Text = common.rm.GetString("sht_gen_FrozenRowCnt")
            Me.sht_gen_FrozenColCnt.Text = common.rm.GetString("sht_gen_FrozenColCnt")
            Me.sht_gen_RestrictRows.Text = common.rm.GetString("sht_gen_RestrictRows")
            Me.sht_gen_RestrictColumns.Text = common.rm.GetString("sht_gen_RestrictColumns")
            Me.sht_gen_RowCnt.Text = common.rm.GetString("sht_gen_RowCnt")
            Me.sht_gen_ColCnt.Text = common.rm.GetString("sht_gen_ColCnt")
            Me.sht_TabHeaders.Text = common.rm.GetString("sht_TabHeaders")
            Me.sht_TabColHdr.Text = common.rm.GetString("sht_TabColHdr")
            Me.sht_hdr_Column_HeaderAutoText_Letters.Text = common.rm.GetString("sht_hdr_Column_HeaderAutoText_Letters")
            Me.sht_hdr_Column_HeaderAutoText_Numbers.Text = common.rm.GetString("sht_hdr_Column_HeaderAutoText_Numbers")
            Me.sht_hdr_Column_HeaderAutoText_Blank.Text = common.rm.GetString("sht_hdr_Column_HeaderAutoText_Blank")
            Me.sht_hdr_Column_HeaderVisible.Text = common.rm.GetString("sht_hdr_Column_HeaderVisible")
            Me.sht_hdr_ColStartingNumber.Text = common.rm.GetString("sht_hdr_ColStartingNumber")
            Me.sht_hdr_ColAutoIndex.Text = common.rm.GetString("sht_hdr_ColAutoIndex")
            Me.sht_hdr_ColAutoText.Text = common.rm.GetString("sht_hdr_ColAutoText")
            Me.sht_hdr_ColRowCount.Text = common.rm.GetString("sht_hdr_ColRowCount")
            Me.sht_TabRowHdr.Text = common.rm.GetString("sht_TabRowHdr")
            Me.sht_hdr_Row_HeaderAutoText_Letters.Text = common.rm.GetString("sht_hdr_Row_HeaderAutoText_Letters")
            Me.sht_hdr_Row_HeaderAutoText_Numbers.Text = common.rm.GetString("sht_hdr_Row_HeaderAutoText_Numbers")
            Me.sht_hdr_Row_HeaderAutoText_Blank.Text = common.rm.GetString("sht_hdr_Row_HeaderAutoText_Blank")
            Me.sht_hdr_Row_HeaderVisible.Text = common.rm.GetString("sht_hdr_Row_HeaderVisible")
            Me.sht_hdr_RowStartingNumber.Text = common.rm.GetString("sht_hdr_RowStartingNumber")
            Me.sht_hdr_RowAutoIndex.Text = common.rm.GetString("sht_hdr_RowAutoIndex")
            Me.sht_hdr_RowAutoText.Text = common.rm.GetString("sht_hdr_RowAutoText")
            Me.sht_hdr_RowColCnt.Text = common.rm.GetString("sht_hdr_RowColCnt")
            Me.sht_TabColors.Text = common.rm.GetString("sht_TabColors")
            Me.sht_clr_SelFore.Text = common.rm.GetString("sht_clr_SelFore")
            Me.sht_clr_SelBack.Text = common.rm.GetString("sht_clr_SelBack")
            Me.sht_clr_LockFore.Text = common.rm.GetString("sht_clr_LockFore")
            Me.sht_clr_LockBack.Text = common.rm.GetString("sht_clr_LockBack")
            Me.sht_clr_GrayAreaColor.Text = common.rm.GetString("sht_clr_GrayAreaColor")
            Me.sht_TabGridLines.Text = common.rm.GetString("sht_TabGridLines")
            Me.sht_grd_TabHorz.Text = common.rm.GetString("sht_grd_TabHorz")
            Me.sht_grd_Horz_Type_Raised.Text = common.rm.GetString("sht_grd_Horz_Type_Raised")
            Me.sht_grd_Horz_Type_Lowered.Text = common.rm.GetString("sht_grd_Horz_Type_Lowered")
            Me.sht_grd_Horz_Type_Flat.Text = common.rm.GetString("sht_grd_Horz_Type_Flat")
            Me.sht_grd_Horz_Type_None.Text = common.rm.GetString("sht_grd_Horz_Type_None")
            Me.sht_grd_HorzWidth.Text = common.rm.GetString("sht_grd_HorzWidth")
            Me.sht_grd_HorzType.Text = common.rm.GetString("sht_grd_HorzType")
            Me.sht_grd_HorzShadowColor.Text = common.rm.GetString("sht_grd_HorzShadowColor")
            Me.sht_grd_HorzHighlightColor.Text = common.rm.GetString("sht_grd_HorzHighlightColor")
            Me.sht_grd_HorzColor.Text = common.rm.GetString("sht_grd_HorzColor")
            Me.sht_grd_TabVert.Text = common.rm.GetString("sht_grd_TabVert")
            Me.sht_grd_Vert_Type_Raised.Text = common.rm.GetString("sht_grd_Vert_Type_Raised")
            Me.sht_grd_Vert_Type_Lowered.Text = common.rm.GetString("sht_grd_Vert_Type_Lowered")
            Me.sht_grd_Vert_Type_Flat.Text = common.rm.GetString("sht_grd_Vert_Type_Flat")
            Me.sht_grd_Vert_Type_None.Text = common.rm.GetString("sht_grd_Vert_Type_None")
            Me.sht_grd_VertWidth.Text = common.rm.GetString("sht_grd_VertWidth")
            Me.sht_grd_VertType.Text = common.rm.GetString("sht_grd_VertType")
            Me.sht_grd_VertShadowColor.Text = common.rm.GetString("sht_grd_VertShadowColor")
            Me.sht_grd_VertHighlightColor.Text = common.rm.GetString("sht_grd_VertHighlightColor")
            Me.sht_grd_VertColor.Text = common.rm.GetString("sht_grd_VertColor")
            Me.sht_TabCalc.Text = common.rm.GetString("sht_TabCalc")
            Me.sht_cal_RefStyle_R1C1.Text = common.rm.GetString("sht_cal_RefStyle_R1C1")
            Me.sht_cal_RefStyle_A1.Text = common.rm.GetString("sht_cal_RefStyle_A1")
            Me.sht_cal_RefStyle.Text = common.rm.GetString("sht_cal_RefStyle")
            Me.sht_cal_MaxIterations.Text = common.rm.GetString("sht_cal_MaxIterations")
            Me.sht_cal_MaxChange.Text = common.rm.GetString("sht_cal_MaxChange")
            Me.sht_cal_Iteration.Text = common.rm.GetString("sht_cal_Iteration")
            Me.sht_cal_AutoCalc.Text = common.rm.GetString("sht_cal_AutoCalc")
        End If

        ' The read pass runs after captions are set and before the user can interact, so every
        ' control starts from the sheet's current state rather than from its designer default.
        Me.ApplyChanges(False)
    End Sub

    ''' <summary>
    ''' Closing does nothing, so closing the form by any route other than OK writes nothing to the
    ''' sheet.
    ''' </summary>
    Private Sub SheetSettings_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub
#End Region

#Region "DIALOG METHODS"
    ''' <summary>
    ''' Works in both directions over the same set of controls: save=True copies control values onto
    ''' the active sheet, save=False copies the sheet's values into the controls. A setting added to
    ''' one branch needs a matching line in the other, or the form will either show stale values or
    ''' discard edits.
    ''' </summary>
    Private Sub ApplyChanges(ByVal save As Boolean)
        ' Comparing Checked = bTrue gives the same result as testing Checked directly.
        Dim bTrue As Boolean = True
        ' With no active sheet the method returns at once; on load the controls then keep their
        ' designer values, and on OK or Apply nothing is written.
        Dim sh As FarPoint.SpreadWrapper.SheetViewWrapper = designForm.SpreadWrapper1.ActiveSheet()
        If sh Is Nothing Then
            Return
        End If
        ' One variable serves both grid lines. If no horizontal type button is checked it keeps
        ' its initial value, and if no vertical type button is checked the vertical line reuses
        ' whatever type the horizontal chain chose.
        Dim grdLine As GridLineType

        If save Then
            ' NumericUpDown.Value is a Decimal, and Convert.ToInt32 rounds it to the nearest
            ' integer, with ties going to the even number. Column and row counts are assigned
            ' before the frozen counts, so the frozen values are set against the new sheet size.
            sh.ColumnCount = Convert.ToInt32(sht_gen_ColumnCount.Value)
            sh.RowCount = Convert.ToInt32(sht_gen_RowCount.Value)
            sh.RestrictColumns = sht_gen_RestrictColumns.Checked
            sh.RestrictRows = sht_gen_RestrictRows.Checked
            sh.Protect = sht_gen_Protect.Checked
            sh.FrozenColumnCount = Convert.ToInt32(sht_gen_FrozenColumnCount.Value)
            sh.FrozenRowCount = Convert.ToInt32(sht_gen_FrozenRowCount.Value)
            ' The first checked button in this chain decides the mode; if none is checked,
            ' OperationMode keeps its current value. For example, with only ReadOnly checked, the
            ' Normal test fails and ReadOnly is assigned.
            If sht_gen_OpMode_Normal.Checked = bTrue Then
                sh.OperationMode = OperationMode.Normal
            ElseIf sht_gen_OpMode_ReadOnly.Checked = bTrue Then
                sh.OperationMode = OperationMode.ReadOnly
            ElseIf sht_gen_OpMode_RowMode.Checked = bTrue Then
                sh.OperationMode = OperationMode.RowMode
            ElseIf sht_gen_OpMode_SingleSelect.Checked = bTrue Then
                sh.OperationMode = OperationMode.SingleSelect
            ElseIf sht_gen_OpMode_MultiSelect.Checked = bTrue Then
                sh.OperationMode = OperationMode.MultiSelect
            ElseIf sht_gen_OpMode_ExtendedSelect.Checked = bTrue Then
                sh.OperationMode = OperationMode.ExtendedSelect
            End If
            ' The column-header row count is written before the auto-text style; if no style
            ' button is checked, ColumnHeaderAutoText is left unchanged.
            sh.ColumnHeaderRowCount = Convert.ToInt32(sht_hdr_Column_HeaderRowCount.Value)
            If sht_hdr_Column_HeaderAutoText_Blank.Checked = bTrue Then
                sh.ColumnHeaderAutoText = HeaderAutoText.Blank
            ElseIf sht_hdr_Column_HeaderAutoText_Letters.Checked = bTrue Then
                sh.ColumnHeaderAutoText = HeaderAutoText.Letters
            ElseIf sht_hdr_Column_HeaderAutoText_Numbers.Checked = bTrue Then
                sh.ColumnHeaderAutoText = HeaderAutoText.Numbers
            End If
            ' Row headers mirror the column-header logic: the count is written first, then the
            ' first checked style button wins.
            sh.RowHeaderColumnCount = Convert.ToInt32(sht_hdr_Row_HeaderColumnCount.Value)
            If sht_hdr_Row_HeaderAutoText_Blank.Checked = bTrue Then
                sh.RowHeaderAutoText = HeaderAutoText.Blank
            ElseIf sht_hdr_Row_HeaderAutoText_Letters.Checked = bTrue Then
                sh.RowHeaderAutoText = HeaderAutoText.Letters
            ElseIf sht_hdr_Row_HeaderAutoText_Numbers.Checked = bTrue Then
                sh.RowHeaderAutoText = HeaderAutoText.Numbers
            End If
            ' The auto-text index and starting-number controls go straight through
            ' Convert.ToInt32, so they can carry the -1 and negative values that the read pass
            ' allows.
            sh.ColumnHeaderAutoTextIndex = Convert.ToInt32(sht_hdr_Column_HeaderAutoIndex.Value)
            sh.StartingColumnNumber = Convert.ToInt32(sht_hdr_Column_HeaderStartColumnNumber.Value)
            sh.RowHeaderAutoTextIndex = Convert.ToInt32(sht_hdr_Row_HeaderAutoIndex.Value)
            sh.StartingRowNumber = Convert.ToInt32(sht_hdr_Row_HeaderStartRowNumber.Value)
            sh.ColumnHeaderVisible = sht_hdr_Column_HeaderVisible.Checked
            sh.RowHeaderVisible = sht_hdr_Row_HeaderVisible.Checked

            ' The horizontal grid line is rebuilt from its type buttons, three color swatches, and
            ' the width control. The swatches' BackColor properties hold the chosen colors.
            If sht_grd_Horz_Type_None.Checked = bTrue Then
                grdLine = GridLineType.None
            ElseIf sht_grd_Horz_Type_Flat.Checked = bTrue Then
                grdLine = GridLineType.Flat
            ElseIf sht_grd_Horz_Type_Lowered.Checked = bTrue Then
                grdLine = GridLineType.Lowered
            ElseIf sht_grd_Horz_Type_Raised.Checked = bTrue Then
                grdLine = GridLineType.Raised
            End If
            ' A new GridLine object is assigned rather than an existing one being changed, so the
            ' type, all three colors, and the width are always replaced together.
            sh.HorizontalGridLine = New GridLine(grdLine, sht_grd_Horz_Color.BackColor, sht_grd_Horz_HighlightColor.BackColor, sht_grd_Horz_ShadowColor.BackColor, Convert.ToInt32(sht_grd_Horz_Width.Value))
            If sht_grd_Vert_Type_None.Checked = bTrue Then
                grdLine = GridLineType.None
            ElseIf sht_grd_Vert_Type_Flat.Checked = bTrue Then
                grdLine = GridLineType.Flat
            ElseIf sht_grd_Vert_Type_Lowered.Checked = bTrue Then
                grdLine = GridLineType.Lowered
            ElseIf sht_grd_Vert_Type_Raised.Checked = bTrue Then
                grdLine = GridLineType.Raised
            End If
            sh.VerticalGridLine = New GridLine(grdLine, sht_grd_Vert_Color.BackColor, sht_grd_Vert_HighlightColor.BackColor, sht_grd_Vert_ShadowColor.BackColor, Convert.ToInt32(sht_grd_Vert_Width.Value))
            ' The Decimal from the control is converted to Double to match the sheet's
            ' MaximumChange.
            sh.MaximumChange = Convert.ToDouble(sht_cal_MaximumChange.Value)
            sh.MaximumIterations = Convert.ToInt32(sht_cal_MaximumIterations.Value)
            ' Any state other than A1 being checked, including neither button checked, produces
            ' R1C1.
            If sht_cal_RefStyle_A1.Checked = bTrue Then
                sh.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            Else
                sh.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            End If
            sh.Iteration = sht_cal_Iteration.Checked
            sh.AutoCalculation = sht_cal_AutoCalc.Checked
            ' A color is written only while its flag is False. The read pass sets the flag when
            ' the sheet's color was empty, so the sheet keeps its unset color instead of taking on
            ' the swatch's designer BackColor. Each line is independent, so one empty color does
            ' not block the others.
            If bGrayBack = False Then sh.GrayAreaBackColor = sht_clr_GrayAreaBackColor.BackColor
            If bLockBack = False Then sh.LockBackColor = sht_clr_LockBackColor.BackColor
            If bLockFore = False Then sh.LockForeColor = sht_clr_LockForeColor.BackColor
            If bSelBack = False Then sh.SelectionBackColor = sht_clr_SelBackColor.BackColor
            If bSelFore = False Then sh.SelectionForeColor = sht_clr_SelForeColor.BackColor
        Else
            ' In the read branch each Minimum and Maximum is set before Value, because
            ' NumericUpDown throws ArgumentOutOfRangeException when Value lies outside the current
            ' range. Counts allow 0 through Integer.MaxValue - 1.
            sht_gen_ColumnCount.Minimum = 0
            sht_gen_ColumnCount.Maximum = Integer.MaxValue - 1
            sht_gen_ColumnCount.Value = sh.ColumnCount
            sht_gen_RowCount.Minimum = 0
            sht_gen_RowCount.Maximum = Integer.MaxValue - 1
            sht_gen_RowCount.Value = sh.RowCount
            sht_gen_RestrictColumns.Checked = sh.RestrictColumns
            sht_gen_RestrictRows.Checked = sh.RestrictRows
            sht_gen_Protect.Checked = sh.Protect
            sht_gen_FrozenColumnCount.Minimum = 0
            sht_gen_FrozenColumnCount.Maximum = Integer.MaxValue - 1
            sht_gen_FrozenColumnCount.Value = sh.FrozenColumnCount
            sht_gen_FrozenRowCount.Minimum = 0
            sht_gen_FrozenRowCount.Maximum = Integer.MaxValue - 1
            sht_gen_FrozenRowCount.Value = sh.FrozenRowCount
            ' Only the button that matches the sheet's mode is checked. If the mode matches none
            ' of the six, every button keeps its previous state.
            If sh.OperationMode = OperationMode.Normal Then
                sht_gen_OpMode_Normal.Checked = True
            ElseIf sh.OperationMode = OperationMode.ReadOnly Then
                sht_gen_OpMode_ReadOnly.Checked = True
            ElseIf sh.OperationMode = OperationMode.RowMode Then
                sht_gen_OpMode_RowMode.Checked = True
            ElseIf sh.OperationMode = OperationMode.SingleSelect Then
                sht_gen_OpMode_SingleSelect.Checked = True
            ElseIf sh.OperationMode = OperationMode.MultiSelect Then
                sht_gen_OpMode_MultiSelect.Checked = True
            ElseIf sh.OperationMode = OperationMode.ExtendedSelect Then
                sht_gen_OpMode_ExtendedSelect.Checked = True
            End If
            ' Header counts are limited to 0 through 256. A sheet value above 256 would make the
            ' Value assignment throw.
            sht_hdr_Column_HeaderRowCount.Minimum = 0
            sht_hdr_Column_HeaderRowCount.Maximum = 256
            sht_hdr_Column_HeaderRowCount.Value = sh.ColumnHeaderRowCount
            sht_hdr_Row_HeaderColumnCount.Minimum = 0
            sht_hdr_Row_HeaderColumnCount.Maximum = 256
            sht_hdr_Row_HeaderColumnCount.Value = sh.RowHeaderColumnCount
            ' As in the write pass, a value outside Blank, Letters and Numbers leaves every button
            ' in the group unchanged.
            If sh.ColumnHeaderAutoText = HeaderAutoText.Blank Then
                sht_hdr_Column_HeaderAutoText_Blank.Checked = True
            ElseIf sh.ColumnHeaderAutoText = HeaderAutoText.Letters Then
                sht_hdr_Column_HeaderAutoText_Letters.Checked = True
            ElseIf sh.ColumnHeaderAutoText = HeaderAutoText.Numbers Then
                sht_hdr_Column_HeaderAutoText_Numbers.Checked = True
            End If
            If sh.RowHeaderAutoText = HeaderAutoText.Blank Then
                sht_hdr_Row_HeaderAutoText_Blank.Checked = True
            ElseIf sh.RowHeaderAutoText = HeaderAutoText.Letters Then
                sht_hdr_Row_HeaderAutoText_Letters.Checked = True
            ElseIf sh.RowHeaderAutoText = HeaderAutoText.Numbers Then
                sht_hdr_Row_HeaderAutoText_Numbers.Checked = True
            End If
            ' A minimum of -1 lets the control show an auto-text index of -1 read from the sheet.
            sht_hdr_Column_HeaderAutoIndex.Minimum = -1
            sht_hdr_Column_HeaderAutoIndex.Maximum = Integer.MaxValue
            sht_hdr_Column_HeaderAutoIndex.Value = sh.ColumnHeaderAutoTextIndex
            ' Starting numbers accept the whole Int32 range, so any value the sheet returns can be
            ' shown without throwing.
            sht_hdr_Column_HeaderStartColumnNumber.Minimum = Integer.MinValue
            sht_hdr_Column_HeaderStartColumnNumber.Maximum = Integer.MaxValue
            sht_hdr_Column_HeaderStartColumnNumber.Value = sh.StartingColumnNumber
            sht_hdr_Row_HeaderAutoIndex.Minimum = -1
            sht_hdr_Row_HeaderAutoIndex.Maximum = Integer.MaxValue
            sht_hdr_Row_HeaderAutoIndex.Value = sh.RowHeaderAutoTextIndex
            sht_hdr_Row_HeaderStartRowNumber.Minimum = Integer.MinValue
            sht_hdr_Row_HeaderStartRowNumber.Maximum = Integer.MaxValue
            sht_hdr_Row_HeaderStartRowNumber.Value = sh.StartingRowNumber
            sht_hdr_Column_HeaderVisible.Checked = sh.ColumnHeaderVisible
            sht_hdr_Row_HeaderVisible.Checked = sh.RowHeaderVisible
            ' Grid-line colors are shown as swatch BackColor, which is the same property the write
            ' pass reads back into the new GridLine.
            sht_grd_Horz_Color.BackColor = sh.HorizontalGridLine.Color
            sht_grd_Horz_HighlightColor.BackColor = sh.HorizontalGridLine.HighlightColor
            sht_grd_Horz_ShadowColor.BackColor = sh.HorizontalGridLine.ShadowColor
            ' Width allows -1 up to Integer.MaxValue, so a width of -1 round-trips unchanged
            ' through the read and write passes.
            sht_grd_Horz_Width.Minimum = -1
            sht_grd_Horz_Width.Maximum = Integer.MaxValue
            sht_grd_Horz_Width.Value = sh.HorizontalGridLine.Width
            ' The type buttons for the horizontal line are set from the same GridLine whose colors
            ' and width were read just above.
            If sh.HorizontalGridLine.Type = GridLineType.None Then
                sht_grd_Horz_Type_None.Checked = True
            ElseIf sh.HorizontalGridLine.Type = GridLineType.Flat Then
                sht_grd_Horz_Type_Flat.Checked = True
            ElseIf sh.HorizontalGridLine.Type = GridLineType.Lowered Then
                sht_grd_Horz_Type_Lowered.Checked = True
            ElseIf sh.HorizontalGridLine.Type = GridLineType.Raised Then
                sht_grd_Horz_Type_Raised.Checked = True
            End If
            ' The vertical line is read in the same order as the horizontal one: colors first,
            ' then the width range and value, then the type button.
            sht_grd_Vert_Color.BackColor = sh.VerticalGridLine.Color
            sht_grd_Vert_HighlightColor.BackColor = sh.VerticalGridLine.HighlightColor
            sht_grd_Vert_ShadowColor.BackColor = sh.VerticalGridLine.ShadowColor
            sht_grd_Vert_Width.Minimum = -1
            sht_grd_Vert_Width.Maximum = Integer.MaxValue
            sht_grd_Vert_Width.Value = sh.VerticalGridLine.Width
            If sh.VerticalGridLine.Type = GridLineType.None Then
                sht_grd_Vert_Type_None.Checked = True
            ElseIf sh.VerticalGridLine.Type = GridLineType.Flat Then
                sht_grd_Vert_Type_Flat.Checked = True
            ElseIf sh.VerticalGridLine.Type = GridLineType.Lowered Then
                sht_grd_Vert_Type_Lowered.Checked = True
            ElseIf sh.VerticalGridLine.Type = GridLineType.Raised Then
                sht_grd_Vert_Type_Raised.Checked = True
            End If
            ' MaximumChange is converted from Double to Decimal for display. The minimum of 0.0
            ' means a negative sheet value would throw.
            sht_cal_MaximumChange.Minimum = 0.0
            sht_cal_MaximumChange.Maximum = Decimal.MaxValue
            sht_cal_MaximumChange.Value = Convert.ToDecimal(sh.MaximumChange)
            ' Iterations are limited to 1 through 32767; a sheet value of 0 would make the Value
            ' assignment throw.
            sht_cal_MaximumIterations.Minimum = 1
            sht_cal_MaximumIterations.Maximum = 32767
            sht_cal_MaximumIterations.Value = sh.MaximumIterations
            ' Any reference style other than A1 checks the R1C1 button.
            If sh.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1 Then
                sht_cal_RefStyle_A1.Checked = True
            Else
                sht_cal_RefStyle_R1C1.Checked = True
            End If
            sht_cal_Iteration.Checked = sh.Iteration
            sht_cal_AutoCalc.Checked = sh.AutoCalculation
            ' For each of the five colors, an empty sheet color sets its flag and leaves the
            ' swatch at its designer color; a non-empty color is shown in the swatch. For example,
            ' if GrayAreaBackColor is Color.Empty, bGrayBack becomes True and a later save skips
            ' GrayAreaBackColor. This pass only sets flags to True and never clears them.
            If sh.GrayAreaBackColor.IsEmpty = bTrue Then
                bGrayBack = True
            Else
                sht_clr_GrayAreaBackColor.BackColor = sh.GrayAreaBackColor
            End If
            If sh.LockBackColor.IsEmpty = bTrue Then
                bLockBack = True
            Else
                sht_clr_LockBackColor.BackColor = sh.LockBackColor
            End If
            If sh.LockForeColor.IsEmpty = bTrue Then
                bLockFore = True
            Else
                sht_clr_LockForeColor.BackColor = sh.LockForeColor
            End If
            If sh.SelectionBackColor.IsEmpty = bTrue Then
                bSelBack = True
            Else
                sht_clr_SelBackColor.BackColor = sh.SelectionBackColor
            End If
            If sh.SelectionForeColor.IsEmpty = bTrue Then
                bSelFore = True
            Else
                sht_clr_SelForeColor.BackColor = sh.SelectionForeColor
            End If
        End If
    End Sub
#End Region

#Region "SHEET SETTINGS BUTTON CLICKS"
    ''' <summary>
    ''' Writes every setting and then closes, so the dialog does not need to run a read pass again.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sht_btn_OK.Click
        ApplyChanges(True)
        Me.Close()
    End Sub

    ' Canceled 
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sht_btn_Cancel.Click
        ' Closes without calling ApplyChanges; settings already written by an earlier Apply stay
        ' on the sheet.
        Me.Close()
    End Sub

    ' Apply
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sht_btn_Apply.Click
        ' Writes every setting to the sheet and leaves the dialog open. Each press rewrites all
        ' values from the controls, including ones the user has not changed.
        ApplyChanges(True)
    End Sub
#End Region
End Class
