Partial Public Class CellTypeDlg
    Inherits System.Windows.Forms.Form

    ' Required for Windows Form Designer support
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.openFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ct_OKButton = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ct_TabButton = New System.Windows.Forms.TabPage()
        Me.ct_btn_TextOrientation = New System.Windows.Forms.ComboBox()
        Me.ct_btn_TextOrientationLabel = New System.Windows.Forms.Label()
        Me.ct_btn_ShadowSize = New System.Windows.Forms.NumericUpDown()
        Me.ct_btn_ShadowSizeLabel = New System.Windows.Forms.Label()
        Me.ct_btn_LightColorSelect = New System.Windows.Forms.Button()
        Me.ct_btn_LightColor = New System.Windows.Forms.Label()
        Me.ct_contextMenu = New System.Windows.Forms.ContextMenu()
        Me.ct_contextMenu_Reset = New System.Windows.Forms.MenuItem()
        Me.ct_btn_LightColorLabel = New System.Windows.Forms.Label()
        Me.ct_btn_DarkColorSelect = New System.Windows.Forms.Button()
        Me.ct_btn_DarkColor = New System.Windows.Forms.Label()
        Me.ct_btn_DarkColorLabel = New System.Windows.Forms.Label()
        Me.ct_btn_ButtonColorSelect = New System.Windows.Forms.Button()
        Me.ct_btn_ButtonColor = New System.Windows.Forms.Label()
        Me.ct_btn_ButtonColorLabel = New System.Windows.Forms.Label()
        Me.ct_btn_PictureDownSelect = New System.Windows.Forms.Button()
        Me.ct_btn_PictureDown = New System.Windows.Forms.PictureBox()
        Me.ct_btn_PictureDownLabel = New System.Windows.Forms.Label()
        Me.ct_btn_PictureSelect = New System.Windows.Forms.Button()
        Me.ct_btn_Picture = New System.Windows.Forms.PictureBox()
        Me.ct_btn_PictureLabel = New System.Windows.Forms.Label()
        Me.ct_btn_WordWrap = New System.Windows.Forms.CheckBox()
        Me.ct_btn_TwoState = New System.Windows.Forms.CheckBox()
        Me.ct_btn_TextDown = New System.Windows.Forms.TextBox()
        Me.ct_btn_TextDownLabel = New System.Windows.Forms.Label()
        Me.ct_btn_TextColorSelect = New System.Windows.Forms.Button()
        Me.ct_btn_TextColor = New System.Windows.Forms.Label()
        Me.ct_btn_TextColorLabel = New System.Windows.Forms.Label()
        Me.ct_btn_TextAlign = New System.Windows.Forms.ComboBox()
        Me.ct_btn_TextAlignLabel = New System.Windows.Forms.Label()
        Me.ct_btn_Text = New System.Windows.Forms.TextBox()
        Me.ct_btn_TextLabel = New System.Windows.Forms.Label()
        Me.ct_TabDateTime = New System.Windows.Forms.TabPage()
        Me.ct_dtm_MinimumDateSpread = New FpSpread()
        Me.ct_dtm_MinimumDateSpread_Sheet1 = New SheetView()
        Me.ct_dtm_MaximumDateSpread = New FpSpread()
        Me.ct_dtm_MaximumDateSpread_SheetView1 = New SheetView()
        Me.ct_dtm_SpinButton = New System.Windows.Forms.CheckBox()
        Me.ct_dtm_GBNames = New System.Windows.Forms.GroupBox()
        Me.ct_dtm_NamesLabel = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.ct_TabDayNames = New System.Windows.Forms.TabPage()
        Me.ct_dtm_DayNames = New System.Windows.Forms.TextBox()
        Me.ct_TabMonthNames = New System.Windows.Forms.TabPage()
        Me.ct_dtm_MonthNames = New System.Windows.Forms.TextBox()
        Me.ct_TabShortDay = New System.Windows.Forms.TabPage()
        Me.ct_dtm_ShortDayNames = New System.Windows.Forms.TextBox()
        Me.ct_TabShortMonth = New System.Windows.Forms.TabPage()
        Me.ct_dtm_ShortMonthNames = New System.Windows.Forms.TextBox()
        Me.ct_dtm_GBFormat = New System.Windows.Forms.GroupBox()
        Me.ct_dtm_Calendar = New System.Windows.Forms.ComboBox()
        Me.ct_dtm_CalendarLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_UserDefinedFormat = New System.Windows.Forms.TextBox()
        Me.ct_dtm_DateTimeFormat = New System.Windows.Forms.ComboBox()
        Me.ct_dtm_UserDefinedLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_DateTimeLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_GBSymbols = New System.Windows.Forms.GroupBox()
        Me.ct_dtm_PMString = New System.Windows.Forms.TextBox()
        Me.ct_dtm_PMStringLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_AMString = New System.Windows.Forms.TextBox()
        Me.ct_dtm_AMStringLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_TimeSeparator = New System.Windows.Forms.TextBox()
        Me.ct_dtm_TimeSepLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_DateSeparator = New System.Windows.Forms.TextBox()
        Me.ct_dtm_DateSepLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_MinimumTime = New System.Windows.Forms.DateTimePicker()
        Me.ct_dtm_MaximumTime = New System.Windows.Forms.DateTimePicker()
        Me.ct_dtm_MinimumTimeLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_MaximumTimeLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_MinimumDate = New System.Windows.Forms.DateTimePicker()
        Me.ct_dtm_MaximumDate = New System.Windows.Forms.DateTimePicker()
        Me.ct_dtm_MinimumDateLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_MaximumDateLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_TextOrientation = New System.Windows.Forms.ComboBox()
        Me.ct_dtm_TextOrientLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_WordWrap = New System.Windows.Forms.CheckBox()
        Me.ct_dtm_StringTrimming = New System.Windows.Forms.ComboBox()
        Me.ct_dtm_StringTrimLabel = New System.Windows.Forms.Label()
        Me.ct_dtm_AcceptsArrowKeys = New System.Windows.Forms.ComboBox()
        Me.ct_dtm_ArrowKeysLabel = New System.Windows.Forms.Label()
        Me.ct_TabMultiOption = New System.Windows.Forms.TabPage()
        Me.ct_mul_TextAlign = New System.Windows.Forms.ComboBox()
        Me.ct_mul_TextAlignLabel = New System.Windows.Forms.Label()
        Me.ct_mul_UseMnemonic = New System.Windows.Forms.CheckBox()
        Me.ct_mul_GBPictures = New System.Windows.Forms.GroupBox()
        Me.ct_mul_PictureTruePressedSelect = New System.Windows.Forms.Button()
        Me.ct_mul_PictureTruePressed = New System.Windows.Forms.PictureBox()
        Me.ct_mul_TruePressedLabel = New System.Windows.Forms.Label()
        Me.ct_mul_PictureTrueSelect = New System.Windows.Forms.Button()
        Me.ct_mul_PictureTrue = New System.Windows.Forms.PictureBox()
        Me.ct_mul_TrueLabel = New System.Windows.Forms.Label()
        Me.ct_mul_PictureFalsePressedSelect = New System.Windows.Forms.Button()
        Me.ct_mul_PictureFalsePressed = New System.Windows.Forms.PictureBox()
        Me.ct_mul_FalsePressedLabel = New System.Windows.Forms.Label()
        Me.ct_mul_PictureFalseSelect = New System.Windows.Forms.Button()
        Me.ct_mul_PictureFalse = New System.Windows.Forms.PictureBox()
        Me.ct_mul_FalseLabel = New System.Windows.Forms.Label()
        Me.ct_mul_GBOrientation = New System.Windows.Forms.GroupBox()
        Me.ct_mul_OrientationHorizontal = New System.Windows.Forms.RadioButton()
        Me.ct_mul_OrientationVertical = New System.Windows.Forms.RadioButton()
        Me.ct_mul_GBItems = New System.Windows.Forms.GroupBox()
        Me.ct_mul_ItemsLabel = New System.Windows.Forms.Label()
        Me.ct_mul_Items = New System.Windows.Forms.TextBox()
        Me.ct_TabCombo = New System.Windows.Forms.TabPage()
        Me.ct_cbx_MaxLength = New System.Windows.Forms.NumericUpDown()
        Me.ct_cbx_MaxLengthLabel = New System.Windows.Forms.Label()
        Me.ct_cbx_GBEditorValue = New System.Windows.Forms.GroupBox()
        Me.ct_cbx_EditorValueIndex = New System.Windows.Forms.RadioButton()
        Me.ct_cbx_EditorValueString = New System.Windows.Forms.RadioButton()
        Me.ct_cbx_GBListAlign = New System.Windows.Forms.GroupBox()
        Me.ct_cbx_ListAlignmentRight = New System.Windows.Forms.RadioButton()
        Me.ct_cbx_ListAlignmentLeft = New System.Windows.Forms.RadioButton()
        Me.ct_cbx_Editable = New System.Windows.Forms.CheckBox()
        Me.ct_cbx_MaxDrop = New System.Windows.Forms.NumericUpDown()
        Me.ct_cbx_MaxDropLabel = New System.Windows.Forms.Label()
        Me.ct_cbx_ListWidth = New System.Windows.Forms.NumericUpDown()
        Me.ct_cbx_ListWidthLabel = New System.Windows.Forms.Label()
        Me.ct_cbx_ListOffset = New System.Windows.Forms.NumericUpDown()
        Me.ct_cbx_ListOffsetLabel = New System.Windows.Forms.Label()
        Me.ct_cbx_ItemsLabel = New System.Windows.Forms.GroupBox()
        Me.ct_cbx_ItemStringsLabel = New System.Windows.Forms.Label()
        Me.ct_cbx_Items = New System.Windows.Forms.TextBox()
        Me.ct_cbx_AutoSearch = New System.Windows.Forms.ComboBox()
        Me.ct_cbx_AcceptsArrowKeys = New System.Windows.Forms.ComboBox()
        Me.ct_cbx_AutoSearchLabel = New System.Windows.Forms.Label()
        Me.ct_cbx_ArrowKeysLabel = New System.Windows.Forms.Label()
        Me.ct_TabMask = New System.Windows.Forms.TabPage()
        Me.ct_msk_KeyWordsLabel = New System.Windows.Forms.GroupBox()
        Me.ct_msk_Keyword14 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword13 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword12 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword11 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword10 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword9 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword8 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword7 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword6 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword5 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword4 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword3 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword2 = New System.Windows.Forms.Label()
        Me.ct_msk_Keyword1 = New System.Windows.Forms.Label()
        Me.ct_msk_MaskCharacter = New System.Windows.Forms.TextBox()
        Me.ct_msk_MaskCharacterLabel = New System.Windows.Forms.Label()
        Me.ct_msk_Mask = New System.Windows.Forms.TextBox()
        Me.ct_msk_MaskLabel = New System.Windows.Forms.Label()
        Me.ct_msk_StringTrimming = New System.Windows.Forms.ComboBox()
        Me.ct_msk_StringTrimLabel = New System.Windows.Forms.Label()
        Me.ct_msk_AcceptsArrowKeys = New System.Windows.Forms.ComboBox()
        Me.ct_msk_ArrowKeysLabel = New System.Windows.Forms.Label()
        Me.ct_msk_TextOrientation = New System.Windows.Forms.ComboBox()
        Me.ct_msk_TextOrientLabel = New System.Windows.Forms.Label()
        Me.ct_msk_WordWrap = New System.Windows.Forms.CheckBox()
        Me.ct_TabImage = New System.Windows.Forms.TabPage()
        Me.ct_img_Style = New System.Windows.Forms.ComboBox()
        Me.ct_img_StyleLabel = New System.Windows.Forms.Label()
        Me.ct_img_AlignVertical = New System.Windows.Forms.ComboBox()
        Me.ct_img_AlignVertLabel = New System.Windows.Forms.Label()
        Me.ct_img_AlignHorizontal = New System.Windows.Forms.ComboBox()
        Me.ct_img_AlignHorzLabel = New System.Windows.Forms.Label()
        Me.ct_img_TransparencyColorSelect = New System.Windows.Forms.Button()
        Me.ct_img_TransparencyColor = New System.Windows.Forms.Label()
        Me.ct_img_TransparencyColorLabel = New System.Windows.Forms.Label()
        Me.ct_img_ImageSelect = New System.Windows.Forms.Button()
        Me.ct_img_Image = New System.Windows.Forms.PictureBox()
        Me.ct_img_ImageLabel = New System.Windows.Forms.Label()
        Me.ct_TabLink = New System.Windows.Forms.TabPage()
        Me.ct_hlk_VisitedColorSelect = New System.Windows.Forms.Button()
        Me.ct_hlk_VisitedColor = New System.Windows.Forms.Label()
        Me.ct_hlk_VisitedColorLabel = New System.Windows.Forms.Label()
        Me.ct_hlk_LinkColorSelect = New System.Windows.Forms.Button()
        Me.ct_hlk_LinkColor = New System.Windows.Forms.Label()
        Me.ct_hlk_LinkColorLabel = New System.Windows.Forms.Label()
        Me.ct_hlk_GBLinkArea = New System.Windows.Forms.GroupBox()
        Me.ct_hlk_LinkAreaLength = New System.Windows.Forms.NumericUpDown()
        Me.ct_hlk_LinkAreaLengthLabel = New System.Windows.Forms.Label()
        Me.ct_hlk_LinkAreaStartPosition = New System.Windows.Forms.NumericUpDown()
        Me.ct_hlk_LinkAreaStartPosLabel = New System.Windows.Forms.Label()
        Me.ct_hlk_Link = New System.Windows.Forms.TextBox()
        Me.ct_hlk_LinkLabel = New System.Windows.Forms.Label()
        Me.ct_hlk_Text = New System.Windows.Forms.TextBox()
        Me.ct_hlk_TextLabel = New System.Windows.Forms.Label()
        Me.ct_TabSlider = New System.Windows.Forms.TabPage()
        Me.ct_sld_Value = New System.Windows.Forms.NumericUpDown()
        Me.ct_sld_ValueLabel = New System.Windows.Forms.Label()
        Me.ct_sld_GBPictures = New System.Windows.Forms.GroupBox()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.ct_TabKnob = New System.Windows.Forms.TabPage()
        Me.ct_sld_KnobStyle = New System.Windows.Forms.ComboBox()
        Me.ct_sld_KnobStyleLabel = New System.Windows.Forms.Label()
        Me.ct_sld_KnobAlignVert = New System.Windows.Forms.ComboBox()
        Me.ct_sld_KnobAlignVertLabel = New System.Windows.Forms.Label()
        Me.ct_sld_KnobAlignHorz = New System.Windows.Forms.ComboBox()
        Me.ct_sld_KnobAlignHorzLabel = New System.Windows.Forms.Label()
        Me.ct_sld_KnobTransparencyColorSelect = New System.Windows.Forms.Button()
        Me.ct_sld_KnobTransparencyColor = New System.Windows.Forms.Label()
        Me.ct_sld_KnobTransparencyColorLabel = New System.Windows.Forms.Label()
        Me.ct_sld_KnobImageSelect = New System.Windows.Forms.Button()
        Me.ct_sld_KnobImage = New System.Windows.Forms.PictureBox()
        Me.ct_sld_KnobImageLabel = New System.Windows.Forms.Label()
        Me.ct_TabTrack = New System.Windows.Forms.TabPage()
        Me.ct_sld_TrackStyle = New System.Windows.Forms.ComboBox()
        Me.ct_sld_TrackStyleLabel = New System.Windows.Forms.Label()
        Me.ct_sld_TrackAlignVert = New System.Windows.Forms.ComboBox()
        Me.ct_sld_TrackAlignVertLabel = New System.Windows.Forms.Label()
        Me.ct_sld_TrackAlignHorz = New System.Windows.Forms.ComboBox()
        Me.ct_sld_TrackAlignHorzLabel = New System.Windows.Forms.Label()
        Me.ct_sld_TrackTransparencyColorSelect = New System.Windows.Forms.Button()
        Me.ct_sld_TrackTransparencyColor = New System.Windows.Forms.Label()
        Me.ct_sld_TrackTransparencyColorLabel = New System.Windows.Forms.Label()
        Me.ct_sld_TrackImageSelect = New System.Windows.Forms.Button()
        Me.ct_sld_TrackImage = New System.Windows.Forms.PictureBox()
        Me.ct_sld_TrackImageLabel = New System.Windows.Forms.Label()
        Me.ct_sld_TrackColorSelect = New System.Windows.Forms.Button()
        Me.ct_sld_TrackColor = New System.Windows.Forms.Label()
        Me.ct_sld_TrackColorLabel = New System.Windows.Forms.Label()
        Me.ct_sld_KnobColorSelect = New System.Windows.Forms.Button()
        Me.ct_sld_KnobColor = New System.Windows.Forms.Label()
        Me.ct_sld_KnobColorLabel = New System.Windows.Forms.Label()
        Me.ct_sld_TickSpacing = New System.Windows.Forms.NumericUpDown()
        Me.ct_sld_TickSpacingLabel = New System.Windows.Forms.Label()
        Me.ct_sld_TrackWidth = New System.Windows.Forms.NumericUpDown()
        Me.ct_sld_TrackWidthLabel = New System.Windows.Forms.Label()
        Me.ct_sld_KnobWidth = New System.Windows.Forms.NumericUpDown()
        Me.ct_sld_KnobWidthLabel = New System.Windows.Forms.Label()
        Me.ct_sld_ChangeOnFocus = New System.Windows.Forms.CheckBox()
        Me.ct_sld_GBOrientation = New System.Windows.Forms.GroupBox()
        Me.ct_sld_OrientationHorizontal = New System.Windows.Forms.RadioButton()
        Me.ct_sld_OrientationVertical = New System.Windows.Forms.RadioButton()
        Me.ct_sld_MinimumValue = New System.Windows.Forms.NumericUpDown()
        Me.ct_sld_MinimumValueLabel = New System.Windows.Forms.Label()
        Me.ct_sld_MaximumValue = New System.Windows.Forms.NumericUpDown()
        Me.ct_sld_MaximumValueLabel = New System.Windows.Forms.Label()
        Me.ct_TabCheck = New System.Windows.Forms.TabPage()
        Me.ct_chk_GBPictures = New System.Windows.Forms.GroupBox()
        Me.ct_chk_TruePictureLabel = New System.Windows.Forms.Label()
        Me.ct_chk_IndPictureLabel = New System.Windows.Forms.Label()
        Me.ct_chk_FalsePictureLabel = New System.Windows.Forms.Label()
        Me.ct_chk_PictureTruePressedSelect = New System.Windows.Forms.Button()
        Me.ct_chk_PictureTruePressed = New System.Windows.Forms.PictureBox()
        Me.ct_chk_TruePressedLabel = New System.Windows.Forms.Label()
        Me.ct_chk_PictureTrueDisabledSelect = New System.Windows.Forms.Button()
        Me.ct_chk_PictureTrueDisabled = New System.Windows.Forms.PictureBox()
        Me.ct_chk_TrueDisabledLabel = New System.Windows.Forms.Label()
        Me.ct_chk_PictureTrueSelect = New System.Windows.Forms.Button()
        Me.ct_chk_PictureTrue = New System.Windows.Forms.PictureBox()
        Me.ct_chk_TrueNormalLabel = New System.Windows.Forms.Label()
        Me.ct_chk_PictureIndeterminatePressedSelect = New System.Windows.Forms.Button()
        Me.ct_chk_PictureIndeterminatePressed = New System.Windows.Forms.PictureBox()
        Me.ct_chk_IndPressedLabel = New System.Windows.Forms.Label()
        Me.ct_chk_PictureIndeterminateDisabledSelect = New System.Windows.Forms.Button()
        Me.ct_chk_PictureIndeterminateDisabled = New System.Windows.Forms.PictureBox()
        Me.ct_chk_IndDisabledLabel = New System.Windows.Forms.Label()
        Me.ct_chk_PictureIndeterminateSelect = New System.Windows.Forms.Button()
        Me.ct_chk_PictureIndeterminate = New System.Windows.Forms.PictureBox()
        Me.ct_chk_IndNormalLabel = New System.Windows.Forms.Label()
        Me.ct_chk_PictureFalsePressedSelect = New System.Windows.Forms.Button()
        Me.ct_chk_PictureFalsePressed = New System.Windows.Forms.PictureBox()
        Me.ct_chk_FalsePressedLabel = New System.Windows.Forms.Label()
        Me.ct_chk_PictureFalseDisabledSelect = New System.Windows.Forms.Button()
        Me.ct_chk_PictureFalseDisabled = New System.Windows.Forms.PictureBox()
        Me.ct_chk_FalseDisabledLabel = New System.Windows.Forms.Label()
        Me.ct_chk_PictureFalseSelect = New System.Windows.Forms.Button()
        Me.ct_chk_PictureFalse = New System.Windows.Forms.PictureBox()
        Me.ct_chk_FalseNormalLabel = New System.Windows.Forms.Label()
        Me.ct_chk_ThreeState = New System.Windows.Forms.CheckBox()
        Me.ct_chk_GBText = New System.Windows.Forms.GroupBox()
        Me.ct_chk_TextTrue = New System.Windows.Forms.TextBox()
        Me.ct_chk_TextTrueLabel = New System.Windows.Forms.Label()
        Me.ct_chk_TextIndeterminate = New System.Windows.Forms.TextBox()
        Me.ct_chk_TextIndLabel = New System.Windows.Forms.Label()
        Me.ct_chk_TextFalse = New System.Windows.Forms.TextBox()
        Me.ct_chk_TextFalseLabel = New System.Windows.Forms.Label()
        Me.ct_chk_TextAlign = New System.Windows.Forms.ComboBox()
        Me.ct_chk_TextAlignLabel = New System.Windows.Forms.Label()
        Me.ct_chk_Caption = New System.Windows.Forms.TextBox()
        Me.ct_chk_TextCaptionLabel = New System.Windows.Forms.Label()
        Me.ct_TabGeneral = New System.Windows.Forms.TabPage()
        Me.ct_gnl_NumberFormat = New System.Windows.Forms.ComboBox()
        Me.ct_gnl_DateTimeFormat = New System.Windows.Forms.ComboBox()
        Me.ct_gnl_NumberFormatGrid = New System.Windows.Forms.PropertyGrid()
        Me.ct_gnl_DateTimeFormatGrid = New System.Windows.Forms.PropertyGrid()
        Me.ct_gnl_NegativeRed = New System.Windows.Forms.CheckBox()
        Me.ct_gnl_NumberFormatLabel = New System.Windows.Forms.Label()
        Me.ct_gnl_IsDateFormat = New System.Windows.Forms.CheckBox()
        Me.ct_gnl_DateTimeFormatLabel = New System.Windows.Forms.Label()
        Me.ct_gnl_FormatString = New System.Windows.Forms.TextBox()
        Me.ct_gnl_FormatStringLabel = New System.Windows.Forms.Label()
        Me.ct_gnl_StringTrimming = New System.Windows.Forms.ComboBox()
        Me.ct_gnl_StringTrimLabel = New System.Windows.Forms.Label()
        Me.ct_gnl_AcceptsArrowKeys = New System.Windows.Forms.ComboBox()
        Me.ct_gnl_ArrowKeysLabel = New System.Windows.Forms.Label()
        Me.ct_gnl_TextOrientation = New System.Windows.Forms.ComboBox()
        Me.ct_gnl_TextOrientLabel = New System.Windows.Forms.Label()
        Me.ct_gnl_WordWrap = New System.Windows.Forms.CheckBox()
        Me.ct_TabPercent = New System.Windows.Forms.TabPage()
        Me.ct_pct_AcceptsArrowKeys = New System.Windows.Forms.ComboBox()
        Me.ct_pct_ArrowKeysLabel = New System.Windows.Forms.Label()
        Me.ct_pct_StringTrimming = New System.Windows.Forms.ComboBox()
        Me.ct_pct_StringTrimLabel = New System.Windows.Forms.Label()
        Me.ct_pct_GBSpin = New System.Windows.Forms.GroupBox()
        Me.ct_pct_SpinWrap = New System.Windows.Forms.CheckBox()
        Me.ct_pct_SpinIntegerIncrement = New System.Windows.Forms.NumericUpDown()
        Me.ct_pct_IntIncLabel = New System.Windows.Forms.Label()
        Me.ct_pct_SpinDecimalIncrement = New System.Windows.Forms.NumericUpDown()
        Me.ct_pct_DecIncLabel = New System.Windows.Forms.Label()
        Me.ct_pct_SpinButton = New System.Windows.Forms.CheckBox()
        Me.ct_pct_TextOrientation = New System.Windows.Forms.ComboBox()
        Me.ct_pct_TextOrientLabel = New System.Windows.Forms.Label()
        Me.ct_pct_GBFormat = New System.Windows.Forms.GroupBox()
        Me.ct_pct_LeadingZero = New System.Windows.Forms.ComboBox()
        Me.ct_pct_LeadZeroLabel = New System.Windows.Forms.Label()
        Me.ct_pct_NegativeRed = New System.Windows.Forms.CheckBox()
        Me.ct_pct_NegativeFormat = New System.Windows.Forms.ComboBox()
        Me.ct_pct_PositiveFormat = New System.Windows.Forms.ComboBox()
        Me.ct_pct_NegativeLabel = New System.Windows.Forms.Label()
        Me.ct_pct_PositiveLabel = New System.Windows.Forms.Label()
        Me.ct_pct_WordWrap = New System.Windows.Forms.CheckBox()
        Me.ct_pct_GBSymbols = New System.Windows.Forms.GroupBox()
        Me.ct_pct_ShowSeparator = New System.Windows.Forms.CheckBox()
        Me.ct_pct_SeparatorSymbol = New System.Windows.Forms.TextBox()
        Me.ct_pct_SeparatorLabel = New System.Windows.Forms.Label()
        Me.ct_pct_DecimalSymbol = New System.Windows.Forms.TextBox()
        Me.ct_pct_DecimalLabel = New System.Windows.Forms.Label()
        Me.ct_pct_PercentSymbol = New System.Windows.Forms.TextBox()
        Me.ct_pct_PercentLabel = New System.Windows.Forms.Label()
        Me.ct_pct_FixedPoint = New System.Windows.Forms.CheckBox()
        Me.ct_pct_DecimalPlaces = New System.Windows.Forms.NumericUpDown()
        Me.ct_pct_DecPlacesLabel = New System.Windows.Forms.Label()
        Me.ct_pct_MaximumValue = New System.Windows.Forms.NumericUpDown()
        Me.ct_pct_MinimumValueLabel = New System.Windows.Forms.Label()
        Me.ct_pct_MinimumValue = New System.Windows.Forms.NumericUpDown()
        Me.ct_pct_MaximumValueLabel = New System.Windows.Forms.Label()
        Me.ct_TabProgress = New System.Windows.Forms.TabPage()
        Me.ct_prg_Value = New System.Windows.Forms.NumericUpDown()
        Me.ct_prg_ValueLabel = New System.Windows.Forms.Label()
        Me.ct_prg_GBOrientation = New System.Windows.Forms.GroupBox()
        Me.ct_prg_BottomToTop = New System.Windows.Forms.RadioButton()
        Me.ct_prg_TopToBottom = New System.Windows.Forms.RadioButton()
        Me.ct_prg_RightToLeft = New System.Windows.Forms.RadioButton()
        Me.ct_prg_LeftToRight = New System.Windows.Forms.RadioButton()
        Me.ct_prg_FillTextColorSelect = New System.Windows.Forms.Button()
        Me.ct_prg_FillTextColor = New System.Windows.Forms.Label()
        Me.ct_prg_FillTextColorLabel = New System.Windows.Forms.Label()
        Me.ct_prg_FillColorSelect = New System.Windows.Forms.Button()
        Me.ct_prg_FillColor = New System.Windows.Forms.Label()
        Me.ct_prg_FillColorLabel = New System.Windows.Forms.Label()
        Me.ct_prg_ShowText = New System.Windows.Forms.CheckBox()
        Me.ct_prg_MinimumValue = New System.Windows.Forms.NumericUpDown()
        Me.ct_prg_MinimumValueLabel = New System.Windows.Forms.Label()
        Me.ct_prg_MaximumValue = New System.Windows.Forms.NumericUpDown()
        Me.ct_prg_MaximumValueLabel = New System.Windows.Forms.Label()
        Me.ct_TabNumber = New System.Windows.Forms.TabPage()
        Me.ct_num_AcceptsArrowKeys = New System.Windows.Forms.ComboBox()
        Me.ct_num_ArrowKeysLabel = New System.Windows.Forms.Label()
        Me.ct_num_StringTrimming = New System.Windows.Forms.ComboBox()
        Me.ct_num_StringTrimLabel = New System.Windows.Forms.Label()
        Me.ct_num_GBSpin = New System.Windows.Forms.GroupBox()
        Me.ct_num_SpinWrap = New System.Windows.Forms.CheckBox()
        Me.ct_num_IntegerIncrement = New System.Windows.Forms.NumericUpDown()
        Me.ct_num_IntIncLabel = New System.Windows.Forms.Label()
        Me.ct_num_DecimalIncrement = New System.Windows.Forms.NumericUpDown()
        Me.ct_num_DecIncLabel = New System.Windows.Forms.Label()
        Me.ct_num_SpinButton = New System.Windows.Forms.CheckBox()
        Me.ct_num_TextOrientation = New System.Windows.Forms.ComboBox()
        Me.ct_num_TextOrientLabel = New System.Windows.Forms.Label()
        Me.ct_num_GBFormat = New System.Windows.Forms.GroupBox()
        Me.ct_num_LeadingZero = New System.Windows.Forms.ComboBox()
        Me.ct_num_LeadZeroLabel = New System.Windows.Forms.Label()
        Me.ct_num_NegativeRed = New System.Windows.Forms.CheckBox()
        Me.ct_num_NegativeFormat = New System.Windows.Forms.ComboBox()
        Me.ct_num_NegativeLabel = New System.Windows.Forms.Label()
        Me.ct_num_WordWrap = New System.Windows.Forms.CheckBox()
        Me.ct_num_GBSymbols = New System.Windows.Forms.GroupBox()
        Me.ct_num_ShowSeparator = New System.Windows.Forms.CheckBox()
        Me.ct_num_SeparatorSymbol = New System.Windows.Forms.TextBox()
        Me.ct_num_SeparatorLabel = New System.Windows.Forms.Label()
        Me.ct_num_DecimalSymbol = New System.Windows.Forms.TextBox()
        Me.ct_num_DecimalLabel = New System.Windows.Forms.Label()
        Me.ct_num_FixedPoint = New System.Windows.Forms.CheckBox()
        Me.ct_num_DecimalPlaces = New System.Windows.Forms.NumericUpDown()
        Me.ct_num_DecPlacesLabel = New System.Windows.Forms.Label()
        Me.ct_num_MinimumValue = New System.Windows.Forms.NumericUpDown()
        Me.ct_num_MinimumLabel = New System.Windows.Forms.Label()
        Me.ct_num_MaximumValue = New System.Windows.Forms.NumericUpDown()
        Me.ct_num_MaximumLabel = New System.Windows.Forms.Label()
        Me.ct_TabLabel = New System.Windows.Forms.TabPage()
        Me.ct_lbl_Caption = New System.Windows.Forms.TextBox()
        Me.ct_lbl_CaptionLabel = New System.Windows.Forms.Label()
        Me.ct_lbl_MultiLine = New System.Windows.Forms.CheckBox()
        Me.ct_lbl_TextOrientation = New System.Windows.Forms.ComboBox()
        Me.ct_lbl_TextOrientLabel = New System.Windows.Forms.Label()
        Me.ct_lbl_WordWrap = New System.Windows.Forms.CheckBox()
        Me.ct_lbl_StringTrimming = New System.Windows.Forms.ComboBox()
        Me.ct_lbl_StringTrimLabel = New System.Windows.Forms.Label()
        Me.ct_TabCurrency = New System.Windows.Forms.TabPage()
        Me.ct_cny_AcceptsArrowKeys = New System.Windows.Forms.ComboBox()
        Me.ct_cny_ArrowKeysLabel = New System.Windows.Forms.Label()
        Me.ct_cny_StringTrimming = New System.Windows.Forms.ComboBox()
        Me.ct_cny_StringTrimLabel = New System.Windows.Forms.Label()
        Me.ct_cny_GBSpin = New System.Windows.Forms.GroupBox()
        Me.ct_cny_AllowSpinWrap = New System.Windows.Forms.CheckBox()
        Me.ct_cny_IntegerIncrement = New System.Windows.Forms.NumericUpDown()
        Me.ct_cny_IntIncLabel = New System.Windows.Forms.Label()
        Me.ct_cny_DecimalIncrement = New System.Windows.Forms.NumericUpDown()
        Me.ct_cny_DecIncLabel = New System.Windows.Forms.Label()
        Me.ct_cny_ShowSpinButton = New System.Windows.Forms.CheckBox()
        Me.ct_cny_TextOrientation = New System.Windows.Forms.ComboBox()
        Me.ct_cny_TextOrientLabel = New System.Windows.Forms.Label()
        Me.ct_cny_GBFormat = New System.Windows.Forms.GroupBox()
        Me.ct_cny_LeadingZero = New System.Windows.Forms.ComboBox()
        Me.ct_cny_LeadZeroLabel = New System.Windows.Forms.Label()
        Me.ct_cny_NegativeRed = New System.Windows.Forms.CheckBox()
        Me.ct_cny_NegativeFormat = New System.Windows.Forms.ComboBox()
        Me.ct_cny_PositiveFormat = New System.Windows.Forms.ComboBox()
        Me.ct_cny_NegativeLabel = New System.Windows.Forms.Label()
        Me.ct_cny_PositiveLabel = New System.Windows.Forms.Label()
        Me.ct_cny_WordWrap = New System.Windows.Forms.CheckBox()
        Me.ct_cny_GBSymbols = New System.Windows.Forms.GroupBox()
        Me.ct_cny_ShowSeparatorSymbol = New System.Windows.Forms.CheckBox()
        Me.ct_cny_ShowCurrencySymbol = New System.Windows.Forms.CheckBox()
        Me.ct_cny_SeparatorSymbol = New System.Windows.Forms.TextBox()
        Me.ct_cny_SeparatorLabel = New System.Windows.Forms.Label()
        Me.ct_cny_DecimalSymbol = New System.Windows.Forms.TextBox()
        Me.ct_cny_DecimalLabel = New System.Windows.Forms.Label()
        Me.ct_cny_CurrencySymbol = New System.Windows.Forms.TextBox()
        Me.ct_cny_CurrencyLabel = New System.Windows.Forms.Label()
        Me.ct_cny_FixedPoint = New System.Windows.Forms.CheckBox()
        Me.ct_cny_DecimalPlaces = New System.Windows.Forms.NumericUpDown()
        Me.ct_cny_DecPlacesLabel = New System.Windows.Forms.Label()
        Me.ct_cny_MinimumValue = New System.Windows.Forms.NumericUpDown()
        Me.ct_cny_MinValueLabel = New System.Windows.Forms.Label()
        Me.ct_cny_MaximumValue = New System.Windows.Forms.NumericUpDown()
        Me.ct_cny_MaxValueLabel = New System.Windows.Forms.Label()
        Me.ct_TabText = New System.Windows.Forms.TabPage()
        Me.ct_txt_PasswordChar = New System.Windows.Forms.TextBox()
        Me.ct_txt_PasswordCharLabel = New System.Windows.Forms.Label()
        Me.ct_txt_Static = New System.Windows.Forms.CheckBox()
        Me.ct_txt_ReadOnly = New System.Windows.Forms.CheckBox()
        Me.ct_txt_ScrollBars = New System.Windows.Forms.ComboBox()
        Me.ct_txt_ScrollBarsLabel = New System.Windows.Forms.Label()
        Me.ct_txt_MultiLine = New System.Windows.Forms.CheckBox()
        Me.ct_txt_MaxLength = New System.Windows.Forms.NumericUpDown()
        Me.ct_txt_MaxLengthLabel = New System.Windows.Forms.Label()
        Me.ct_txt_HotKeyPrefix = New System.Windows.Forms.ComboBox()
        Me.ct_txt_HotKeyLabel = New System.Windows.Forms.Label()
        Me.ct_txt_CharacterSet = New System.Windows.Forms.ComboBox()
        Me.ct_txt_CharacterSetLabel = New System.Windows.Forms.Label()
        Me.ct_txt_CharacterCase = New System.Windows.Forms.ComboBox()
        Me.ct_txt_CharacterCaseLabel = New System.Windows.Forms.Label()
        Me.ct_txt_TextOrientation = New System.Windows.Forms.ComboBox()
        Me.ct_txt_TextOrientLabel = New System.Windows.Forms.Label()
        Me.ct_txt_WordWrap = New System.Windows.Forms.CheckBox()
        Me.ct_txt_StringTrimming = New System.Windows.Forms.ComboBox()
        Me.ct_txt_StringTrimLabel = New System.Windows.Forms.Label()
        Me.ct_txt_AcceptsArrowKeys = New System.Windows.Forms.ComboBox()
        Me.ct_txt_ArrowKeysLabel = New System.Windows.Forms.Label()
        Me.ct_TabBackGround = New System.Windows.Forms.TabPage()
        Me.ct_bg_Style = New System.Windows.Forms.ComboBox()
        Me.ct_bg_StyleLabel = New System.Windows.Forms.Label()
        Me.ct_bg_AlignVertical = New System.Windows.Forms.ComboBox()
        Me.ct_bg_AlignVertLabel = New System.Windows.Forms.Label()
        Me.ct_bg_AlignHorizontal = New System.Windows.Forms.ComboBox()
        Me.ct_bg_AlignHorzLabel = New System.Windows.Forms.Label()
        Me.ct_bg_TransparencyColorSelect = New System.Windows.Forms.Button()
        Me.ct_bg_TransparencyColor = New System.Windows.Forms.Label()
        Me.ct_bg_TransparencyColorLabel = New System.Windows.Forms.Label()
        Me.ct_bg_ImageSelect = New System.Windows.Forms.Button()
        Me.ct_bg_Image = New System.Windows.Forms.PictureBox()
        Me.ct_bg_ImageLabel = New System.Windows.Forms.Label()
        Me.ct_ApplyButton = New System.Windows.Forms.Button()
        Me.ct_CancelButton = New System.Windows.Forms.Button()
        Me.ct_CellTypeLabel = New System.Windows.Forms.Label()
        Me.colorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.cboCellType = New System.Windows.Forms.ComboBox()
        Me.ct_HelpButton = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.ct_TabButton.SuspendLayout()
        CType(Me.ct_btn_ShadowSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_TabDateTime.SuspendLayout()
        CType(Me.ct_dtm_MinimumDateSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_dtm_MinimumDateSpread_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_dtm_MaximumDateSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_dtm_MaximumDateSpread_SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_dtm_GBNames.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.ct_TabDayNames.SuspendLayout()
        Me.ct_TabMonthNames.SuspendLayout()
        Me.ct_TabShortDay.SuspendLayout()
        Me.ct_TabShortMonth.SuspendLayout()
        Me.ct_dtm_GBFormat.SuspendLayout()
        Me.ct_dtm_GBSymbols.SuspendLayout()
        Me.ct_TabMultiOption.SuspendLayout()
        Me.ct_mul_GBPictures.SuspendLayout()
        Me.ct_mul_GBOrientation.SuspendLayout()
        Me.ct_mul_GBItems.SuspendLayout()
        Me.ct_TabCombo.SuspendLayout()
        CType(Me.ct_cbx_MaxLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_cbx_GBEditorValue.SuspendLayout()
        Me.ct_cbx_GBListAlign.SuspendLayout()
        CType(Me.ct_cbx_MaxDrop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_cbx_ListWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_cbx_ListOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_cbx_ItemsLabel.SuspendLayout()
        Me.ct_TabMask.SuspendLayout()
        Me.ct_msk_KeyWordsLabel.SuspendLayout()
        Me.ct_TabImage.SuspendLayout()
        Me.ct_TabLink.SuspendLayout()
        Me.ct_hlk_GBLinkArea.SuspendLayout()
        CType(Me.ct_hlk_LinkAreaLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_hlk_LinkAreaStartPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_TabSlider.SuspendLayout()
        CType(Me.ct_sld_Value, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_sld_GBPictures.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.ct_TabKnob.SuspendLayout()
        Me.ct_TabTrack.SuspendLayout()
        CType(Me.ct_sld_TickSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_sld_TrackWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_sld_KnobWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_sld_GBOrientation.SuspendLayout()
        CType(Me.ct_sld_MinimumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_sld_MaximumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_TabCheck.SuspendLayout()
        Me.ct_chk_GBPictures.SuspendLayout()
        Me.ct_chk_GBText.SuspendLayout()
        Me.ct_TabGeneral.SuspendLayout()
        Me.ct_TabPercent.SuspendLayout()
        Me.ct_pct_GBSpin.SuspendLayout()
        CType(Me.ct_pct_SpinIntegerIncrement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_pct_SpinDecimalIncrement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_pct_GBFormat.SuspendLayout()
        Me.ct_pct_GBSymbols.SuspendLayout()
        CType(Me.ct_pct_DecimalPlaces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_pct_MaximumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_pct_MinimumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_TabProgress.SuspendLayout()
        CType(Me.ct_prg_Value, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_prg_GBOrientation.SuspendLayout()
        CType(Me.ct_prg_MinimumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_prg_MaximumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_TabNumber.SuspendLayout()
        Me.ct_num_GBSpin.SuspendLayout()
        CType(Me.ct_num_IntegerIncrement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_num_DecimalIncrement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_num_GBFormat.SuspendLayout()
        Me.ct_num_GBSymbols.SuspendLayout()
        CType(Me.ct_num_DecimalPlaces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_num_MinimumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_num_MaximumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_TabLabel.SuspendLayout()
        Me.ct_TabCurrency.SuspendLayout()
        Me.ct_cny_GBSpin.SuspendLayout()
        CType(Me.ct_cny_IntegerIncrement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_cny_DecimalIncrement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_cny_GBFormat.SuspendLayout()
        Me.ct_cny_GBSymbols.SuspendLayout()
        CType(Me.ct_cny_DecimalPlaces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_cny_MinimumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ct_cny_MaximumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_TabText.SuspendLayout()
        CType(Me.ct_txt_MaxLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ct_TabBackGround.SuspendLayout()
        Me.SuspendLayout()
        '
        'ct_OKButton
        '
        Me.ct_OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ct_OKButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_OKButton.Location = New System.Drawing.Point(281, 520)
        Me.ct_OKButton.Name = "ct_OKButton"
        Me.ct_OKButton.Size = New System.Drawing.Size(117, 36)
        Me.ct_OKButton.TabIndex = 15
        Me.ct_OKButton.Text = "OK"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_TabButton, Me.ct_TabDateTime, Me.ct_TabMultiOption, Me.ct_TabCombo, Me.ct_TabMask, Me.ct_TabImage, Me.ct_TabLink, Me.ct_TabSlider, Me.ct_TabCheck, Me.ct_TabGeneral, Me.ct_TabPercent, Me.ct_TabProgress, Me.ct_TabNumber, Me.ct_TabLabel, Me.ct_TabCurrency, Me.ct_TabText, Me.ct_TabBackGround})
        Me.TabControl1.ItemSize = New System.Drawing.Size(46, 17)
        Me.TabControl1.Location = New System.Drawing.Point(5, 40)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(6, 2)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(781, 472)
        Me.TabControl1.TabIndex = 14
        '
        'ct_TabButton
        '
        Me.ct_TabButton.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_btn_TextOrientation, Me.ct_btn_TextOrientationLabel, Me.ct_btn_ShadowSize, Me.ct_btn_ShadowSizeLabel, Me.ct_btn_LightColorSelect, Me.ct_btn_LightColor, Me.ct_btn_LightColorLabel, Me.ct_btn_DarkColorSelect, Me.ct_btn_DarkColor, Me.ct_btn_DarkColorLabel, Me.ct_btn_ButtonColorSelect, Me.ct_btn_ButtonColor, Me.ct_btn_ButtonColorLabel, Me.ct_btn_PictureDownSelect, Me.ct_btn_PictureDown, Me.ct_btn_PictureDownLabel, Me.ct_btn_PictureSelect, Me.ct_btn_Picture, Me.ct_btn_PictureLabel, Me.ct_btn_WordWrap, Me.ct_btn_TwoState, Me.ct_btn_TextDown, Me.ct_btn_TextDownLabel, Me.ct_btn_TextColorSelect, Me.ct_btn_TextColor, Me.ct_btn_TextColorLabel, Me.ct_btn_TextAlign, Me.ct_btn_TextAlignLabel, Me.ct_btn_Text, Me.ct_btn_TextLabel})
        Me.ct_TabButton.Location = New System.Drawing.Point(4, 21)
        Me.ct_TabButton.Name = "ct_TabButton"
        Me.ct_TabButton.Size = New System.Drawing.Size(773, 447)
        Me.ct_TabButton.TabIndex = 0
        Me.ct_TabButton.Text = "Button"
        '
        'ct_btn_TextOrientation
        '
        Me.ct_btn_TextOrientation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_btn_TextOrientation.ItemHeight = 13
        Me.ct_btn_TextOrientation.Location = New System.Drawing.Point(176, 106)
        Me.ct_btn_TextOrientation.Name = "ct_btn_TextOrientation"
        Me.ct_btn_TextOrientation.Size = New System.Drawing.Size(250, 21)
        Me.ct_btn_TextOrientation.TabIndex = 7
        '
        'ct_btn_TextOrientationLabel
        '
        Me.ct_btn_TextOrientationLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_TextOrientationLabel.Location = New System.Drawing.Point(16, 106)
        Me.ct_btn_TextOrientationLabel.Name = "ct_btn_TextOrientationLabel"
        Me.ct_btn_TextOrientationLabel.Size = New System.Drawing.Size(128, 23)
        Me.ct_btn_TextOrientationLabel.TabIndex = 6
        Me.ct_btn_TextOrientationLabel.Text = "TextOrientation:"
        '
        'ct_btn_ShadowSize
        '
        Me.ct_btn_ShadowSize.Location = New System.Drawing.Point(584, 212)
        Me.ct_btn_ShadowSize.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.ct_btn_ShadowSize.Name = "ct_btn_ShadowSize"
        Me.ct_btn_ShadowSize.Size = New System.Drawing.Size(88, 20)
        Me.ct_btn_ShadowSize.TabIndex = 23
        '
        'ct_btn_ShadowSizeLabel
        '
        Me.ct_btn_ShadowSizeLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_ShadowSizeLabel.Location = New System.Drawing.Point(448, 212)
        Me.ct_btn_ShadowSizeLabel.Name = "ct_btn_ShadowSizeLabel"
        Me.ct_btn_ShadowSizeLabel.Size = New System.Drawing.Size(136, 23)
        Me.ct_btn_ShadowSizeLabel.TabIndex = 22
        Me.ct_btn_ShadowSizeLabel.Text = "ShadowSize:"
        '
        'ct_btn_LightColorSelect
        '
        Me.ct_btn_LightColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_LightColorSelect.Location = New System.Drawing.Point(728, 160)
        Me.ct_btn_LightColorSelect.Name = "ct_btn_LightColorSelect"
        Me.ct_btn_LightColorSelect.Size = New System.Drawing.Size(35, 41)
        Me.ct_btn_LightColorSelect.TabIndex = 21
        Me.ct_btn_LightColorSelect.Text = "..."
        '
        'ct_btn_LightColor
        '
        Me.ct_btn_LightColor.BackColor = System.Drawing.SystemColors.Control
        Me.ct_btn_LightColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_btn_LightColor.ContextMenu = Me.ct_contextMenu
        Me.ct_btn_LightColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_LightColor.Location = New System.Drawing.Point(584, 160)
        Me.ct_btn_LightColor.Name = "ct_btn_LightColor"
        Me.ct_btn_LightColor.Size = New System.Drawing.Size(144, 40)
        Me.ct_btn_LightColor.TabIndex = 24
        Me.ct_btn_LightColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ct_contextMenu
        '
        Me.ct_contextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ct_contextMenu_Reset})
        Me.ct_contextMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'ct_contextMenu_Reset
        '
        Me.ct_contextMenu_Reset.Index = 0
        Me.ct_contextMenu_Reset.Text = "Revert"
        '
        'ct_btn_LightColorLabel
        '
        Me.ct_btn_LightColorLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_LightColorLabel.Location = New System.Drawing.Point(448, 160)
        Me.ct_btn_LightColorLabel.Name = "ct_btn_LightColorLabel"
        Me.ct_btn_LightColorLabel.Size = New System.Drawing.Size(136, 23)
        Me.ct_btn_LightColorLabel.TabIndex = 20
        Me.ct_btn_LightColorLabel.Text = "LightColor:"
        '
        'ct_btn_DarkColorSelect
        '
        Me.ct_btn_DarkColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_DarkColorSelect.Location = New System.Drawing.Point(728, 112)
        Me.ct_btn_DarkColorSelect.Name = "ct_btn_DarkColorSelect"
        Me.ct_btn_DarkColorSelect.Size = New System.Drawing.Size(35, 42)
        Me.ct_btn_DarkColorSelect.TabIndex = 19
        Me.ct_btn_DarkColorSelect.Text = "..."
        '
        'ct_btn_DarkColor
        '
        Me.ct_btn_DarkColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_btn_DarkColor.ContextMenu = Me.ct_contextMenu
        Me.ct_btn_DarkColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_DarkColor.Location = New System.Drawing.Point(584, 112)
        Me.ct_btn_DarkColor.Name = "ct_btn_DarkColor"
        Me.ct_btn_DarkColor.Size = New System.Drawing.Size(144, 40)
        Me.ct_btn_DarkColor.TabIndex = 21
        Me.ct_btn_DarkColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ct_btn_DarkColorLabel
        '
        Me.ct_btn_DarkColorLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_DarkColorLabel.Location = New System.Drawing.Point(448, 112)
        Me.ct_btn_DarkColorLabel.Name = "ct_btn_DarkColorLabel"
        Me.ct_btn_DarkColorLabel.Size = New System.Drawing.Size(136, 23)
        Me.ct_btn_DarkColorLabel.TabIndex = 18
        Me.ct_btn_DarkColorLabel.Text = "DarkColor:"
        '
        'ct_btn_ButtonColorSelect
        '
        Me.ct_btn_ButtonColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_ButtonColorSelect.Location = New System.Drawing.Point(728, 64)
        Me.ct_btn_ButtonColorSelect.Name = "ct_btn_ButtonColorSelect"
        Me.ct_btn_ButtonColorSelect.Size = New System.Drawing.Size(35, 41)
        Me.ct_btn_ButtonColorSelect.TabIndex = 17
        Me.ct_btn_ButtonColorSelect.Text = "..."
        '
        'ct_btn_ButtonColor
        '
        Me.ct_btn_ButtonColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_btn_ButtonColor.ContextMenu = Me.ct_contextMenu
        Me.ct_btn_ButtonColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_ButtonColor.Location = New System.Drawing.Point(584, 64)
        Me.ct_btn_ButtonColor.Name = "ct_btn_ButtonColor"
        Me.ct_btn_ButtonColor.Size = New System.Drawing.Size(144, 40)
        Me.ct_btn_ButtonColor.TabIndex = 18
        Me.ct_btn_ButtonColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ct_btn_ButtonColorLabel
        '
        Me.ct_btn_ButtonColorLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_ButtonColorLabel.Location = New System.Drawing.Point(448, 64)
        Me.ct_btn_ButtonColorLabel.Name = "ct_btn_ButtonColorLabel"
        Me.ct_btn_ButtonColorLabel.Size = New System.Drawing.Size(136, 23)
        Me.ct_btn_ButtonColorLabel.TabIndex = 16
        Me.ct_btn_ButtonColorLabel.Text = "ButtonColor:"
        '
        'ct_btn_PictureDownSelect
        '
        Me.ct_btn_PictureDownSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_PictureDownSelect.Location = New System.Drawing.Point(361, 231)
        Me.ct_btn_PictureDownSelect.Name = "ct_btn_PictureDownSelect"
        Me.ct_btn_PictureDownSelect.Size = New System.Drawing.Size(38, 40)
        Me.ct_btn_PictureDownSelect.TabIndex = 13
        Me.ct_btn_PictureDownSelect.Text = "..."
        '
        'ct_btn_PictureDown
        '
        Me.ct_btn_PictureDown.BackColor = System.Drawing.Color.White
        Me.ct_btn_PictureDown.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_btn_PictureDown.ContextMenu = Me.ct_contextMenu
        Me.ct_btn_PictureDown.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_PictureDown.Location = New System.Drawing.Point(225, 231)
        Me.ct_btn_PictureDown.Name = "ct_btn_PictureDown"
        Me.ct_btn_PictureDown.Size = New System.Drawing.Size(136, 128)
        Me.ct_btn_PictureDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ct_btn_PictureDown.TabIndex = 15
        Me.ct_btn_PictureDown.TabStop = False
        '
        'ct_btn_PictureDownLabel
        '
        Me.ct_btn_PictureDownLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_PictureDownLabel.Location = New System.Drawing.Point(225, 204)
        Me.ct_btn_PictureDownLabel.Name = "ct_btn_PictureDownLabel"
        Me.ct_btn_PictureDownLabel.Size = New System.Drawing.Size(150, 23)
        Me.ct_btn_PictureDownLabel.TabIndex = 12
        Me.ct_btn_PictureDownLabel.Text = "PictureDown:"
        '
        'ct_btn_PictureSelect
        '
        Me.ct_btn_PictureSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_PictureSelect.Location = New System.Drawing.Point(153, 231)
        Me.ct_btn_PictureSelect.Name = "ct_btn_PictureSelect"
        Me.ct_btn_PictureSelect.Size = New System.Drawing.Size(40, 40)
        Me.ct_btn_PictureSelect.TabIndex = 11
        Me.ct_btn_PictureSelect.Text = "..."
        '
        'ct_btn_Picture
        '
        Me.ct_btn_Picture.BackColor = System.Drawing.Color.White
        Me.ct_btn_Picture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_btn_Picture.ContextMenu = Me.ct_contextMenu
        Me.ct_btn_Picture.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_btn_Picture.Location = New System.Drawing.Point(17, 231)
        Me.ct_btn_Picture.Name = "ct_btn_Picture"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
    End Sub

End Class
