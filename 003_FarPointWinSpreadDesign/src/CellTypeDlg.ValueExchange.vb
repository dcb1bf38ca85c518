Imports System.Globalization
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class CellTypeDlg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' arrList holds the page of each cell type in cboCellType's order (0 Button, 1 CheckBox,
    ''' 2 ComboBox, 3 Currency, 4 DateTime, 5 General, 6 HyperLink, 7 Image, 8 Label, 9 Mask,
    ''' 10 MultiOption, 11 Number, 12 Percent, 13 Progress, 14 Slider, 15 Text), then at 16 the
    ''' background page that every type but Button and Image also shows. The list names each type
    ''' by its page's caption.
    ''' </summary>
    Private Sub InitTabArray()
        ' Each page's position in arrList is the index that cboCellType, NewCellType, Exchange and
        ' SetInitValues all switch on, so reordering this array means renumbering every Select
        ' Case in the class.
        arrList.AddRange(New TabPage() {ct_TabButton, ct_TabCheck, ct_TabCombo, ct_TabCurrency, ct_TabDateTime, ct_TabGeneral, ct_TabLink, ct_TabImage, _
            ct_TabLabel, ct_TabMask, ct_TabMultiOption, ct_TabNumber, ct_TabPercent, ct_TabProgress, ct_TabSlider, ct_TabText, ct_TabBackGround})
        ' Only the sixteen type pages become list entries; the background page at index 16 is not
        ' a cell type and so is never offered. The Label entry at 8 has its own page even though
        ' it builds the same class as Text at 15.
        For i As Integer = 0 To 15
            ' arrList entries come back as Object, so each is cast to read its page caption.
            cboCellType.Items.Add(CType(arrList(i), TabPage).Text)
        Next
        ' The general page's format lists: no format of its own, the invariant culture's, the
        ' current culture's (see their SelectedIndexChanged handlers).
        ct_gnl_NumberFormat.Items.AddRange(New Object() {"", CultureInfo.InvariantCulture.DisplayName, CultureInfo.CurrentCulture.DisplayName})
        ' The entry order fixes the indexes the rest of the class relies on: 0 for no format, 1
        ' for invariant, 2 for current culture. Exchange selects 2 when a cell type already
        ' carries a format of its own.
        ct_gnl_DateTimeFormat.Items.AddRange(New Object() {"", CultureInfo.InvariantCulture.DisplayName, CultureInfo.CurrentCulture.DisplayName})
        ' The button cell beside each date limit drops down a calendar; the day picked becomes
        ' the limit. CellTypeDlg_Move keeps the calendar under the cell.
        Dim maxDrop As New CustomDropCellType(0, 0)
        ' Each limit spread gets its own instance and its own handler, so a date picked under the
        ' maximum cell never reaches the minimum one.
        AddHandler maxDrop.ValueChanged, AddressOf SetMaxDateValue
        ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 1).CellType = maxDrop
        Dim minDrop As New CustomDropCellType(0, 0)
        AddHandler minDrop.ValueChanged, AddressOf SetMinDateValue
        ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 1).CellType = minDrop
    End Sub

    ''' <summary>
    ''' Maps a cboCellType index to a new instance carrying the library's defaults. Callers use it
    ''' both to fill the pages and as a type to compare against, and ApplyChanges always starts from
    ''' a fresh one rather than editing the cell's own.
    ''' </summary>
    Private Function NewCellType(ByVal index As Integer) As ICellType
        Select Case index
            Case 0
                Return New ButtonCellType
            Case 1
                Return New CheckBoxCellType
            Case 2
                Return New ComboBoxCellType
            Case 3
                Return New CurrencyCellType
            Case 4
                Return New DateTimeCellType
            Case 5
                Return New GeneralCellType
            Case 6
                Return New HyperLinkCellType
            Case 7
                Return New ImageCellType
            Case 9
                Return New MaskCellType
            Case 10
                Return New MultiOptionCellType
            Case 11
                Return New NumberCellType
            Case 12
                Return New PercentCellType
            Case 13
                Return New ProgressCellType
            Case 14
                Return New SliderCellType
            ' Label and Text build the same class. A label differs only in that Exchange forces
            ' Static and ReadOnly on it.
            Case 8, 15
                Return New TextCellType
        End Select
        ' An index outside 0 to 15, such as -1 when nothing is selected, gives Nothing.
        ' SetInitValues then does nothing and ApplyChanges reports failure.
        Return Nothing
    End Function

    ''' <summary>
    ''' Fills the chosen type's pages from celltype when it is the dialog's stored type of that
    ''' kind, otherwise from a new cell type's defaults. data is the cell's value, shown where the
    ''' type edits it (a label's caption, a progress or slider value).
    ''' </summary>
    Private Sub SetInitValues(ByVal celltype As ICellType, ByVal data As Object)
        ' The default instance is built first in every case. It is the fallback source, and its
        ' runtime type is what the stored cell type is checked against.
        Dim ct As ICellType = NewCellType(cboCellType.SelectedIndex)
        If ct Is Nothing Then Return
        ' All three tests are needed because Label and Text share a class. Example: a stored
        ' TextCellType recorded with iCellTypeIndex 15; switching the list to Label (8) passes the
        ' type test but fails the index test, so the label page loads defaults instead of the text
        ' cell's settings.
        If Not celltype Is Nothing AndAlso iCellTypeIndex = cboCellType.SelectedIndex AndAlso celltype.GetType() Is ct.GetType() Then
            ct = celltype
        End If
        ' Loading runs through the same Exchange as storing, with isInit True, so every control on
        ' the chosen pages is set before the data-specific controls below.
        Exchange(True, ct)
        ' A cell value that is not numeric, such as Nothing or "abc", shows as 0.
        Dim value As Double = 0
        Select Case cboCellType.SelectedIndex
            Case 8
                ' A Nothing value converts to an empty caption.
                ct_lbl_Caption.Text = Convert.ToString(data)
            Case 13
                If IsNumeric(data) Then value = CDbl(data)
                ' This runs after Exchange has put the progress type's own Value into the same
                ' box, so the cell's data wins. A value such as 150 in a box whose maximum is 100
                ' raises the maximum to 150 rather than failing.
                ExchangeNumber(True, value, ct_prg_Value)
            Case 14
                If IsNumeric(data) Then value = CDbl(data)
                ExchangeNumber(True, value, ct_sld_Value)
        End Select
    End Sub

    ''' <summary>
    ''' Builds the chosen cell type from the dialog's controls and applies it to the selection,
    ''' locked when it is read-only text (a label), then the value the type edits. False, with a
    ''' message, when a setting is refused, so OK keeps the dialog open.
    ''' </summary>
    Private Function ApplyChanges() As Boolean
        ' The type is always rebuilt from the controls, so any property with no control on the
        ' page ends up at the library default, not at the cell's previous setting.
        Dim ct As ICellType = NewCellType(cboCellType.SelectedIndex)
        If ct Is Nothing Then Return False
        Try
            ' Storing can throw, for example when a setter refuses a value or a cast fails. The
            ' message is shown under the InvalidValueTitle resource string and nothing is applied.
            Exchange(False, ct)
        Catch ex As Exception
            MessageBox.Show(ex.Message, common.rm.GetString("InvalidValueTitle"))
            Return False
        End Try
        ' The lock flag is True for a label, because Exchange forces ReadOnly on it, and also for
        ' a plain text type whose read-only box is ticked.
        ApplyCellType(ct, TypeOf ct Is TextCellType AndAlso CType(ct, TextCellType).ReadOnly)
        ' The host is marked modified only when the dialog's owner form implements IApplyEvents;
        ' otherwise no dirty flag is set.
        If TypeOf theControl.TopLevelControl Is IApplyEvents Then
            CType(theControl.TopLevelControl, IApplyEvents).SetDirty(True)
        End If
        ' Values are written after the cell type, so they are applied under the new type.
        Select Case cboCellType.SelectedIndex
            Case 8
                ApplyData(ct_lbl_Caption.Text)
            Case 13
                ' CInt rounds the box's Decimal to the nearest integer, ties to even: 12.5 becomes
                ' 12 and 13.5 becomes 14.
                ApplyData(CInt(ct_prg_Value.Value))
            Case 14
                ApplyData(CInt(ct_sld_Value.Value))
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Copies the settings of ct to the controls of its pages (isInit True) or back from them,
    ''' each control beside the property it edits.
    ''' </summary>
    Private Sub Exchange(ByVal isInit As Boolean, ByVal ct As ICellType)
        ' The switch is on the list index, not on ct's type, so ct must come from NewCellType with
        ' that same index or a cast below fails. Each property is passed ByRef: VB reads it, lets
        ' the helper change the copy, then assigns it back. That is how one helper both loads and
        ' stores, and why setters also run when loading.
        Select Case cboCellType.SelectedIndex
            Case 0
                Dim c As ButtonCellType = CType(ct, ButtonCellType)
                ExchangeText(isInit, c.Text, ct_btn_Text)
                ExchangeText(isInit, c.TextDown, ct_btn_TextDown)
                ExchangeNumber(isInit, c.ShadowSize, ct_btn_ShadowSize)
                ExchangeBool(isInit, c.TwoState, ct_btn_TwoState)
                ExchangeBool(isInit, c.WordWrap, ct_btn_WordWrap)
                ExchangeColor(isInit, c.ButtonColor, ct_btn_ButtonColor)
                ExchangeColor(isInit, c.DarkColor, ct_btn_DarkColor)
                ExchangeColor(isInit, c.LightColor, ct_btn_LightColor)
                ExchangeColor(isInit, c.TextColor, ct_btn_TextColor)
                ExchangeImage(isInit, c.Picture, ct_btn_Picture)
                ExchangeImage(isInit, c.PictureDown, ct_btn_PictureDown)
                ExchangeEnum(isInit, c.TextAlign, ct_btn_TextAlign)
                ExchangeEnum(isInit, c.TextOrientation, ct_btn_TextOrientation)
            Case 1
                Dim c As CheckBoxCellType = CType(ct, CheckBoxCellType)
                ExchangeText(isInit, c.Caption, ct_chk_Caption)
                ExchangeText(isInit, c.TextTrue, ct_chk_TextTrue)
                ExchangeText(isInit, c.TextFalse, ct_chk_TextFalse)
                ExchangeText(isInit, c.TextIndeterminate, ct_chk_TextIndeterminate)
                ExchangeBool(isInit, c.ThreeState, ct_chk_ThreeState)
                ExchangeEnum(isInit, c.TextAlign, ct_chk_TextAlign)
                Dim p As FarPoint.Win.CheckBoxPicture = c.Picture
                ' With no picture set, a fresh CheckBoxPicture supplies empty slots to show and
                ' somewhere to collect the chosen images.
                If p Is Nothing Then p = New FarPoint.Win.CheckBoxPicture
                ExchangeImage(isInit, p.TrueNormal, ct_chk_PictureTrue)
                ExchangeImage(isInit, p.TruePressed, ct_chk_PictureTruePressed)
                ExchangeImage(isInit, p.TrueDisabled, ct_chk_PictureTrueDisabled)
                ExchangeImage(isInit, p.FalseNormal, ct_chk_PictureFalse)
                ExchangeImage(isInit, p.FalsePressed, ct_chk_PictureFalsePressed)
                ExchangeImage(isInit, p.FalseDisabled, ct_chk_PictureFalseDisabled)
                ExchangeImage(isInit, p.IndeterminateNormal, ct_chk_PictureIndeterminate)
                ExchangeImage(isInit, p.IndeterminatePressed, ct_chk_PictureIndeterminatePressed)
                ExchangeImage(isInit, p.IndeterminateDisabled, ct_chk_PictureIndeterminateDisabled)
                ' Without this assignment, images chosen for a picture created just above would be
                ' lost on store.
                If Not isInit Then c.Picture = p
                ExchangeBackground(isInit, c.BackgroundImage)
            Case 2
                Dim c As ComboBoxCellType = CType(ct, ComboBoxCellType)
                ExchangeLines(isInit, c.Items, ct_cbx_Items)
                ExchangeBool(isInit, c.Editable, ct_cbx_Editable)
                ExchangeNumber(isInit, c.MaxDrop, ct_cbx_MaxDrop)
                ExchangeNumber(isInit, c.MaxLength, ct_cbx_MaxLength)
                ExchangeNumber(isInit, c.ListWidth, ct_cbx_ListWidth)
                ExchangeNumber(isInit, c.ListOffset, ct_cbx_ListOffset)
                ExchangeEnum(isInit, c.AcceptsArrowKeys, ct_cbx_AcceptsArrowKeys)
                ExchangeEnum(isInit, c.AutoSearch, ct_cbx_AutoSearch)
                ' The options are matched to enumeration members by the ending of each button's
                ' name (Left, Right; Index, String); see ExchangeRadio.
                ExchangeRadio(isInit, c.ListAlignment, ct_cbx_ListAlignmentLeft, ct_cbx_ListAlignmentRight)
                ExchangeRadio(isInit, c.EditorValue, ct_cbx_EditorValueIndex, ct_cbx_EditorValueString)
                ExchangeBackground(isInit, c.BackgroundImage)
            Case 3
                Dim c As CurrencyCellType = CType(ct, CurrencyCellType)
                ExchangeEditText(isInit, c, ct_cny_AcceptsArrowKeys, ct_cny_StringTrimming, ct_cny_TextOrientation, ct_cny_WordWrap)
                ExchangeText(isInit, c.CurrencySymbol, ct_cny_CurrencySymbol)
                ExchangeBool(isInit, c.ShowCurrencySymbol, ct_cny_ShowCurrencySymbol)
                ' PatternSamples builds one sample per pattern number, so list position i is
                ' pattern i: 4 entries for positive currency, 16 for negative.
                ExchangePattern(isInit, c.PositiveFormat, ct_cny_PositiveFormat, PatternSamples("C", 1234.5, 4, "CurrencyPositivePattern"))
                ExchangePattern(isInit, c.NegativeFormat, ct_cny_NegativeFormat, PatternSamples("C", -1234.5, 16, "CurrencyNegativePattern"))
                ExchangeNumber(isInit, c.DecimalPlaces, ct_cny_DecimalPlaces)
                ExchangeText(isInit, c.DecimalSeparator, ct_cny_DecimalSymbol)
                ExchangeText(isInit, c.Separator, ct_cny_SeparatorSymbol)
                ExchangeBool(isInit, c.ShowSeparator, ct_cny_ShowSeparatorSymbol)
                ExchangeBool(isInit, c.FixedPoint, ct_cny_FixedPoint)
                ExchangeEnum(isInit, c.LeadingZero, ct_cny_LeadingZero)
                ExchangeBool(isInit, c.NegativeRed, ct_cny_NegativeRed)
                ExchangeNumber(isInit, c.MinimumValue, ct_cny_MinimumValue)
                ExchangeNumber(isInit, c.MaximumValue, ct_cny_MaximumValue)
                ExchangeBool(isInit, c.SpinButton, ct_cny_ShowSpinButton)
                ExchangeBool(isInit, c.SpinWrap, ct_cny_AllowSpinWrap)
                ExchangeNumber(isInit, c.SpinIntegerIncrement, ct_cny_IntegerIncrement)
                ExchangeNumber(isInit, c.SpinDecimalIncrement, ct_cny_DecimalIncrement)
            Case 4
                Dim c As DateTimeCellType = CType(ct, DateTimeCellType)
                ExchangeEditText(isInit, c, ct_dtm_AcceptsArrowKeys, ct_dtm_StringTrimming, ct_dtm_TextOrientation, ct_dtm_WordWrap)
                ExchangeBool(isInit, c.SpinButton, ct_dtm_SpinButton)
                ExchangeEnum(isInit, c.DateTimeFormat, ct_dtm_DateTimeFormat)
                ExchangeText(isInit, c.UserDefinedFormat, ct_dtm_UserDefinedFormat)
                ExchangeText(isInit, c.AMString, ct_dtm_AMString)
                ExchangeText(isInit, c.PMString, ct_dtm_PMString)
                ExchangeText(isInit, c.DateSeparator, ct_dtm_DateSeparator)
                ExchangeText(isInit, c.TimeSeparator, ct_dtm_TimeSeparator)
                ExchangeLines(isInit, c.DayNames, ct_dtm_DayNames)
                ExchangeLines(isInit, c.MonthNames, ct_dtm_MonthNames)
                ExchangeLines(isInit, c.ShortDayNames, ct_dtm_ShortDayNames)
                ExchangeLines(isInit, c.ShortMonthNames, ct_dtm_ShortMonthNames)
                ' A limit is stored only if its button cell shows it was edited or picked; see
                ' ExchangeDateLimit.
                ExchangeDateLimit(isInit, c.MaximumDate, ct_dtm_MaximumDateSpread)
                ExchangeDateLimit(isInit, c.MinimumDate, ct_dtm_MinimumDateSpread)
                ExchangeTime(isInit, c.MaximumTime, ct_dtm_MaximumTime)
                ExchangeTime(isInit, c.MinimumTime, ct_dtm_MinimumTime)
                ' The calendars offered are those the current culture can use.
                Dim calendars As Calendar() = CultureInfo.CurrentCulture.OptionalCalendars
                If isInit Then
                    ' The list is filled once, in the culture's own order, so a list index on
                    ' store is also an index into the calendars array built on each call.
                    If ct_dtm_Calendar.Items.Count = 0 Then
                        For Each cal As Calendar In calendars
                            ct_dtm_Calendar.Items.Add(cal.GetType().Name)
                        Next
                    End If
                    If c.Calendar Is Nothing Then
                        ' A type with no calendar clears the selection, and storing with nothing
                        ' selected leaves the type's calendar unchanged.
                        ct_dtm_Calendar.SelectedItem = Nothing
                    Else
                        ct_dtm_Calendar.SelectedItem = c.Calendar.GetType().Name
                    End If
                ElseIf ct_dtm_Calendar.SelectedIndex >= 0 Then
                    ' The calendar is taken by position, so the list order and OptionalCalendars
                    ' order must stay the same.
                    c.Calendar = calendars(ct_dtm_Calendar.SelectedIndex)
                End If
            Case 5
                Dim c As GeneralCellType = CType(ct, GeneralCellType)
                ExchangeEditText(isInit, c, ct_gnl_AcceptsArrowKeys, ct_gnl_StringTrimming, ct_gnl_TextOrientation, ct_gnl_WordWrap)
                ExchangeBool(isInit, c.NegativeRed, ct_gnl_NegativeRed)
                ExchangeBool(isInit, c.IsDateFormat, ct_gnl_IsDateFormat)
                ExchangeText(isInit, c.FormatString, ct_gnl_FormatString)
                If isInit Then
                    ' Choosing a list entry puts a copy of that culture's format in the grid; a
                    ' format of the cell type's own then replaces it.
                    If c.NumberFormat Is Nothing Then
                        ' Index 0 is the blank entry, the value for a type with no number format
                        ' of its own.
                        ct_gnl_NumberFormat.SelectedIndex = 0
                    Else
                        ct_gnl_NumberFormat.SelectedIndex = 2
                        ' A clone goes into the grid, so edits there reach the cell type only
                        ' through the store step below.
                        ct_gnl_NumberFormatGrid.SelectedObject = c.NumberFormat.Clone()
                    End If
                    If c.DateTimeFormat Is Nothing Then
                        ct_gnl_DateTimeFormat.SelectedIndex = 0
                    Else
                        ct_gnl_DateTimeFormat.SelectedIndex = 2
                        ct_gnl_DateTimeFormatGrid.SelectedObject = c.DateTimeFormat.Clone()
                    End If
                Else
                    ' Whatever object the grid holds becomes the format; an empty grid stores
                    ' Nothing.
                    c.NumberFormat = CType(ct_gnl_NumberFormatGrid.SelectedObject, NumberFormatInfo)
                    c.DateTimeFormat = CType(ct_gnl_DateTimeFormatGrid.SelectedObject, DateTimeFormatInfo)
                End If
            Case 6
                Dim c As HyperLinkCellType = CType(ct, HyperLinkCellType)
                ExchangeText(isInit, c.Link, ct_hlk_Link)
                ExchangeText(isInit, c.Text, ct_hlk_Text)
                ExchangeColor(isInit, c.LinkColor, ct_hlk_LinkColor)
                ExchangeColor(isInit, c.VisitedLinkColor, ct_hlk_VisitedColor)
                ' LinkArea is a structure, so writing to Start through the property would change
                ' only a copy. Its two fields are copied into locals and a new LinkArea is built
                ' on store; for example, start 2 and length 5 give LinkArea(2, 5).
                Dim start As Double = c.LinkArea.Start, length As Double = c.LinkArea.Length
                ExchangeNumber(isInit, start, ct_hlk_LinkAreaStartPosition)
                ExchangeNumber(isInit, length, ct_hlk_LinkAreaLength)
                If Not isInit Then c.LinkArea = New LinkArea(CInt(start), CInt(length))
                ExchangeBackground(isInit, c.BackgroundImage)
            Case 7
                Dim c As ImageCellType = CType(ct, ImageCellType)
                ExchangeImage(isInit, c.Image, ct_img_Image)
                ExchangeEnum(isInit, c.Style, ct_img_Style)
                ExchangeEnum(isInit, c.AlignHorz, ct_img_AlignHorizontal)
                ExchangeEnum(isInit, c.AlignVert, ct_img_AlignVertical)
                ExchangeColor(isInit, c.TransparencyColor, ct_img_TransparencyColor)
            Case 8
                Dim c As TextCellType = CType(ct, TextCellType)
                ExchangeEditText(isInit, c, Nothing, ct_lbl_StringTrimming, ct_lbl_TextOrientation, ct_lbl_WordWrap)
                ExchangeBool(isInit, c.Multiline, ct_lbl_MultiLine)
                ' A label is text that can be neither edited nor typed into.
                c.Static = True
                c.ReadOnly = True
            Case 9
                Dim c As MaskCellType = CType(ct, MaskCellType)
                ExchangeEditText(isInit, c, ct_msk_AcceptsArrowKeys, ct_msk_StringTrimming, ct_msk_TextOrientation, ct_msk_WordWrap)
                ExchangeText(isInit, c.Mask, ct_msk_Mask)
                ExchangeChar(isInit, c.MaskChar, ct_msk_MaskCharacter)
            Case 10
                Dim c As MultiOptionCellType = CType(ct, MultiOptionCellType)
                ExchangeLines(isInit, c.Items, ct_mul_Items)
                ExchangeRadio(isInit, c.Orientation, ct_mul_OrientationHorizontal, ct_mul_OrientationVertical)
                ExchangeEnum(isInit, c.TextAlign, ct_mul_TextAlign)
                ExchangeBool(isInit, c.UseMnemonic, ct_mul_UseMnemonic)
                Dim p As FarPoint.Win.CheckBoxPicture = c.Picture
                If p Is Nothing Then p = New FarPoint.Win.CheckBoxPicture
                ExchangeImage(isInit, p.TrueNormal, ct_mul_PictureTrue)
                ExchangeImage(isInit, p.TruePressed, ct_mul_PictureTruePressed)
                ExchangeImage(isInit, p.FalseNormal, ct_mul_PictureFalse)
                ExchangeImage(isInit, p.FalsePressed, ct_mul_PictureFalsePressed)
                If Not isInit Then c.Picture = p
                ExchangeBackground(isInit, c.BackgroundImage)
            Case 11
                Dim c As NumberCellType = CType(ct, NumberCellType)
                ExchangeEditText(isInit, c, ct_num_AcceptsArrowKeys, ct_num_StringTrimming, ct_num_TextOrientation, ct_num_WordWrap)
                ExchangePattern(isInit, c.NegativeFormat, ct_num_NegativeFormat, PatternSamples("N", -1234.5, 5, "NumberNegativePattern"))
                ExchangeNumber(isInit, c.DecimalPlaces, ct_num_DecimalPlaces)
                ExchangeText(isInit, c.DecimalSeparator, ct_num_DecimalSymbol)
                ExchangeText(isInit, c.Separator, ct_num_SeparatorSymbol)
                ExchangeBool(isInit, c.ShowSeparator, ct_num_ShowSeparator)
                ExchangeBool(isInit, c.FixedPoint, ct_num_FixedPoint)
                ExchangeEnum(isInit, c.LeadingZero, ct_num_LeadingZero)
                ExchangeBool(isInit, c.NegativeRed, ct_num_NegativeRed)
                ExchangeNumber(isInit, c.MinimumValue, ct_num_MinimumValue)
                ExchangeNumber(isInit, c.MaximumValue, ct_num_MaximumValue)
                ExchangeBool(isInit, c.SpinButton, ct_num_SpinButton)
                ExchangeBool(isInit, c.SpinWrap, ct_num_SpinWrap)
                ExchangeNumber(isInit, c.SpinIntegerIncrement, ct_num_IntegerIncrement)
                ExchangeNumber(isInit, c.SpinDecimalIncrement, ct_num_DecimalIncrement)
            Case 12
                Dim c As PercentCellType = CType(ct, PercentCellType)
                ExchangeEditText(isInit, c, ct_pct_AcceptsArrowKeys, ct_pct_StringTrimming, ct_pct_TextOrientation, ct_pct_WordWrap)
                ExchangeText(isInit, c.PercentSign, ct_pct_PercentSymbol)
                ExchangePattern(isInit, c.PositiveFormat, ct_pct_PositiveFormat, PatternSamples("P", 0.5, 4, "PercentPositivePattern"))
                ExchangePattern(isInit, c.NegativeFormat, ct_pct_NegativeFormat, PatternSamples("P", -0.5, 12, "PercentNegativePattern"))
                ExchangeNumber(isInit, c.DecimalPlaces, ct_pct_DecimalPlaces)
                ExchangeText(isInit, c.DecimalSeparator, ct_pct_DecimalSymbol)
                ExchangeText(isInit, c.Separator, ct_pct_SeparatorSymbol)
                ExchangeBool(isInit, c.ShowSeparator, ct_pct_ShowSeparator)
                ExchangeBool(isInit, c.FixedPoint, ct_pct_FixedPoint)
                ExchangeEnum(isInit, c.LeadingZero, ct_pct_LeadingZero)
                ExchangeBool(isInit, c.NegativeRed, ct_pct_NegativeRed)
                ExchangeNumber(isInit, c.MinimumValue, ct_pct_MinimumValue)
                ExchangeNumber(isInit, c.MaximumValue, ct_pct_MaximumValue)
                ExchangeBool(isInit, c.SpinButton, ct_pct_SpinButton)
                ExchangeBool(isInit, c.SpinWrap, ct_pct_SpinWrap)
                ExchangeNumber(isInit, c.SpinIntegerIncrement, ct_pct_SpinIntegerIncrement)
                ExchangeNumber(isInit, c.SpinDecimalIncrement, ct_pct_SpinDecimalIncrement)
            Case 13
                Dim c As ProgressCellType = CType(ct, ProgressCellType)
                ExchangeNumber(isInit, c.MinimumValue, ct_prg_MinimumValue)
                ExchangeNumber(isInit, c.MaximumValue, ct_prg_MaximumValue)
                ' The value box is shared with SetInitValues and ApplyChanges, so one number sets
                ' both the type's Value and the cell's data.
                ExchangeNumber(isInit, c.Value, ct_prg_Value)
                ExchangeColor(isInit, c.FillColor, ct_prg_FillColor)
                ExchangeColor(isInit, c.FillTextColor, ct_prg_FillTextColor)
                ExchangeBool(isInit, c.ShowText, ct_prg_ShowText)
                ' Four buttons, each named after the FillDirection member it picks.
                ExchangeRadio(isInit, c.FillDirection, ct_prg_LeftToRight, ct_prg_RightToLeft, ct_prg_TopToBottom, ct_prg_BottomToTop)
                ExchangeBackground(isInit, c.BackgroundImage)
            Case 14
                Dim c As SliderCellType = CType(ct, SliderCellType)
                ExchangeNumber(isInit, c.MinimumValue, ct_sld_MinimumValue)
                ExchangeNumber(isInit, c.MaximumValue, ct_sld_MaximumValue)
                ExchangeNumber(isInit, c.Value, ct_sld_Value)
                ExchangeNumber(isInit, c.TickSpacing, ct_sld_TickSpacing)
                ExchangeNumber(isInit, c.KnobWidth, ct_sld_KnobWidth)
                ExchangeNumber(isInit, c.TrackWidth, ct_sld_TrackWidth)
                ExchangeBool(isInit, c.ChangeOnFocus, ct_sld_ChangeOnFocus)
                ExchangeRadio(isInit, c.Orientation, ct_sld_OrientationHorizontal, ct_sld_OrientationVertical)
                ExchangeColor(isInit, c.KnobColor, ct_sld_KnobColor)
                ExchangeColor(isInit, c.TrackColor, ct_sld_TrackColor)
                ' Knob and track pictures each bring their style, alignment and transparency
                ' controls.
                ExchangePicture(isInit, c.KnobPicture, ct_sld_KnobImage, ct_sld_KnobStyle, ct_sld_KnobAlignHorz, ct_sld_KnobAlignVert, ct_sld_KnobTransparencyColor)
                ExchangePicture(isInit, c.TrackPicture, ct_sld_TrackImage, ct_sld_TrackStyle, ct_sld_TrackAlignHorz, ct_sld_TrackAlignVert, ct_sld_TrackTransparencyColor)
                ExchangeBackground(isInit, c.BackgroundImage)
            Case 15
                Dim c As TextCellType = CType(ct, TextCellType)
                ExchangeEditText(isInit, c, ct_txt_AcceptsArrowKeys, ct_txt_StringTrimming, ct_txt_TextOrientation, ct_txt_WordWrap)
                ExchangeEnum(isInit, c.CharacterCasing, ct_txt_CharacterCase)
                ExchangeEnum(isInit, c.CharacterSet, ct_txt_CharacterSet)
                ExchangeEnum(isInit, c.HotkeyPrefix, ct_txt_HotKeyPrefix)
                ExchangeEnum(isInit, c.ScrollBars, ct_txt_ScrollBars)
                ExchangeNumber(isInit, c.MaxLength, ct_txt_MaxLength)
                ExchangeBool(isInit, c.Multiline, ct_txt_MultiLine)
                ' The label's forced flags are not used here; a text cell's Static and ReadOnly
                ' come only from these two boxes.
                ExchangeBool(isInit, c.ReadOnly, ct_txt_ReadOnly)
                ExchangeBool(isInit, c.Static, ct_txt_Static)
                ExchangeChar(isInit, c.PasswordChar, ct_txt_PasswordChar)
        End Select
    End Sub

    ''' <summary>
    ''' The settings the text-like cell types share, with the background page. A label has no
    ''' arrow key list (arrows Nothing).
    ''' </summary>
    Private Sub ExchangeEditText(ByVal isInit As Boolean, ByVal c As EditTextCellType, ByVal arrows As ComboBox, ByVal trimming As ComboBox, _
            ByVal orientation As ComboBox, ByVal wrap As CheckBox)
        ' The base EditTextCellType carries these shared settings, so one routine serves currency,
        ' date, general, label, mask, number, percent and text.
        If Not arrows Is Nothing Then ExchangeEnum(isInit, c.AcceptsArrowKeys, arrows)
        ExchangeEnum(isInit, c.StringTrim, trimming)
        ExchangeEnum(isInit, c.TextOrientation, orientation)
        ExchangeBool(isInit, c.WordWrap, wrap)
        ExchangeBackground(isInit, c.BackgroundImage)
    End Sub

    ''' <summary>
    ''' This and the helpers below follow one rule: isInit True copies val into the control; False
    ''' copies the control back into val.
    ''' </summary>
    Private Sub ExchangeBool(ByVal isInit As Boolean, ByRef val As Boolean, ByVal box As CheckBox)
        If isInit Then
            box.Checked = val
        Else
            val = box.Checked
        End If
    End Sub

    Private Sub ExchangeText(ByVal isInit As Boolean, ByRef val As String, ByVal box As TextBox)
        If isInit Then
            box.Text = val
        Else
            val = box.Text
        End If
    End Sub

    ''' <summary>
    ''' A list is edited one entry a line; blank lines are dropped.
    ''' </summary>
    Private Sub ExchangeLines(ByVal isInit As Boolean, ByRef val As String(), ByVal box As TextBox)
        If isInit Then
            ' Nothing loads as an empty box, and so stores back as an empty array, not Nothing.
            If val Is Nothing Then
                box.Lines = New String() {}
            Else
                box.Lines = val
            End If
        Else
            ' Only empty lines are dropped; a line of spaces has length and is kept. Example:
            ' lines "a", "", "b" store as {"a", "b"}.
            val = Array.FindAll(box.Lines, AddressOf IsNotBlank)
        End If
    End Sub

    Private Function IsNotBlank(ByVal s As String) As Boolean
        Return s.Length > 0
    End Function

    Private Sub ExchangeChar(ByVal isInit As Boolean, ByRef val As Char, ByVal box As TextBox)
        If isInit Then
            ' For a Char, Nothing is character zero, which shows as an empty box and stores back
            ' as character zero.
            If val = Nothing Then
                box.Text = ""
            Else
                box.Text = val.ToString()
            End If
        ElseIf box.Text.Length > 0 Then
            ' Only the first character is kept: "ab" stores 'a'.
            val = box.Text.Chars(0)
        Else
            val = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The box's range is widened to take a value outside it, so loading and applying keeps it.
    ''' </summary>
    Private Sub ExchangeNumber(ByVal isInit As Boolean, ByRef val As Double, ByVal box As NumericUpDown)
        If isInit Then
            ' CDec throws OverflowException for a Double outside Decimal's range.
            Dim d As Decimal = CDec(val)
            ' The range is widened and never narrowed. Example: a box of 0 to 100 loading 250
            ' becomes 0 to 250 and shows 250, and that range stays for later loads.
            box.Minimum = Math.Min(box.Minimum, d)
            box.Maximum = Math.Max(box.Maximum, d)
            box.Value = d
        Else
            val = box.Value
        End If
    End Sub

    ''' <summary>
    ''' The list shows the names of the property's enumeration; nothing chosen keeps the value.
    ''' </summary>
    Private Sub ExchangeEnum(ByVal isInit As Boolean, ByRef val As Object, ByVal box As ComboBox)
        If isInit Then
            ' val must hold a boxed enumeration, not Nothing. The list is filled once, from the
            ' first value's type, so each box must always serve the same property.
            If box.Items.Count = 0 Then box.Items.AddRange([Enum].GetNames(val.GetType()))
            box.SelectedItem = val.ToString()
        ElseIf box.SelectedIndex >= 0 Then
            ' With nothing selected val is left as it was; otherwise the chosen name is parsed
            ' back into a value of val's enumeration.
            val = [Enum].Parse(val.GetType(), CStr(box.SelectedItem))
        End If
    End Sub

    ''' <summary>
    ''' Each option button stands for the member of the property's enumeration that ends its name
    ''' (ct_mul_OrientationVertical for Vertical).
    ''' </summary>
    Private Sub ExchangeRadio(ByVal isInit As Boolean, ByRef val As Object, ByVal ParamArray buttons() As RadioButton)
        For Each button As RadioButton In buttons
            Dim member As String = ""
            For Each name As String In [Enum].GetNames(val.GetType())
                ' The longest member name that ends the button's name wins. Example: if members X
                ' and AX both existed, a button ending in AX takes AX, not X.
                If button.Name.EndsWith(name) And name.Length > member.Length Then member = name
            Next
            If isInit Then
                ' A value whose name matches no button leaves every button unchecked.
                button.Checked = (member = val.ToString())
            ElseIf button.Checked And member.Length > 0 Then
                val = [Enum].Parse(val.GetType(), member)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A swatch shows its colour, or the "not set" caption for an empty one (as the context
    ''' menu's Reset does); its Tag keeps the loaded colour for that Reset.
    ''' </summary>
    Private Sub ExchangeColor(ByVal isInit As Boolean, ByRef val As Color, ByVal swatch As Label)
        If isInit Then
            swatch.Tag = val
            If val.IsEmpty Then
                swatch.Text = common.rm.GetString("Color_NotSet")
                ' An empty colour shows the caption on the system control colour, so a swatch's
                ' BackColor alone cannot tell set from unset.
                swatch.BackColor = SystemColors.Control
            Else
                swatch.Text = Nothing
                swatch.BackColor = val
            End If
        ElseIf String.IsNullOrEmpty(swatch.Text) Then
            val = swatch.BackColor
        Else
            val = Color.Empty
        End If
    End Sub

    Private Sub ExchangeImage(ByVal isInit As Boolean, ByRef val As Image, ByVal box As PictureBox)
        If isInit Then
            ' The control and the cell type then hold the same Image object.
            box.Image = val
        Else
            val = box.Image
        End If
    End Sub

    ''' <summary>
    ''' A time of day is shown on today's date; only its time is kept.
    ''' </summary>
    Private Sub ExchangeTime(ByVal isInit As Boolean, ByRef val As TimeSpan, ByVal picker As DateTimePicker)
        If isInit Then
            ' A span longer than a day rolls into a later date, and TimeOfDay drops the days on
            ' store: 1.02:00:00 comes back as 02:00:00.
            picker.Value = DateTime.Today.Add(val)
        Else
            val = picker.Value.TimeOfDay
        End If
    End Sub

    ''' <summary>
    ''' A format numbered as the culture numbers its patterns: the list shows a sample in each.
    ''' </summary>
    Private Sub ExchangePattern(ByVal isInit As Boolean, ByRef val As Integer, ByVal box As ComboBox, ByVal samples As String())
        If isInit Then
            ' The samples fill the list only the first time. Assigning a SelectedIndex outside the
            ' list throws ArgumentOutOfRangeException.
            If box.Items.Count = 0 Then box.Items.AddRange(samples)
            box.SelectedIndex = val
        ElseIf box.SelectedIndex >= 0 Then
            val = box.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' pattern names the NumberFormatInfo property that numbers the format.
    ''' </summary>
    Private Function PatternSamples(ByVal format As String, ByVal value As Double, ByVal count As Integer, ByVal pattern As String) As String()
        Dim samples(count - 1) As String
        For i As Integer = 0 To count - 1
            ' CurrentInfo is read-only, so each pattern is set on a writable clone, leaving the
            ' culture itself untouched.
            Dim info As NumberFormatInfo = CType(NumberFormatInfo.CurrentInfo.Clone(), NumberFormatInfo)
            ' A pattern name not listed here leaves the clone unchanged, so every sample would
            ' look the same.
            Select Case pattern
                Case "CurrencyPositivePattern"
                    info.CurrencyPositivePattern = i
                Case "CurrencyNegativePattern"
                    info.CurrencyNegativePattern = i
                Case "PercentPositivePattern"
                    info.PercentPositivePattern = i
                Case "PercentNegativePattern"
                    info.PercentNegativePattern = i
                Case "NumberNegativePattern"
                    info.NumberNegativePattern = i
            End Select
            ' In a culture whose currency symbol is $, pattern 0 gives $1,234.50 and pattern 2
            ' gives $ 1,234.50.
            samples(i) = value.ToString(format, info)
        Next
        Return samples
    End Function

    ''' <summary>
    ''' A date limit shows in cell (0,0) of its spread; the button cell (0,1) turns True once the
    ''' limit is edited or picked, and only then is the limit applied.
    ''' </summary>
    Private Sub ExchangeDateLimit(ByVal isInit As Boolean, ByRef val As DateTime, ByVal spread As FpSpread)
        If isInit Then
            spread.ActiveSheet.Cells(0, 0).Value = val
            ' Loading clears the flag, so a limit the user never touched is not written back.
            spread.ActiveSheet.Cells(0, 1).Value = Nothing
        ElseIf CBool(spread.ActiveSheet.Cells(0, 1).Value) Then
            val = CDate(spread.ActiveSheet.Cells(0, 0).Value)
        End If
    End Sub

    ''' <summary>
    ''' A picture with how it is drawn: style, alignment and the colour drawn transparent.
    ''' </summary>
    Private Sub ExchangePicture(ByVal isInit As Boolean, ByRef val As FarPoint.Win.Picture, ByVal image As PictureBox, ByVal style As ComboBox, _
            ByVal alignHorizontal As ComboBox, ByVal alignVertical As ComboBox, ByVal transparencyColor As Label)
        Dim picture As FarPoint.Win.Picture = val
        ' With no picture, a new Picture's defaults fill the controls and collect the choices. The
        ' result is assigned back on store even if the user chose no image.
        If picture Is Nothing Then picture = New FarPoint.Win.Picture
        ExchangeImage(isInit, picture.Image, image)
        ExchangeEnum(isInit, picture.Style, style)
        ExchangeEnum(isInit, picture.AlignHorz, alignHorizontal)
        ExchangeEnum(isInit, picture.AlignVert, alignVertical)
        ExchangeColor(isInit, picture.TransparencyColor, transparencyColor)
        If Not isInit Then val = picture
    End Sub

    ''' <summary>
    ''' The background page; with no image there is no background picture.
    ''' </summary>
    Private Sub ExchangeBackground(ByVal isInit As Boolean, ByRef val As FarPoint.Win.Picture)
        ExchangePicture(isInit, val, ct_bg_Image, ct_bg_Style, ct_bg_AlignHorizontal, ct_bg_AlignVertical, ct_bg_TransparencyColor)
        ' Style, alignment and transparency chosen without an image are therefore discarded.
        If Not isInit AndAlso val.Image Is Nothing Then val = Nothing
    End Sub

End Class
