' Sets up the cell-type dialog around a given FpSpread and, when common.rm is present, replaces
' the captions of the form, its command buttons, every tab page and the controls on each tab with
' strings fetched by key through common.rm.GetString. The constructor works in a fixed order: the
' base Form is built, the designer controls are created, the Spread is stored in theControl, the
' caption block runs only if common.rm is not Nothing, and InitTabArray is called last in every
' case. The fields declared at the end are shared with the rest of the partial class and get their
' starting values from their initializers before the constructor body runs. Each caption line
' reads one key and writes one control's Text, so the block can grow or shrink a line at a time.
#Region " Imports "

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports System
Imports System.CodeDom
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms

#End Region

Partial Public Class CellTypeDlg
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Takes the FpSpread the dialog will work with. This constructor neither checks nor
    ''' dereferences the argument, so a Nothing passed in reaches theControl unchanged, and only
    ''' code that later reads that field would run into it.
    ''' </summary>
    Public Sub New(ByVal spread As FpSpread)
        ' The base Form constructor runs first. Under Visual Basic rules, the field initializers
        ' declared below (arrList, iCellTypeIndex, abortClosing, initialData) run right after this
        ' call, so those fields already hold their starting values before InitializeComponent and
        ' InitTabArray execute.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Keep the Spread reference
        theControl = spread

        'Localize the dialog when resources are available
        If Not (common.rm Is Nothing) Then
            ' ... Set the Dialog Text
            Me.Text = common.rm.GetString("CellTypeDlg")

            'Set text for Command Buttons.
            ct_OKButton.Text = common.rm.GetString("ct_OKButton")
            ' Each key passed here is spelled exactly like the control field it fills, and the
            ' form title uses the class name as its key. To localize another control, add a line
            ' in this block and a string under that control's own name.
            ct_ApplyButton.Text = common.rm.GetString("ct_ApplyButton")
            ct_CancelButton.Text = common.rm.GetString("ct_CancelButton")
            ct_HelpButton.Text = common.rm.GetString("ct_HelpButton")

            'Set text for labels.
            ct_CellTypeLabel.Text = common.rm.GetString("ct_CellTypeLabel")

            'Set Tab Labels
            ct_TabButton.Text = common.rm.GetString("ct_TabButton")

            'Labels 
            ct_btn_ShadowSizeLabel.Text = common.rm.GetString("ct_btn_ShadowSizeLabel")
            ' The Button tab's control captions start here, right after the tab page caption
            ' above. The page and its controls are therefore localized together inside the same
            ' guarded block, and none of them change when common.rm is Nothing.
            ct_btn_LightColorLabel.Text = common.rm.GetString("ct_btn_LightColorLabel")
            ct_btn_DarkColorLabel.Text = common.rm.GetString("ct_btn_DarkColorLabel")
            ct_btn_ButtonColorLabel.Text = common.rm.GetString("ct_btn_ButtonColorLabel")
            ct_btn_PictureDownLabel.Text = common.rm.GetString("ct_btn_PictureDownLabel")
            ct_btn_PictureLabel.Text = common.rm.GetString("ct_btn_PictureLabel")
            ' ct_btn_WordWrap and ct_btn_TwoState are the only entries in this group without a
            ' Label suffix, so it is their own Text, not the caption of a separate label, that the
            ' key replaces.
            ct_btn_WordWrap.Text = common.rm.GetString("ct_btn_WordWrap")
            ct_btn_TwoState.Text = common.rm.GetString("ct_btn_TwoState")
            ct_btn_TextDownLabel.Text = common.rm.GetString("ct_btn_TextDownLabel")
            ct_btn_TextColorLabel.Text = common.rm.GetString("ct_btn_TextColorLabel")
            ct_btn_TextAlignLabel.Text = common.rm.GetString("ct_btn_TextAlignLabel")
            ct_btn_TextLabel.Text = common.rm.GetString("ct_btn_TextLabel")

            ' Only a blank line sets this entry apart from the group above. It is filled the same
            ' way, from its own key, at the same point in construction.
            ct_btn_TextOrientationLabel.Text = common.rm.GetString("ct_btn_TextOrientationLabel")

            'Set Tab Labels
            ct_TabCheck.Text = common.rm.GetString("ct_TabCheck")

            'Labels
            ct_chk_GBPictures.Text = common.rm.GetString("ct_chk_GBPictures")
            ' The Check tab has three overall picture captions (True, Ind, False) and nine state
            ' captions: Pressed, Disabled and Normal for each of True, Ind and False. Every one
            ' has its own key, so each state's wording can be translated separately.
            ct_chk_TruePictureLabel.Text = common.rm.GetString("ct_chk_TruePictureLabel")
            ct_chk_IndPictureLabel.Text = common.rm.GetString("ct_chk_IndPictureLabel")
            ct_chk_FalsePictureLabel.Text = common.rm.GetString("ct_chk_FalsePictureLabel")
            ct_chk_TruePressedLabel.Text = common.rm.GetString("ct_chk_TruePressedLabel")
            ct_chk_TrueDisabledLabel.Text = common.rm.GetString("ct_chk_TrueDisabledLabel")
            ct_chk_TrueNormalLabel.Text = common.rm.GetString("ct_chk_TrueNormalLabel")
            ct_chk_IndPressedLabel.Text = common.rm.GetString("ct_chk_IndPressedLabel")
            ct_chk_IndDisabledLabel.Text = common.rm.GetString("ct_chk_IndDisabledLabel")
            ct_chk_IndNormalLabel.Text = common.rm.GetString("ct_chk_IndNormalLabel")
            ct_chk_FalsePressedLabel.Text = common.rm.GetString("ct_chk_FalsePressedLabel")
            ct_chk_FalseDisabledLabel.Text = common.rm.GetString("ct_chk_FalseDisabledLabel")
            ct_chk_FalseNormalLabel.Text = common.rm.GetString("ct_chk_FalseNormalLabel")
            ' ct_chk_ThreeState and ct_chk_GBText take the Text from their own keys directly
            ' instead of through a neighbouring Label control, just as ct_btn_TwoState does on the
            ' Button tab.
            ct_chk_ThreeState.Text = common.rm.GetString("ct_chk_ThreeState")
            ct_chk_GBText.Text = common.rm.GetString("ct_chk_GBText")
            ct_chk_TextTrueLabel.Text = common.rm.GetString("ct_chk_TextTrueLabel")
            ct_chk_TextIndLabel.Text = common.rm.GetString("ct_chk_TextIndLabel")
            ct_chk_TextFalseLabel.Text = common.rm.GetString("ct_chk_TextFalseLabel")
            ct_chk_TextAlignLabel.Text = common.rm.GetString("ct_chk_TextAlignLabel")
            ct_chk_TextCaptionLabel.Text = common.rm.GetString("ct_chk_TextCaptionLabel")

            'Set Tab Labels
            ct_TabCurrency.Text = common.rm.GetString("ct_TabCurrency")

            'Labels
            ct_cny_ArrowKeysLabel.Text = common.rm.GetString("ct_cny_ArrowKeysLabel")
            ' The currency block uses its own key spellings: ct_cny_AllowSpinWrap,
            ' ct_cny_ShowSpinButton, ct_cny_MinValueLabel and ct_cny_MaxValueLabel. The percent
            ' and number blocks name the same ideas differently, so a key can't be found by
            ' swapping the prefix alone.
            ct_cny_StringTrimLabel.Text = common.rm.GetString("ct_cny_StringTrimLabel")
            ct_cny_GBSpin.Text = common.rm.GetString("ct_cny_GBSpin")
            ct_cny_AllowSpinWrap.Text = common.rm.GetString("ct_cny_AllowSpinWrap")
            ct_cny_IntIncLabel.Text = common.rm.GetString("ct_cny_IntIncLabel")
            ct_cny_DecIncLabel.Text = common.rm.GetString("ct_cny_DecIncLabel")
            ct_cny_ShowSpinButton.Text = common.rm.GetString("ct_cny_ShowSpinButton")
            ct_cny_TextOrientLabel.Text = common.rm.GetString("ct_cny_TextOrientLabel")
            ct_cny_GBFormat.Text = common.rm.GetString("ct_cny_GBFormat")
            ct_cny_LeadZeroLabel.Text = common.rm.GetString("ct_cny_LeadZeroLabel")
            ct_cny_NegativeRed.Text = common.rm.GetString("ct_cny_NegativeRed")
            ct_cny_NegativeLabel.Text = common.rm.GetString("ct_cny_NegativeLabel")
            ct_cny_PositiveLabel.Text = common.rm.GetString("ct_cny_PositiveLabel")
            ct_cny_WordWrap.Text = common.rm.GetString("ct_cny_WordWrap")
            ct_cny_GBSymbols.Text = common.rm.GetString("ct_cny_GBSymbols")
            ct_cny_ShowSeparatorSymbol.Text = common.rm.GetString("ct_cny_ShowSeparatorSymbol")
            ct_cny_ShowCurrencySymbol.Text = common.rm.GetString("ct_cny_ShowCurrencySymbol")
            ' Both the symbol controls and their labels are assigned here (SeparatorSymbol with
            ' SeparatorLabel, DecimalSymbol with DecimalLabel, CurrencySymbol with CurrencyLabel).
            ' Right after construction, the symbol controls therefore show whatever their own keys
            ' return, not their designer values.
            ct_cny_SeparatorSymbol.Text = common.rm.GetString("ct_cny_SeparatorSymbol")
            ct_cny_SeparatorLabel.Text = common.rm.GetString("ct_cny_SeparatorLabel")
            ct_cny_DecimalSymbol.Text = common.rm.GetString("ct_cny_DecimalSymbol")
            ct_cny_DecimalLabel.Text = common.rm.GetString("ct_cny_DecimalLabel")
            ct_cny_CurrencySymbol.Text = common.rm.GetString("ct_cny_CurrencySymbol")
            ct_cny_CurrencyLabel.Text = common.rm.GetString("ct_cny_CurrencyLabel")
            ct_cny_FixedPoint.Text = common.rm.GetString("ct_cny_FixedPoint")
            ct_cny_DecPlacesLabel.Text = common.rm.GetString("ct_cny_DecPlacesLabel")
            ct_cny_MinValueLabel.Text = common.rm.GetString("ct_cny_MinValueLabel")
            ct_cny_MaxValueLabel.Text = common.rm.GetString("ct_cny_MaxValueLabel")

            'Set Tab Labels
            ct_TabProgress.Text = common.rm.GetString("ct_TabProgress")

            'Labels
            ct_prg_ValueLabel.Text = common.rm.GetString("ct_prg_ValueLabel")
            ' The progress tab's four direction choices each get their own key, so all four
            ' captions must exist separately in the resource set to be translated.
            ct_prg_GBOrientation.Text = common.rm.GetString("ct_prg_GBOrientation")
            ct_prg_BottomToTop.Text = common.rm.GetString("ct_prg_BottomToTop")
            ct_prg_TopToBottom.Text = common.rm.GetString("ct_prg_TopToBottom")
            ct_prg_RightToLeft.Text = common.rm.GetString("ct_prg_RightToLeft")
            ct_prg_LeftToRight.Text = common.rm.GetString("ct_prg_LeftToRight")
            ct_prg_FillTextColorLabel.Text = common.rm.GetString("ct_prg_FillTextColorLabel")
            ct_prg_FillColorLabel.Text = common.rm.GetString("ct_prg_FillColorLabel")
            ct_prg_ShowText.Text = common.rm.GetString("ct_prg_ShowText")
            ct_prg_MinimumValueLabel.Text = common.rm.GetString("ct_prg_MinimumValueLabel")
            ct_prg_MaximumValueLabel.Text = common.rm.GetString("ct_prg_MaximumValueLabel")

            'Set Tab Labels
            ct_TabPercent.Text = common.rm.GetString("ct_TabPercent")

            'Labels
            ct_pct_ArrowKeysLabel.Text = common.rm.GetString("ct_pct_ArrowKeysLabel")
            ' The percent keys are ct_pct_SpinWrap, ct_pct_SpinButton and
            ' ct_pct_MinimumValueLabel/ct_pct_MaximumValueLabel, where the currency block uses
            ' AllowSpinWrap, ShowSpinButton and MinValueLabel/MaxValueLabel. Keep these exact
            ' spellings when editing either block.
            ct_pct_StringTrimLabel.Text = common.rm.GetString("ct_pct_StringTrimLabel")
            ct_pct_GBSpin.Text = common.rm.GetString("ct_pct_GBSpin")
            ct_pct_SpinWrap.Text = common.rm.GetString("ct_pct_SpinWrap")
            ct_pct_IntIncLabel.Text = common.rm.GetString("ct_pct_IntIncLabel")
            ct_pct_DecIncLabel.Text = common.rm.GetString("ct_pct_DecIncLabel")
            ct_pct_SpinButton.Text = common.rm.GetString("ct_pct_SpinButton")
            ct_pct_TextOrientLabel.Text = common.rm.GetString("ct_pct_TextOrientLabel")
            ct_pct_GBFormat.Text = common.rm.GetString("ct_pct_GBFormat")
            ct_pct_LeadZeroLabel.Text = common.rm.GetString("ct_pct_LeadZeroLabel")
            ct_pct_NegativeRed.Text = common.rm.GetString("ct_pct_NegativeRed")
            ct_pct_NegativeLabel.Text = common.rm.GetString("ct_pct_NegativeLabel")
            ct_pct_PositiveLabel.Text = common.rm.GetString("ct_pct_PositiveLabel")
            ct_pct_WordWrap.Text = common.rm.GetString("ct_pct_WordWrap")
            ct_pct_GBSymbols.Text = common.rm.GetString("ct_pct_GBSymbols")
            ' ct_pct_ShowSeparator is given text, but this block sets no ShowCurrencySymbol-style
            ' caption for the percent symbol. ct_pct_PercentSymbol below is assigned Text
            ' directly, like the symbol controls on the Currency tab.
            ct_pct_ShowSeparator.Text = common.rm.GetString("ct_pct_ShowSeparator")
            ct_pct_SeparatorSymbol.Text = common.rm.GetString("ct_pct_SeparatorSymbol")
            ct_pct_SeparatorLabel.Text = common.rm.GetString("ct_pct_SeparatorLabel")
            ct_pct_DecimalSymbol.Text = common.rm.GetString("ct_pct_DecimalSymbol")
            ct_pct_DecimalLabel.Text = common.rm.GetString("ct_pct_DecimalLabel")
            ct_pct_PercentSymbol.Text = common.rm.GetString("ct_pct_PercentSymbol")
            ct_pct_PercentLabel.Text = common.rm.GetString("ct_pct_PercentLabel")
            ct_pct_FixedPoint.Text = common.rm.GetString("ct_pct_FixedPoint")
            ct_pct_DecPlacesLabel.Text = common.rm.GetString("ct_pct_DecPlacesLabel")
            ct_pct_MinimumValueLabel.Text = common.rm.GetString("ct_pct_MinimumValueLabel")
            ct_pct_MaximumValueLabel.Text = common.rm.GetString("ct_pct_MaximumValueLabel")

            'Set Tab Labels
            ct_TabMultiOption.Text = common.rm.GetString("ct_TabMultiOption")

            'Labels
            ct_mul_TextAlignLabel.Text = common.rm.GetString("ct_mul_TextAlignLabel")
            ' The multi-option tab's captions follow the same one-key-per-control rule:
            ' ct_mul_UseMnemonic, the two picture pairs, and both orientation choices each read a
            ' key equal to their own field name.
            ct_mul_UseMnemonic.Text = common.rm.GetString("ct_mul_UseMnemonic")
            ct_mul_GBPictures.Text = common.rm.GetString("ct_mul_GBPictures")
            ct_mul_TruePressedLabel.Text = common.rm.GetString("ct_mul_TruePressedLabel")
            ct_mul_TrueLabel.Text = common.rm.GetString("ct_mul_TrueLabel")
            ct_mul_FalsePressedLabel.Text = common.rm.GetString("ct_mul_FalsePressedLabel")
            ct_mul_FalseLabel.Text = common.rm.GetString("ct_mul_FalseLabel")
            ct_mul_GBOrientation.Text = common.rm.GetString("ct_mul_GBOrientation")
            ct_mul_OrientationHorizontal.Text = common.rm.GetString("ct_mul_OrientationHorizontal")
            ct_mul_OrientationVertical.Text = common.rm.GetString("ct_mul_OrientationVertical")
            ct_mul_GBItems.Text = common.rm.GetString("ct_mul_GBItems")
            ct_mul_ItemsLabel.Text = common.rm.GetString("ct_mul_ItemsLabel")

            ' ct_mul_Items itself is assigned here, not only its caption ct_mul_ItemsLabel. The
            ' text its key returns is what that control holds right after construction, and it
            ' replaces anything InitializeComponent put there.
            ct_mul_Items.Text = common.rm.GetString("ct_mul_Items")

            'Set Tab Labels
            ct_TabText.Text = common.rm.GetString("ct_TabText")

            'Labels
            ct_txt_PasswordChar.Text = common.rm.GetString("ct_txt_PasswordChar")
            ' ct_txt_PasswordChar and its label ct_txt_PasswordCharLabel both take text from keys,
            ' so the control starts with the string its key returns rather than its designer
            ' value.
            ct_txt_PasswordCharLabel.Text = common.rm.GetString("ct_txt_PasswordCharLabel")
            ct_txt_Static.Text = common.rm.GetString("ct_txt_Static")
            ct_txt_ReadOnly.Text = common.rm.GetString("ct_txt_ReadOnly")
            ct_txt_ScrollBarsLabel.Text = common.rm.GetString("ct_txt_ScrollBarsLabel")
            ct_txt_MultiLine.Text = common.rm.GetString("ct_txt_MultiLine")
            ct_txt_MaxLengthLabel.Text = common.rm.GetString("ct_txt_MaxLengthLabel")
            ct_txt_HotKeyLabel.Text = common.rm.GetString("ct_txt_HotKeyLabel")
            ct_txt_CharacterSetLabel.Text = common.rm.GetString("ct_txt_CharacterSetLabel")
            ct_txt_CharacterCaseLabel.Text = common.rm.GetString("ct_txt_CharacterCaseLabel")
            ct_txt_TextOrientLabel.Text = common.rm.GetString("ct_txt_TextOrientLabel")
            ct_txt_WordWrap.Text = common.rm.GetString("ct_txt_WordWrap")
            ct_txt_StringTrimLabel.Text = common.rm.GetString("ct_txt_StringTrimLabel")
            ct_txt_ArrowKeysLabel.Text = common.rm.GetString("ct_txt_ArrowKeysLabel")

            'Set Tab Labels
            ct_TabDateTime.Text = common.rm.GetString("ct_TabDateTime")

            'Labels
            ct_dtm_SpinButton.Text = common.rm.GetString("ct_dtm_SpinButton")
            ' Only the spin button and the names group caption and label are set before the four
            ' name tabs. The remaining date-time captions come after the short-month tab further
            ' down.
            ct_dtm_GBNames.Text = common.rm.GetString("ct_dtm_GBNames")
            ct_dtm_NamesLabel.Text = common.rm.GetString("ct_dtm_NamesLabel")

            'Set Tab Labels
            ct_TabDayNames.Text = common.rm.GetString("ct_TabDayNames")

            ' Each of the four name tabs (day, month, short day, short month) is handled the same
            ' way: the tab page caption first, then one control with the matching ct_dtm_ name,
            ' each from its own key.
            ct_dtm_DayNames.Text = common.rm.GetString("ct_dtm_DayNames")

            'Set Tab Labels
            ct_TabMonthNames.Text = common.rm.GetString("ct_TabMonthNames")

            ct_dtm_MonthNames.Text = common.rm.GetString("ct_dtm_MonthNames")

            'Set Tab Labels
            ct_TabShortDay.Text = common.rm.GetString("ct_TabShortDay")

            ct_dtm_ShortDayNames.Text = common.rm.GetString("ct_dtm_ShortDayNames")

            'Set Tab Labels
            ct_TabShortMonth.Text = common.rm.GetString("ct_TabShortMonth")

            ct_dtm_ShortMonthNames.Text = common.rm.GetString("ct_dtm_ShortMonthNames")
            ' These ct_dtm_ format, calendar and symbol captions follow the short-month tab
            ' caption in the code. This block only sets Text, though, so where a line sits here
            ' has no effect on which tab hosts the control.
            ct_dtm_GBFormat.Text = common.rm.GetString("ct_dtm_GBFormat")
            ct_dtm_UserDefinedFormat.Text = common.rm.GetString("ct_dtm_UserDefinedFormat")
            ct_dtm_UserDefinedLabel.Text = common.rm.GetString("ct_dtm_UserDefinedLabel")
            ct_dtm_DateTimeLabel.Text = common.rm.GetString("ct_dtm_DateTimeLabel")
            ct_dtm_CalendarLabel.Text = common.rm.GetString("ct_dtm_CalendarLabel")

            ct_dtm_GBSymbols.Text = common.rm.GetString("ct_dtm_GBSymbols")

            ' The AM/PM strings and the time and date separators are set on both the value
            ' controls and their labels. The value controls start with whatever their keys return,
            ' next to their localized label captions.
            ct_dtm_PMString.Text = common.rm.GetString("ct_dtm_PMString")
            ct_dtm_PMStringLabel.Text = common.rm.GetString("ct_dtm_PMStringLabel")
            ct_dtm_AMString.Text = common.rm.GetString("ct_dtm_AMString")
            ct_dtm_AMStringLabel.Text = common.rm.GetString("ct_dtm_AMStringLabel")
            ct_dtm_TimeSeparator.Text = common.rm.GetString("ct_dtm_TimeSeparator")
            ct_dtm_TimeSepLabel.Text = common.rm.GetString("ct_dtm_TimeSepLabel")
            ct_dtm_DateSeparator.Text = common.rm.GetString("ct_dtm_DateSeparator")
            ct_dtm_DateSepLabel.Text = common.rm.GetString("ct_dtm_DateSepLabel")
            ct_dtm_MinimumTimeLabel.Text = common.rm.GetString("ct_dtm_MinimumTimeLabel")
            ct_dtm_MaximumTimeLabel.Text = common.rm.GetString("ct_dtm_MaximumTimeLabel")

            ' The date limits and the time limits above each have their own keys, so the four
            ' minimum and maximum captions can be translated independently.
            ct_dtm_MinimumDateLabel.Text = common.rm.GetString("ct_dtm_MinimumDateLabel")
            ct_dtm_MaximumDateLabel.Text = common.rm.GetString("ct_dtm_MaximumDateLabel")
            ct_dtm_TextOrientLabel.Text = common.rm.GetString("ct_dtm_TextOrientLabel")
            ct_dtm_WordWrap.Text = common.rm.GetString("ct_dtm_WordWrap")
            ct_dtm_StringTrimLabel.Text = common.rm.GetString("ct_dtm_StringTrimLabel")
            ct_dtm_ArrowKeysLabel.Text = common.rm.GetString("ct_dtm_ArrowKeysLabel")

            'Set Tab Labels
            ct_TabBackGround.Text = common.rm.GetString("ct_TabBackGround")

            'Labels
            ct_bg_StyleLabel.Text = common.rm.GetString("ct_bg_StyleLabel")
            ' The background tab's five image-related captions use the bg prefix. The Image tab
            ' repeats the same five with the img prefix, and the slider's knob and track tabs use
            ' Knob and Track in the name.
            ct_bg_AlignVertLabel.Text = common.rm.GetString("ct_bg_AlignVertLabel")
            ct_bg_AlignHorzLabel.Text = common.rm.GetString("ct_bg_AlignHorzLabel")
            ct_bg_TransparencyColorLabel.Text = common.rm.GetString("ct_bg_TransparencyColorLabel")
            ct_bg_ImageLabel.Text = common.rm.GetString("ct_bg_ImageLabel")

            'Set Tab Labels
            ct_TabLink.Text = common.rm.GetString("ct_TabLink")

            'Labels
            ct_hlk_VisitedColorLabel.Text = common.rm.GetString("ct_hlk_VisitedColorLabel")
            ' ct_hlk_Link and ct_hlk_Text, not just their labels, are assigned from keys here, so
            ' the hyperlink controls begin with the strings those keys return.
            ct_hlk_LinkColorLabel.Text = common.rm.GetString("ct_hlk_LinkColorLabel")
            ct_hlk_GBLinkArea.Text = common.rm.GetString("ct_hlk_GBLinkArea")
            ct_hlk_LinkAreaLengthLabel.Text = common.rm.GetString("ct_hlk_LinkAreaLengthLabel")
            ct_hlk_LinkAreaStartPosLabel.Text = common.rm.GetString("ct_hlk_LinkAreaStartPosLabel")
            ct_hlk_Link.Text = common.rm.GetString("ct_hlk_Link")
            ct_hlk_LinkLabel.Text = common.rm.GetString("ct_hlk_LinkLabel")
            ct_hlk_Text.Text = common.rm.GetString("ct_hlk_Text")
            ct_hlk_TextLabel.Text = common.rm.GetString("ct_hlk_TextLabel")

            'Set Tab Labels
            ct_TabNumber.Text = common.rm.GetString("ct_TabNumber")

            'Labels
            ct_num_ArrowKeysLabel.Text = common.rm.GetString("ct_num_ArrowKeysLabel")
            ' The number block uses ct_num_MinimumLabel/ct_num_MaximumLabel, and unlike the
            ' currency and percent blocks it sets no PositiveLabel caption and no symbol-show
            ' control other than ct_num_ShowSeparator.
            ct_num_StringTrimLabel.Text = common.rm.GetString("ct_num_StringTrimLabel")
            ct_num_GBSpin.Text = common.rm.GetString("ct_num_GBSpin")
            ct_num_SpinWrap.Text = common.rm.GetString("ct_num_SpinWrap")
            ct_num_IntIncLabel.Text = common.rm.GetString("ct_num_IntIncLabel")
            ct_num_DecIncLabel.Text = common.rm.GetString("ct_num_DecIncLabel")
            ct_num_SpinButton.Text = common.rm.GetString("ct_num_SpinButton")
            ct_num_TextOrientLabel.Text = common.rm.GetString("ct_num_TextOrientLabel")
            ct_num_GBFormat.Text = common.rm.GetString("ct_num_GBFormat")
            ct_num_LeadZeroLabel.Text = common.rm.GetString("ct_num_LeadZeroLabel")
            ct_num_NegativeRed.Text = common.rm.GetString("ct_num_NegativeRed")
            ct_num_NegativeLabel.Text = common.rm.GetString("ct_num_NegativeLabel")
            ct_num_WordWrap.Text = common.rm.GetString("ct_num_WordWrap")
            ct_num_GBSymbols.Text = common.rm.GetString("ct_num_GBSymbols")
            ct_num_ShowSeparator.Text = common.rm.GetString("ct_num_ShowSeparator")
            ct_num_SeparatorSymbol.Text = common.rm.GetString("ct_num_SeparatorSymbol")
            ct_num_SeparatorLabel.Text = common.rm.GetString("ct_num_SeparatorLabel")
            ct_num_DecimalSymbol.Text = common.rm.GetString("ct_num_DecimalSymbol")
            ct_num_DecimalLabel.Text = common.rm.GetString("ct_num_DecimalLabel")
            ct_num_FixedPoint.Text = common.rm.GetString("ct_num_FixedPoint")
            ct_num_DecPlacesLabel.Text = common.rm.GetString("ct_num_DecPlacesLabel")
            ct_num_MinimumLabel.Text = common.rm.GetString("ct_num_MinimumLabel")
            ct_num_MaximumLabel.Text = common.rm.GetString("ct_num_MaximumLabel")

            'Set Tab Labels
            ct_TabImage.Text = common.rm.GetString("ct_TabImage")

            'Labels
            ct_img_StyleLabel.Text = common.rm.GetString("ct_img_StyleLabel")
            ' This repeats the background tab's five captions for the Image tab under img keys. A
            ' change in wording for one set needs a separate change for the other.
            ct_img_AlignVertLabel.Text = common.rm.GetString("ct_img_AlignVertLabel")
            ct_img_AlignHorzLabel.Text = common.rm.GetString("ct_img_AlignHorzLabel")
            ct_img_TransparencyColorLabel.Text = common.rm.GetString("ct_img_TransparencyColorLabel")
            ct_img_ImageLabel.Text = common.rm.GetString("ct_img_ImageLabel")

            'Set Tab Labels
            ct_TabLabel.Text = common.rm.GetString("ct_TabLabel")

            'Labels
            ct_lbl_Caption.Text = common.rm.GetString("ct_lbl_Caption")
            ' ct_lbl_Caption itself is filled from a key alongside its label ct_lbl_CaptionLabel,
            ' so the caption control starts with localized text instead of its designer value.
            ct_lbl_CaptionLabel.Text = common.rm.GetString("ct_lbl_CaptionLabel")
            ct_lbl_MultiLine.Text = common.rm.GetString("ct_lbl_MultiLine")
            ct_lbl_TextOrientLabel.Text = common.rm.GetString("ct_lbl_TextOrientLabel")
            ct_lbl_WordWrap.Text = common.rm.GetString("ct_lbl_WordWrap")
            ct_lbl_StringTrimLabel.Text = common.rm.GetString("ct_lbl_StringTrimLabel")

            'Set Tab Labels
            ct_TabCombo.Text = common.rm.GetString("ct_TabCombo")

            'Labels
            ct_cbx_GBEditorValue.Text = common.rm.GetString("ct_cbx_GBEditorValue")
            ' On the Combo tab, the editor-value and list-align choices each come as a pair with a
            ' group caption. All six, plus the two group captions, read their own keys.
            ct_cbx_EditorValueIndex.Text = common.rm.GetString("ct_cbx_EditorValueIndex")
            ct_cbx_EditorValueString.Text = common.rm.GetString("ct_cbx_EditorValueString")
            ct_cbx_GBListAlign.Text = common.rm.GetString("ct_cbx_GBListAlign")
            ct_cbx_ListAlignmentRight.Text = common.rm.GetString("ct_cbx_ListAlignmentRight")
            ct_cbx_ListAlignmentLeft.Text = common.rm.GetString("ct_cbx_ListAlignmentLeft")
            ct_cbx_Editable.Text = common.rm.GetString("ct_cbx_Editable")
            ct_cbx_MaxDropLabel.Text = common.rm.GetString("ct_cbx_MaxDropLabel")
            ct_cbx_MaxLengthLabel.Text = common.rm.GetString("ct_cbx_MaxLengthLabel")
            ct_cbx_ListWidthLabel.Text = common.rm.GetString("ct_cbx_ListWidthLabel")
            ct_cbx_ListOffsetLabel.Text = common.rm.GetString("ct_cbx_ListOffsetLabel")
            ct_cbx_ItemsLabel.Text = common.rm.GetString("ct_cbx_ItemsLabel")
            ct_cbx_ItemStringsLabel.Text = common.rm.GetString("ct_cbx_ItemStringsLabel")
            ' ct_cbx_Items is assigned Text directly, while ct_cbx_ItemsLabel and
            ' ct_cbx_ItemStringsLabel give the captions around it. All three come from separate
            ' keys.
            ct_cbx_Items.Text = common.rm.GetString("ct_cbx_Items")
            ct_cbx_AutoSearchLabel.Text = common.rm.GetString("ct_cbx_AutoSearchLabel")
            ct_cbx_ArrowKeysLabel.Text = common.rm.GetString("ct_cbx_ArrowKeysLabel")

            'Set Tab Labels
            ct_TabMask.Text = common.rm.GetString("ct_TabMask")

            'Labels
            ct_msk_KeyWordsLabel.Text = common.rm.GetString("ct_msk_KeyWordsLabel")
            ' ct_msk_MaskCharacter and ct_msk_Mask are set from keys just like their labels. The
            ' mask controls therefore start with the text those keys return, replacing their
            ' designer values.
            ct_msk_MaskCharacter.Text = common.rm.GetString("ct_msk_MaskCharacter")
            ct_msk_MaskCharacterLabel.Text = common.rm.GetString("ct_msk_MaskCharacterLabel")
            ct_msk_Mask.Text = common.rm.GetString("ct_msk_Mask")
            ct_msk_MaskLabel.Text = common.rm.GetString("ct_msk_MaskLabel")
            ct_msk_StringTrimLabel.Text = common.rm.GetString("ct_msk_StringTrimLabel")
            ct_msk_ArrowKeysLabel.Text = common.rm.GetString("ct_msk_ArrowKeysLabel")
            ct_msk_TextOrientLabel.Text = common.rm.GetString("ct_msk_TextOrientLabel")
            ct_msk_WordWrap.Text = common.rm.GetString("ct_msk_WordWrap")

            'Set Tab Labels
            ct_TabGeneral.Text = common.rm.GetString("ct_TabGeneral")
            ' The General tab's controls come straight after the tab caption, with no Labels
            ' marker. They still follow the same one-key-per-control rule.
            ct_gnl_NegativeRed.Text = common.rm.GetString("ct_gnl_NegativeRed")
            ct_gnl_NumberFormat.Text = common.rm.GetString("ct_gnl_NumberFormat")
            ct_gnl_NumberFormatLabel.Text = common.rm.GetString("ct_gnl_NumberFormatLabel")
            ct_gnl_IsDateFormat.Text = common.rm.GetString("ct_gnl_IsDateFormat")
            ct_gnl_DateTimeFormat.Text = common.rm.GetString("ct_gnl_DateTimeFormat")
            ct_gnl_DateTimeFormatLabel.Text = common.rm.GetString("ct_gnl_DateTimeFormatLabel")
            ct_gnl_FormatString.Text = common.rm.GetString("ct_gnl_FormatString")
            ct_gnl_FormatStringLabel.Text = common.rm.GetString("ct_gnl_FormatStringLabel")
            ct_gnl_StringTrimLabel.Text = common.rm.GetString("ct_gnl_StringTrimLabel")
            ct_gnl_ArrowKeysLabel.Text = common.rm.GetString("ct_gnl_ArrowKeysLabel")
            ct_gnl_TextOrientLabel.Text = common.rm.GetString("ct_gnl_TextOrientLabel")
            ct_gnl_WordWrap.Text = common.rm.GetString("ct_gnl_WordWrap")

            'Set Tab Labels
            ct_TabSlider.Text = common.rm.GetString("ct_TabSlider")

            'Labels
            ct_sld_ValueLabel.Text = common.rm.GetString("ct_sld_ValueLabel")
            ' The Slider tab sets only two captions here, then switches to the Knob and Track tab
            ' captions. The slider's color, width, spacing, focus and orientation captions come
            ' after the track image label below.
            ct_sld_GBPictures.Text = common.rm.GetString("ct_sld_GBPictures")

            'Set Tab Labels
            ct_TabKnob.Text = common.rm.GetString("ct_TabKnob")

            'Labels
            ct_sld_KnobStyleLabel.Text = common.rm.GetString("ct_sld_KnobStyleLabel")
            ' The knob's five captions match the image-caption pattern used for the background and
            ' Image tabs, with Knob inserted in each key.
            ct_sld_KnobAlignVertLabel.Text = common.rm.GetString("ct_sld_KnobAlignVertLabel")
            ct_sld_KnobAlignHorzLabel.Text = common.rm.GetString("ct_sld_KnobAlignHorzLabel")
            ct_sld_KnobTransparencyColorLabel.Text = common.rm.GetString("ct_sld_KnobTransparencyColorLabel")
            ct_sld_KnobImageLabel.Text = common.rm.GetString("ct_sld_KnobImageLabel")

            'Set Tab Labels
            ct_TabTrack.Text = common.rm.GetString("ct_TabTrack")

            'Labels
            ct_sld_TrackStyleLabel.Text = common.rm.GetString("ct_sld_TrackStyleLabel")
            ' The track's captions repeat the same five-caption pattern with Track in each key.
            ' The lines after TrackImageLabel return to general slider settings that sit outside
            ' the Track naming pattern.
            ct_sld_TrackAlignVertLabel.Text = common.rm.GetString("ct_sld_TrackAlignVertLabel")
            ct_sld_TrackAlignHorzLabel.Text = common.rm.GetString("ct_sld_TrackAlignHorzLabel")
            ct_sld_TrackTransparencyColorLabel.Text = common.rm.GetString("ct_sld_TrackTransparencyColorLabel")
            ct_sld_TrackImageLabel.Text = common.rm.GetString("ct_sld_TrackImageLabel")
            ' This starts the remaining slider captions. They come after the Track tab caption in
            ' the code but use plain ct_sld_ keys without a Knob or Track image-style name.
            ct_sld_TrackColorLabel.Text = common.rm.GetString("ct_sld_TrackColorLabel")
            ct_sld_KnobColorLabel.Text = common.rm.GetString("ct_sld_KnobColorLabel")
            ct_sld_TickSpacingLabel.Text = common.rm.GetString("ct_sld_TickSpacingLabel")
            ct_sld_TrackWidthLabel.Text = common.rm.GetString("ct_sld_TrackWidthLabel")
            ct_sld_KnobWidthLabel.Text = common.rm.GetString("ct_sld_KnobWidthLabel")
            ct_sld_ChangeOnFocus.Text = common.rm.GetString("ct_sld_ChangeOnFocus")
            ct_sld_GBOrientation.Text = common.rm.GetString("ct_sld_GBOrientation")
            ct_sld_OrientationHorizontal.Text = common.rm.GetString("ct_sld_OrientationHorizontal")
            ct_sld_OrientationVertical.Text = common.rm.GetString("ct_sld_OrientationVertical")
            ct_sld_MinimumValueLabel.Text = common.rm.GetString("ct_sld_MinimumValueLabel")
            ct_sld_MaximumValueLabel.Text = common.rm.GetString("ct_sld_MaximumValueLabel")

        End If
        ' This runs after the guarded block, so it is reached whether or not common.rm was
        ' present. The controls it may touch have already been created by InitializeComponent and,
        ' when localization ran, already carry their new captions.
        InitTabArray()

    End Sub

#End Region

#Region " Class Level Declarations "

    ''' <summary>
    ''' Created empty by its field initializer as soon as the base constructor returns, so it
    ''' already exists, with zero items, when InitializeComponent and InitTabArray run.
    ''' </summary>
    Private arrList As New ArrayList
    ''' <summary>
    ''' Starts at 0 for every new dialog, and this constructor never changes it. Any code that reads
    ''' it before another member assigns it sees 0.
    ''' </summary>
    Private iCellTypeIndex As Integer = 0

    ''' <summary>
    ''' False on construction, and this constructor never sets it, so it stays False until another
    ''' member of the class assigns it.
    ''' </summary>
    Private abortClosing As Boolean = False

    ''' <summary>
    ''' Nothing on construction, and this constructor never assigns it. Readers must expect Nothing
    ''' until another member of the class stores a value.
    ''' </summary>
    Private initialData As Object = Nothing

#End Region

End Class
