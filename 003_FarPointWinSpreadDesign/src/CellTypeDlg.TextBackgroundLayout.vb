#Region "Imports"

Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.ComponentModel.Design

#If DesignTime = True Then
Imports System.Windows.Forms.Design
Imports System.Drawing.Design
#End If
Imports FarPoint.Win
Imports FarPoint.Win.Spread

#End Region

#Region "CellTypeDlg"

Partial Public Class CellTypeDlg
    Inherits Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()

        Me.ct_cny_LeadingZero.Size = New System.Drawing.Size(200, 21)
        Me.ct_cny_LeadingZero.TabIndex = 30

        Me.ct_cny_LeadZeroLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_LeadZeroLabel.Location = New System.Drawing.Point(16, 116)
        Me.ct_cny_LeadZeroLabel.Name = "ct_cny_LeadZeroLabel"
        Me.ct_cny_LeadZeroLabel.Size = New System.Drawing.Size(137, 23)
        Me.ct_cny_LeadZeroLabel.TabIndex = 29
        Me.ct_cny_LeadZeroLabel.Text = "LeadingZero:"

        Me.ct_cny_NegativeRed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_NegativeRed.Location = New System.Drawing.Point(32, 87)
        Me.ct_cny_NegativeRed.Name = "ct_cny_NegativeRed"
        Me.ct_cny_NegativeRed.Size = New System.Drawing.Size(304, 23)
        Me.ct_cny_NegativeRed.TabIndex = 28
        Me.ct_cny_NegativeRed.Text = "NegativeRed"

        Me.ct_cny_NegativeFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_cny_NegativeFormat.ItemHeight = 13
        Me.ct_cny_NegativeFormat.Location = New System.Drawing.Point(152, 54)
        Me.ct_cny_NegativeFormat.Name = "ct_cny_NegativeFormat"
        Me.ct_cny_NegativeFormat.Size = New System.Drawing.Size(200, 21)
        Me.ct_cny_NegativeFormat.TabIndex = 27

        Me.ct_cny_PositiveFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_cny_PositiveFormat.ItemHeight = 13
        Me.ct_cny_PositiveFormat.Location = New System.Drawing.Point(152, 24)
        Me.ct_cny_PositiveFormat.Name = "ct_cny_PositiveFormat"
        Me.ct_cny_PositiveFormat.Size = New System.Drawing.Size(200, 21)
        Me.ct_cny_PositiveFormat.TabIndex = 25

        Me.ct_cny_NegativeLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_NegativeLabel.Location = New System.Drawing.Point(16, 54)
        Me.ct_cny_NegativeLabel.Name = "ct_cny_NegativeLabel"
        Me.ct_cny_NegativeLabel.Size = New System.Drawing.Size(106, 23)
        Me.ct_cny_NegativeLabel.TabIndex = 26
        Me.ct_cny_NegativeLabel.Text = "Negative:"

        Me.ct_cny_PositiveLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_PositiveLabel.Location = New System.Drawing.Point(16, 24)
        Me.ct_cny_PositiveLabel.Name = "ct_cny_PositiveLabel"
        Me.ct_cny_PositiveLabel.Size = New System.Drawing.Size(106, 23)
        Me.ct_cny_PositiveLabel.TabIndex = 24
        Me.ct_cny_PositiveLabel.Text = "Positive:"

        Me.ct_cny_WordWrap.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_WordWrap.Location = New System.Drawing.Point(19, 323)
        Me.ct_cny_WordWrap.Name = "ct_cny_WordWrap"
        Me.ct_cny_WordWrap.Size = New System.Drawing.Size(164, 23)
        Me.ct_cny_WordWrap.TabIndex = 18
        Me.ct_cny_WordWrap.Text = "WordWrap"

        Me.ct_cny_GBSymbols.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_cny_ShowSeparatorSymbol, Me.ct_cny_ShowCurrencySymbol, Me.ct_cny_SeparatorSymbol, Me.ct_cny_SeparatorLabel, Me.ct_cny_DecimalSymbol, Me.ct_cny_DecimalLabel, Me.ct_cny_CurrencySymbol, Me.ct_cny_CurrencyLabel})
        Me.ct_cny_GBSymbols.Location = New System.Drawing.Point(16, 154)
        Me.ct_cny_GBSymbols.Name = "ct_cny_GBSymbols"
        Me.ct_cny_GBSymbols.Size = New System.Drawing.Size(376, 122)
        Me.ct_cny_GBSymbols.TabIndex = 7
        Me.ct_cny_GBSymbols.TabStop = False
        Me.ct_cny_GBSymbols.Text = "Symbols"

        Me.ct_cny_ShowSeparatorSymbol.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_ShowSeparatorSymbol.Location = New System.Drawing.Point(206, 87)
        Me.ct_cny_ShowSeparatorSymbol.Name = "ct_cny_ShowSeparatorSymbol"
        Me.ct_cny_ShowSeparatorSymbol.Size = New System.Drawing.Size(162, 23)
        Me.ct_cny_ShowSeparatorSymbol.TabIndex = 15
        Me.ct_cny_ShowSeparatorSymbol.Text = "ShowSeparator"

        Me.ct_cny_ShowCurrencySymbol.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_ShowCurrencySymbol.Location = New System.Drawing.Point(206, 24)
        Me.ct_cny_ShowCurrencySymbol.Name = "ct_cny_ShowCurrencySymbol"
        Me.ct_cny_ShowCurrencySymbol.Size = New System.Drawing.Size(162, 23)
        Me.ct_cny_ShowCurrencySymbol.TabIndex = 10
        Me.ct_cny_ShowCurrencySymbol.Text = "ShowCurrency"

        Me.ct_cny_SeparatorSymbol.Location = New System.Drawing.Point(136, 87)
        Me.ct_cny_SeparatorSymbol.Name = "ct_cny_SeparatorSymbol"
        Me.ct_cny_SeparatorSymbol.Size = New System.Drawing.Size(59, 20)
        Me.ct_cny_SeparatorSymbol.TabIndex = 14
        Me.ct_cny_SeparatorSymbol.Text = ""

        Me.ct_cny_SeparatorLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_SeparatorLabel.Location = New System.Drawing.Point(16, 87)
        Me.ct_cny_SeparatorLabel.Name = "ct_cny_SeparatorLabel"
        Me.ct_cny_SeparatorLabel.Size = New System.Drawing.Size(119, 23)
        Me.ct_cny_SeparatorLabel.TabIndex = 13
        Me.ct_cny_SeparatorLabel.Text = "Separator:"

        Me.ct_cny_DecimalSymbol.Location = New System.Drawing.Point(136, 55)
        Me.ct_cny_DecimalSymbol.Name = "ct_cny_DecimalSymbol"
        Me.ct_cny_DecimalSymbol.Size = New System.Drawing.Size(59, 20)
        Me.ct_cny_DecimalSymbol.TabIndex = 12
        Me.ct_cny_DecimalSymbol.Text = ""

        Me.ct_cny_DecimalLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_DecimalLabel.Location = New System.Drawing.Point(16, 55)
        Me.ct_cny_DecimalLabel.Name = "ct_cny_DecimalLabel"
        Me.ct_cny_DecimalLabel.Size = New System.Drawing.Size(119, 23)
        Me.ct_cny_DecimalLabel.TabIndex = 11
        Me.ct_cny_DecimalLabel.Text = "Decimal:"

        Me.ct_cny_CurrencySymbol.Location = New System.Drawing.Point(136, 24)
        Me.ct_cny_CurrencySymbol.Name = "ct_cny_CurrencySymbol"
        Me.ct_cny_CurrencySymbol.Size = New System.Drawing.Size(59, 20)
        Me.ct_cny_CurrencySymbol.TabIndex = 9
        Me.ct_cny_CurrencySymbol.Text = ""

        Me.ct_cny_CurrencyLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_CurrencyLabel.Location = New System.Drawing.Point(16, 24)
        Me.ct_cny_CurrencyLabel.Name = "ct_cny_CurrencyLabel"
        Me.ct_cny_CurrencyLabel.Size = New System.Drawing.Size(119, 23)
        Me.ct_cny_CurrencyLabel.TabIndex = 8
        Me.ct_cny_CurrencyLabel.Text = "Currency:"

        Me.ct_cny_FixedPoint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_FixedPoint.Location = New System.Drawing.Point(19, 117)
        Me.ct_cny_FixedPoint.Name = "ct_cny_FixedPoint"
        Me.ct_cny_FixedPoint.Size = New System.Drawing.Size(312, 23)
        Me.ct_cny_FixedPoint.TabIndex = 6
        Me.ct_cny_FixedPoint.Text = "FixedPoint"

        Me.ct_cny_DecimalPlaces.Location = New System.Drawing.Point(184, 80)
        Me.ct_cny_DecimalPlaces.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.ct_cny_DecimalPlaces.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.ct_cny_DecimalPlaces.Name = "ct_cny_DecimalPlaces"
        Me.ct_cny_DecimalPlaces.Size = New System.Drawing.Size(75, 20)
        Me.ct_cny_DecimalPlaces.TabIndex = 5

        Me.ct_cny_DecPlacesLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_DecPlacesLabel.Location = New System.Drawing.Point(16, 80)
        Me.ct_cny_DecPlacesLabel.Name = "ct_cny_DecPlacesLabel"
        Me.ct_cny_DecPlacesLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_cny_DecPlacesLabel.TabIndex = 4
        Me.ct_cny_DecPlacesLabel.Text = "DecimalPlaces:"

        Me.ct_cny_MinimumValue.DecimalPlaces = 2
        Me.ct_cny_MinimumValue.Location = New System.Drawing.Point(184, 48)
        Me.ct_cny_MinimumValue.Name = "ct_cny_MinimumValue"
        Me.ct_cny_MinimumValue.Size = New System.Drawing.Size(200, 20)
        Me.ct_cny_MinimumValue.TabIndex = 3

        Me.ct_cny_MinValueLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_MinValueLabel.Location = New System.Drawing.Point(16, 48)
        Me.ct_cny_MinValueLabel.Name = "ct_cny_MinValueLabel"
        Me.ct_cny_MinValueLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_cny_MinValueLabel.TabIndex = 2
        Me.ct_cny_MinValueLabel.Text = "MinimumValue:"

        Me.ct_cny_MaximumValue.DecimalPlaces = 2
        Me.ct_cny_MaximumValue.Location = New System.Drawing.Point(184, 16)
        Me.ct_cny_MaximumValue.Name = "ct_cny_MaximumValue"
        Me.ct_cny_MaximumValue.Size = New System.Drawing.Size(200, 20)
        Me.ct_cny_MaximumValue.TabIndex = 1

        Me.ct_cny_MaxValueLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cny_MaxValueLabel.Location = New System.Drawing.Point(16, 16)
        Me.ct_cny_MaxValueLabel.Name = "ct_cny_MaxValueLabel"
        Me.ct_cny_MaxValueLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_cny_MaxValueLabel.TabIndex = 0
        Me.ct_cny_MaxValueLabel.Text = "MaximumValue:"

        Me.ct_TabText.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_txt_PasswordChar, Me.ct_txt_PasswordCharLabel, Me.ct_txt_Static, Me.ct_txt_ReadOnly, Me.ct_txt_ScrollBars, Me.ct_txt_ScrollBarsLabel, Me.ct_txt_MultiLine, Me.ct_txt_MaxLength, Me.ct_txt_MaxLengthLabel, Me.ct_txt_HotKeyPrefix, Me.ct_txt_HotKeyLabel, Me.ct_txt_CharacterSet, Me.ct_txt_CharacterSetLabel, Me.ct_txt_CharacterCase, Me.ct_txt_CharacterCaseLabel, Me.ct_txt_TextOrientation, Me.ct_txt_TextOrientLabel, Me.ct_txt_WordWrap, Me.ct_txt_StringTrimming, Me.ct_txt_StringTrimLabel, Me.ct_txt_AcceptsArrowKeys, Me.ct_txt_ArrowKeysLabel})
        Me.ct_TabText.Location = New System.Drawing.Point(4, 21)
        Me.ct_TabText.Name = "ct_TabText"
        Me.ct_TabText.Size = New System.Drawing.Size(773, 447)
        Me.ct_TabText.TabIndex = 5
        Me.ct_TabText.Text = "Text"
        Me.ct_TabText.Visible = False

        Me.ct_txt_PasswordChar.Location = New System.Drawing.Point(184, 144)
        Me.ct_txt_PasswordChar.Name = "ct_txt_PasswordChar"
        Me.ct_txt_PasswordChar.Size = New System.Drawing.Size(59, 20)
        Me.ct_txt_PasswordChar.TabIndex = 9
        Me.ct_txt_PasswordChar.Text = ""

        Me.ct_txt_PasswordCharLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_PasswordCharLabel.Location = New System.Drawing.Point(16, 144)
        Me.ct_txt_PasswordCharLabel.Name = "ct_txt_PasswordCharLabel"
        Me.ct_txt_PasswordCharLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_txt_PasswordCharLabel.TabIndex = 8
        Me.ct_txt_PasswordCharLabel.Text = "PasswordChar:"

        Me.ct_txt_Static.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_Static.Location = New System.Drawing.Point(622, 85)
        Me.ct_txt_Static.Name = "ct_txt_Static"
        Me.ct_txt_Static.Size = New System.Drawing.Size(130, 23)
        Me.ct_txt_Static.TabIndex = 21
        Me.ct_txt_Static.Text = "Static"

        Me.ct_txt_ReadOnly.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_ReadOnly.Location = New System.Drawing.Point(428, 85)
        Me.ct_txt_ReadOnly.Name = "ct_txt_ReadOnly"
        Me.ct_txt_ReadOnly.Size = New System.Drawing.Size(163, 23)
        Me.ct_txt_ReadOnly.TabIndex = 20
        Me.ct_txt_ReadOnly.Text = "ReadOnly"

        Me.ct_txt_ScrollBars.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_txt_ScrollBars.ItemHeight = 13
        Me.ct_txt_ScrollBars.Location = New System.Drawing.Point(184, 207)
        Me.ct_txt_ScrollBars.Name = "ct_txt_ScrollBars"
        Me.ct_txt_ScrollBars.Size = New System.Drawing.Size(224, 21)
        Me.ct_txt_ScrollBars.TabIndex = 12

        Me.ct_txt_ScrollBarsLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_ScrollBarsLabel.Location = New System.Drawing.Point(16, 207)
        Me.ct_txt_ScrollBarsLabel.Name = "ct_txt_ScrollBarsLabel"
        Me.ct_txt_ScrollBarsLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_txt_ScrollBarsLabel.TabIndex = 11
        Me.ct_txt_ScrollBarsLabel.Text = "ScrollBars:"

        Me.ct_txt_MultiLine.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_MultiLine.Location = New System.Drawing.Point(18, 174)
        Me.ct_txt_MultiLine.Name = "ct_txt_MultiLine"
        Me.ct_txt_MultiLine.Size = New System.Drawing.Size(164, 23)
        Me.ct_txt_MultiLine.TabIndex = 10
        Me.ct_txt_MultiLine.Text = "MultiLine"

        Me.ct_txt_MaxLength.Location = New System.Drawing.Point(184, 112)
        Me.ct_txt_MaxLength.Name = "ct_txt_MaxLength"
        Me.ct_txt_MaxLength.Size = New System.Drawing.Size(136, 20)
        Me.ct_txt_MaxLength.TabIndex = 7

        Me.ct_txt_MaxLengthLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_MaxLengthLabel.Location = New System.Drawing.Point(16, 112)
        Me.ct_txt_MaxLengthLabel.Name = "ct_txt_MaxLengthLabel"
        Me.ct_txt_MaxLengthLabel.Size = New System.Drawing.Size(147, 23)
        Me.ct_txt_MaxLengthLabel.TabIndex = 6
        Me.ct_txt_MaxLengthLabel.Text = "MaxLength:"

        Me.ct_txt_HotKeyPrefix.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_txt_HotKeyPrefix.ItemHeight = 13
        Me.ct_txt_HotKeyPrefix.Location = New System.Drawing.Point(184, 80)
        Me.ct_txt_HotKeyPrefix.Name = "ct_txt_HotKeyPrefix"
        Me.ct_txt_HotKeyPrefix.Size = New System.Drawing.Size(224, 21)
        Me.ct_txt_HotKeyPrefix.TabIndex = 5

        Me.ct_txt_HotKeyLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_HotKeyLabel.Location = New System.Drawing.Point(16, 80)
        Me.ct_txt_HotKeyLabel.Name = "ct_txt_HotKeyLabel"
        Me.ct_txt_HotKeyLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_txt_HotKeyLabel.TabIndex = 4
        Me.ct_txt_HotKeyLabel.Text = "HotKeyPrefix:"

        Me.ct_txt_CharacterSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_txt_CharacterSet.ItemHeight = 13
        Me.ct_txt_CharacterSet.Location = New System.Drawing.Point(184, 47)
        Me.ct_txt_CharacterSet.Name = "ct_txt_CharacterSet"
        Me.ct_txt_CharacterSet.Size = New System.Drawing.Size(224, 21)
        Me.ct_txt_CharacterSet.TabIndex = 3

        Me.ct_txt_CharacterSetLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_CharacterSetLabel.Location = New System.Drawing.Point(16, 46)
        Me.ct_txt_CharacterSetLabel.Name = "ct_txt_CharacterSetLabel"
        Me.ct_txt_CharacterSetLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_txt_CharacterSetLabel.TabIndex = 2
        Me.ct_txt_CharacterSetLabel.Text = "CharacterSet:"

        Me.ct_txt_CharacterCase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_txt_CharacterCase.ItemHeight = 13
        Me.ct_txt_CharacterCase.Location = New System.Drawing.Point(184, 17)
        Me.ct_txt_CharacterCase.Name = "ct_txt_CharacterCase"
        Me.ct_txt_CharacterCase.Size = New System.Drawing.Size(224, 21)
        Me.ct_txt_CharacterCase.TabIndex = 1

        Me.ct_txt_CharacterCaseLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_CharacterCaseLabel.Location = New System.Drawing.Point(16, 16)
        Me.ct_txt_CharacterCaseLabel.Name = "ct_txt_CharacterCaseLabel"
        Me.ct_txt_CharacterCaseLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_txt_CharacterCaseLabel.TabIndex = 0
        Me.ct_txt_CharacterCaseLabel.Text = "CharacterCase:"

        Me.ct_txt_TextOrientation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_txt_TextOrientation.ItemHeight = 13
        Me.ct_txt_TextOrientation.Location = New System.Drawing.Point(184, 239)
        Me.ct_txt_TextOrientation.Name = "ct_txt_TextOrientation"
        Me.ct_txt_TextOrientation.Size = New System.Drawing.Size(224, 21)
        Me.ct_txt_TextOrientation.TabIndex = 14

        Me.ct_txt_TextOrientLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_TextOrientLabel.Location = New System.Drawing.Point(16, 239)
        Me.ct_txt_TextOrientLabel.Name = "ct_txt_TextOrientLabel"
        Me.ct_txt_TextOrientLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_txt_TextOrientLabel.TabIndex = 13
        Me.ct_txt_TextOrientLabel.Text = "TextOrientation:"

        Me.ct_txt_WordWrap.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_WordWrap.Location = New System.Drawing.Point(18, 270)
        Me.ct_txt_WordWrap.Name = "ct_txt_WordWrap"
        Me.ct_txt_WordWrap.Size = New System.Drawing.Size(164, 23)
        Me.ct_txt_WordWrap.TabIndex = 15
        Me.ct_txt_WordWrap.Text = "WordWrap"

        Me.ct_txt_StringTrimming.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_txt_StringTrimming.ItemHeight = 13
        Me.ct_txt_StringTrimming.Location = New System.Drawing.Point(576, 48)
        Me.ct_txt_StringTrimming.Name = "ct_txt_StringTrimming"
        Me.ct_txt_StringTrimming.Size = New System.Drawing.Size(176, 21)
        Me.ct_txt_StringTrimming.TabIndex = 19

        Me.ct_txt_StringTrimLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_StringTrimLabel.Location = New System.Drawing.Point(420, 46)
        Me.ct_txt_StringTrimLabel.Name = "ct_txt_StringTrimLabel"
        Me.ct_txt_StringTrimLabel.Size = New System.Drawing.Size(156, 23)
        Me.ct_txt_StringTrimLabel.TabIndex = 18
        Me.ct_txt_StringTrimLabel.Text = "StringTrimming:"

        Me.ct_txt_AcceptsArrowKeys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_txt_AcceptsArrowKeys.ItemHeight = 13
        Me.ct_txt_AcceptsArrowKeys.Location = New System.Drawing.Point(576, 16)
        Me.ct_txt_AcceptsArrowKeys.Name = "ct_txt_AcceptsArrowKeys"
        Me.ct_txt_AcceptsArrowKeys.Size = New System.Drawing.Size(176, 21)
        Me.ct_txt_AcceptsArrowKeys.TabIndex = 17

        Me.ct_txt_ArrowKeysLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_txt_ArrowKeysLabel.Location = New System.Drawing.Point(420, 16)
        Me.ct_txt_ArrowKeysLabel.Name = "ct_txt_ArrowKeysLabel"
        Me.ct_txt_ArrowKeysLabel.Size = New System.Drawing.Size(156, 23)
        Me.ct_txt_ArrowKeysLabel.TabIndex = 16
        Me.ct_txt_ArrowKeysLabel.Text = "AcceptsArrowKeys:"

        Me.ct_TabBackGround.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_bg_Style, Me.ct_bg_StyleLabel, Me.ct_bg_AlignVertical, Me.ct_bg_AlignVertLabel, Me.ct_bg_AlignHorizontal, Me.ct_bg_AlignHorzLabel, Me.ct_bg_TransparencyColorSelect, Me.ct_bg_TransparencyColor, Me.ct_bg_TransparencyColorLabel, Me.ct_bg_ImageSelect, Me.ct_bg_Image, Me.ct_bg_ImageLabel})
        Me.ct_TabBackGround.Location = New System.Drawing.Point(4, 21)
        Me.ct_TabBackGround.Name = "ct_TabBackGround"
        Me.ct_TabBackGround.Size = New System.Drawing.Size(773, 447)
        Me.ct_TabBackGround.TabIndex = 16
        Me.ct_TabBackGround.Text = "Background"
        Me.ct_TabBackGround.Visible = False

        Me.ct_bg_Style.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_bg_Style.ItemHeight = 13
        Me.ct_bg_Style.Location = New System.Drawing.Point(184, 418)
        Me.ct_bg_Style.Name = "ct_bg_Style"
        Me.ct_bg_Style.Size = New System.Drawing.Size(239, 21)
        Me.ct_bg_Style.TabIndex = 63

        Me.ct_bg_StyleLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_bg_StyleLabel.Location = New System.Drawing.Point(16, 418)
        Me.ct_bg_StyleLabel.Name = "ct_bg_StyleLabel"
        Me.ct_bg_StyleLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_bg_StyleLabel.TabIndex = 62
        Me.ct_bg_StyleLabel.Text = "Style:"

        Me.ct_bg_AlignVertical.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_bg_AlignVertical.ItemHeight = 13
        Me.ct_bg_AlignVertical.Location = New System.Drawing.Point(184, 386)
        Me.ct_bg_AlignVertical.Name = "ct_bg_AlignVertical"
        Me.ct_bg_AlignVertical.Size = New System.Drawing.Size(239, 21)
        Me.ct_bg_AlignVertical.TabIndex = 61

        Me.ct_bg_AlignVertLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_bg_AlignVertLabel.Location = New System.Drawing.Point(16, 386)
        Me.ct_bg_AlignVertLabel.Name = "ct_bg_AlignVertLabel"
        Me.ct_bg_AlignVertLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_bg_AlignVertLabel.TabIndex = 60
        Me.ct_bg_AlignVertLabel.Text = "AlignVert:"

        Me.ct_bg_AlignHorizontal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_bg_AlignHorizontal.ItemHeight = 13
        Me.ct_bg_AlignHorizontal.Location = New System.Drawing.Point(184, 354)
        Me.ct_bg_AlignHorizontal.Name = "ct_bg_AlignHorizontal"
        Me.ct_bg_AlignHorizontal.Size = New System.Drawing.Size(239, 21)
        Me.ct_bg_AlignHorizontal.TabIndex = 59

        Me.ct_bg_AlignHorzLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_bg_AlignHorzLabel.Location = New System.Drawing.Point(16, 354)
        Me.ct_bg_AlignHorzLabel.Name = "ct_bg_AlignHorzLabel"
        Me.ct_bg_AlignHorzLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_bg_AlignHorzLabel.TabIndex = 58
        Me.ct_bg_AlignHorzLabel.Text = "AlignHorz:"

        Me.ct_bg_TransparencyColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_bg_TransparencyColorSelect.Location = New System.Drawing.Point(536, 46)
        Me.ct_bg_TransparencyColorSelect.Name = "ct_bg_TransparencyColorSelect"
        Me.ct_bg_TransparencyColorSelect.Size = New System.Drawing.Size(38, 39)
        Me.ct_bg_TransparencyColorSelect.TabIndex = 57
        Me.ct_bg_TransparencyColorSelect.Text = "..."

        Me.ct_bg_TransparencyColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_bg_TransparencyColor.ContextMenu = Me.ct_contextMenu
        Me.ct_bg_TransparencyColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_bg_TransparencyColor.Location = New System.Drawing.Point(400, 46)
        Me.ct_bg_TransparencyColor.Name = "ct_bg_TransparencyColor"
        Me.ct_bg_TransparencyColor.Size = New System.Drawing.Size(134, 144)
        Me.ct_bg_TransparencyColor.TabIndex = 56
        Me.ct_bg_TransparencyColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        Me.ct_bg_TransparencyColorLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_bg_TransparencyColorLabel.Location = New System.Drawing.Point(400, 16)
        Me.ct_bg_TransparencyColorLabel.Name = "ct_bg_TransparencyColorLabel"
        Me.ct_bg_TransparencyColorLabel.Size = New System.Drawing.Size(148, 23)
        Me.ct_bg_TransparencyColorLabel.TabIndex = 55
        Me.ct_bg_TransparencyColorLabel.Text = "Transparency:"

        Me.ct_bg_ImageSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_bg_ImageSelect.Location = New System.Drawing.Point(334, 46)
        Me.ct_bg_ImageSelect.Name = "ct_bg_ImageSelect"
        Me.ct_bg_ImageSelect.Size = New System.Drawing.Size(36, 39)
        Me.ct_bg_ImageSelect.TabIndex = 54
        Me.ct_bg_ImageSelect.Text = "..."

        Me.ct_bg_Image.BackColor = System.Drawing.Color.White
        Me.ct_bg_Image.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_bg_Image.ContextMenu = Me.ct_contextMenu
        Me.ct_bg_Image.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_bg_Image.Location = New System.Drawing.Point(16, 46)
        Me.ct_bg_Image.Name = "ct_bg_Image"
        Me.ct_bg_Image.Size = New System.Drawing.Size(315, 299)
        Me.ct_bg_Image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ct_bg_Image.TabIndex = 53
        Me.ct_bg_Image.TabStop = False
        Me.ct_bg_ImageLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_bg_ImageLabel.Location = New System.Drawing.Point(16, 16)
        Me.ct_bg_ImageLabel.Name = "ct_bg_ImageLabel"
        Me.ct_bg_ImageLabel.Size = New System.Drawing.Size(105, 23)
        Me.ct_bg_ImageLabel.TabIndex = 52
        Me.ct_bg_ImageLabel.Text = "Image:"

        Me.ct_ApplyButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_ApplyButton.Location = New System.Drawing.Point(541, 520)
        Me.ct_ApplyButton.Name = "ct_ApplyButton"
        Me.ct_ApplyButton.Size = New System.Drawing.Size(117, 36)
        Me.ct_ApplyButton.TabIndex = 17
        Me.ct_ApplyButton.Text = "Apply"

        Me.ct_CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ct_CancelButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_CancelButton.Location = New System.Drawing.Point(411, 520)
        Me.ct_CancelButton.Name = "ct_CancelButton"
        Me.ct_CancelButton.Size = New System.Drawing.Size(117, 36)
        Me.ct_CancelButton.TabIndex = 16
        Me.ct_CancelButton.Text = "Cancel"

        Me.ct_CellTypeLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_CellTypeLabel.Location = New System.Drawing.Point(9, 8)
        Me.ct_CellTypeLabel.Name = "ct_CellTypeLabel"
        Me.ct_CellTypeLabel.Size = New System.Drawing.Size(150, 23)
        Me.ct_CellTypeLabel.TabIndex = 13
        Me.ct_CellTypeLabel.Text = "CellType:"

        Me.cboCellType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellType.ItemHeight = 13
        Me.cboCellType.Location = New System.Drawing.Point(173, 8)
        Me.cboCellType.Name = "cboCellType"
        Me.cboCellType.Size = New System.Drawing.Size(256, 21)
        Me.cboCellType.TabIndex = 12

        Me.ct_HelpButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_HelpButton.Location = New System.Drawing.Point(671, 520)
        Me.ct_HelpButton.Name = "ct_HelpButton"
        Me.ct_HelpButton.Size = New System.Drawing.Size(117, 36)
        Me.ct_HelpButton.TabIndex = 18
        Me.ct_HelpButton.Text = "Help"

        Me.AcceptButton = Me.ct_OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ct_CancelButton
        Me.ClientSize = New System.Drawing.Size(794, 567)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_HelpButton, Me.ct_ApplyButton, Me.ct_CancelButton, Me.ct_CellTypeLabel, Me.cboCellType, Me.ct_OKButton, Me.TabControl1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CellTypeDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cell Type"

        Me.TabControl1.ResumeLayout(False)
        Me.ct_TabButton.ResumeLayout(False)
        CType(Me.ct_btn_ShadowSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_TabDateTime.ResumeLayout(False)
        CType(Me.ct_dtm_MinimumDateSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_dtm_MinimumDateSpread_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_dtm_MaximumDateSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_dtm_MaximumDateSpread_SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_dtm_GBNames.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.ct_TabDayNames.ResumeLayout(False)
        Me.ct_TabMonthNames.ResumeLayout(False)
        Me.ct_TabShortDay.ResumeLayout(False)
        Me.ct_TabShortMonth.ResumeLayout(False)
        Me.ct_dtm_GBFormat.ResumeLayout(False)
        Me.ct_dtm_GBSymbols.ResumeLayout(False)
        Me.ct_TabMultiOption.ResumeLayout(False)
        Me.ct_mul_GBPictures.ResumeLayout(False)
        Me.ct_mul_GBOrientation.ResumeLayout(False)
        Me.ct_mul_GBItems.ResumeLayout(False)
        Me.ct_TabCombo.ResumeLayout(False)
        CType(Me.ct_cbx_MaxLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_cbx_GBEditorValue.ResumeLayout(False)
        Me.ct_cbx_GBListAlign.ResumeLayout(False)
        CType(Me.ct_cbx_MaxDrop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_cbx_ListWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_cbx_ListOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_cbx_ItemsLabel.ResumeLayout(False)
        Me.ct_TabMask.ResumeLayout(False)
        Me.ct_msk_KeyWordsLabel.ResumeLayout(False)
        Me.ct_TabImage.ResumeLayout(False)
        Me.ct_TabLink.ResumeLayout(False)
        Me.ct_hlk_GBLinkArea.ResumeLayout(False)
        CType(Me.ct_hlk_LinkAreaLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_hlk_LinkAreaStartPosition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_TabSlider.ResumeLayout(False)
        CType(Me.ct_sld_Value, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_sld_GBPictures.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.ct_TabKnob.ResumeLayout(False)
        Me.ct_TabTrack.ResumeLayout(False)
        CType(Me.ct_sld_TickSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_sld_TrackWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_sld_KnobWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_sld_GBOrientation.ResumeLayout(False)
        CType(Me.ct_sld_MinimumValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_sld_MaximumValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_TabCheck.ResumeLayout(False)
        Me.ct_chk_GBPictures.ResumeLayout(False)
        Me.ct_chk_GBText.ResumeLayout(False)
        Me.ct_TabGeneral.ResumeLayout(False)
        Me.ct_TabPercent.ResumeLayout(False)
        Me.ct_pct_GBSpin.ResumeLayout(False)
        CType(Me.ct_pct_SpinIntegerIncrement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_pct_SpinDecimalIncrement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_pct_GBFormat.ResumeLayout(False)
        Me.ct_pct_GBSymbols.ResumeLayout(False)
        CType(Me.ct_pct_DecimalPlaces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_pct_MaximumValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_pct_MinimumValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_TabProgress.ResumeLayout(False)
        CType(Me.ct_prg_Value, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_prg_GBOrientation.ResumeLayout(False)
        CType(Me.ct_prg_MinimumValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_prg_MaximumValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_TabNumber.ResumeLayout(False)
        Me.ct_num_GBSpin.ResumeLayout(False)
        CType(Me.ct_num_IntegerIncrement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_num_DecimalIncrement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_num_GBFormat.ResumeLayout(False)
        Me.ct_num_GBSymbols.ResumeLayout(False)
        CType(Me.ct_num_DecimalPlaces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_num_MinimumValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_num_MaximumValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_TabLabel.ResumeLayout(False)
        Me.ct_TabCurrency.ResumeLayout(False)
        Me.ct_cny_GBSpin.ResumeLayout(False)
        CType(Me.ct_cny_IntegerIncrement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_cny_DecimalIncrement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_cny_GBFormat.ResumeLayout(False)
        Me.ct_cny_GBSymbols.ResumeLayout(False)
        CType(Me.ct_cny_DecimalPlaces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_cny_MinimumValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ct_cny_MaximumValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_TabText.ResumeLayout(False)
        CType(Me.ct_txt_MaxLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ct_TabBackGround.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

#End Region
