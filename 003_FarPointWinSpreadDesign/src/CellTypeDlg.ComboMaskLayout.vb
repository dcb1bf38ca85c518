Partial Public Class CellTypeDlg
    Inherits System.Windows.Forms.Form

#Region " Component Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        '
        'ct_mul_OrientationHorizontal
        '
        Me.ct_mul_OrientationHorizontal.Name = "ct_mul_OrientationHorizontal"
        Me.ct_mul_OrientationHorizontal.Size = New System.Drawing.Size(166, 23)
        Me.ct_mul_OrientationHorizontal.TabIndex = 5
        Me.ct_mul_OrientationHorizontal.Text = "Horizontal"
        '
        'ct_mul_OrientationVertical
        '
        Me.ct_mul_OrientationVertical.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_mul_OrientationVertical.Location = New System.Drawing.Point(16, 24)
        Me.ct_mul_OrientationVertical.Name = "ct_mul_OrientationVertical"
        Me.ct_mul_OrientationVertical.Size = New System.Drawing.Size(165, 23)
        Me.ct_mul_OrientationVertical.TabIndex = 4
        Me.ct_mul_OrientationVertical.Text = "Vertical"
        '
        'ct_mul_GBItems
        '
        Me.ct_mul_GBItems.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_mul_ItemsLabel, Me.ct_mul_Items})
        Me.ct_mul_GBItems.Location = New System.Drawing.Point(16, 16)
        Me.ct_mul_GBItems.Name = "ct_mul_GBItems"
        Me.ct_mul_GBItems.Size = New System.Drawing.Size(384, 344)
        Me.ct_mul_GBItems.TabIndex = 0
        Me.ct_mul_GBItems.TabStop = False
        Me.ct_mul_GBItems.Text = "Items"
        '
        'ct_mul_ItemsLabel
        '
        Me.ct_mul_ItemsLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_mul_ItemsLabel.Location = New System.Drawing.Point(16, 24)
        Me.ct_mul_ItemsLabel.Name = "ct_mul_ItemsLabel"
        Me.ct_mul_ItemsLabel.Size = New System.Drawing.Size(352, 23)
        Me.ct_mul_ItemsLabel.TabIndex = 1
        Me.ct_mul_ItemsLabel.Text = "Enter the strings for the list (one per line)"
        '
        'ct_mul_Items
        '
        Me.ct_mul_Items.AcceptsReturn = True
        Me.ct_mul_Items.Location = New System.Drawing.Point(16, 52)
        Me.ct_mul_Items.Multiline = True
        Me.ct_mul_Items.Name = "ct_mul_Items"
        Me.ct_mul_Items.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ct_mul_Items.Size = New System.Drawing.Size(352, 276)
        Me.ct_mul_Items.TabIndex = 2
        Me.ct_mul_Items.Text = ""
        Me.ct_mul_Items.WordWrap = False
        '
        'ct_TabCombo
        '
        Me.ct_TabCombo.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_cbx_MaxLength, Me.ct_cbx_MaxLengthLabel, Me.ct_cbx_GBEditorValue, Me.ct_cbx_GBListAlign, Me.ct_cbx_Editable, Me.ct_cbx_MaxDrop, Me.ct_cbx_MaxDropLabel, Me.ct_cbx_ListWidth, Me.ct_cbx_ListWidthLabel, Me.ct_cbx_ListOffset, Me.ct_cbx_ListOffsetLabel, Me.ct_cbx_ItemsLabel, Me.ct_cbx_AutoSearch, Me.ct_cbx_AcceptsArrowKeys, Me.ct_cbx_AutoSearchLabel, Me.ct_cbx_ArrowKeysLabel})
        Me.ct_TabCombo.Location = New System.Drawing.Point(4, 21)
        Me.ct_TabCombo.Name = "ct_TabCombo"
        Me.ct_TabCombo.Size = New System.Drawing.Size(773, 447)
        Me.ct_TabCombo.TabIndex = 2
        Me.ct_TabCombo.Text = "ComboBox"
        Me.ct_TabCombo.Visible = False
        '
        'ct_cbx_MaxLength
        '
        Me.ct_cbx_MaxLength.Location = New System.Drawing.Point(352, 414)
        Me.ct_cbx_MaxLength.Name = "ct_cbx_MaxLength"
        Me.ct_cbx_MaxLength.Size = New System.Drawing.Size(91, 20)
        Me.ct_cbx_MaxLength.TabIndex = 13
        '
        'ct_cbx_MaxLengthLabel
        '
        Me.ct_cbx_MaxLengthLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cbx_MaxLengthLabel.Location = New System.Drawing.Point(192, 414)
        Me.ct_cbx_MaxLengthLabel.Name = "ct_cbx_MaxLengthLabel"
        Me.ct_cbx_MaxLengthLabel.Size = New System.Drawing.Size(136, 23)
        Me.ct_cbx_MaxLengthLabel.TabIndex = 12
        Me.ct_cbx_MaxLengthLabel.Text = "MaxLength:"
        '
        'ct_cbx_GBEditorValue
        '
        Me.ct_cbx_GBEditorValue.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_cbx_EditorValueIndex, Me.ct_cbx_EditorValueString})
        Me.ct_cbx_GBEditorValue.Location = New System.Drawing.Point(456, 122)
        Me.ct_cbx_GBEditorValue.Name = "ct_cbx_GBEditorValue"
        Me.ct_cbx_GBEditorValue.Size = New System.Drawing.Size(296, 58)
        Me.ct_cbx_GBEditorValue.TabIndex = 19
        Me.ct_cbx_GBEditorValue.TabStop = False
        Me.ct_cbx_GBEditorValue.Text = "EditorValue:"
        '
        'ct_cbx_EditorValueIndex
        '
        Me.ct_cbx_EditorValueIndex.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cbx_EditorValueIndex.Location = New System.Drawing.Point(156, 24)
        Me.ct_cbx_EditorValueIndex.Name = "ct_cbx_EditorValueIndex"
        Me.ct_cbx_EditorValueIndex.Size = New System.Drawing.Size(132, 23)
        Me.ct_cbx_EditorValueIndex.TabIndex = 21
        Me.ct_cbx_EditorValueIndex.Text = "Index"
        '
        'ct_cbx_EditorValueString
        '
        Me.ct_cbx_EditorValueString.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cbx_EditorValueString.Location = New System.Drawing.Point(16, 24)
        Me.ct_cbx_EditorValueString.Name = "ct_cbx_EditorValueString"
        Me.ct_cbx_EditorValueString.Size = New System.Drawing.Size(128, 23)
        Me.ct_cbx_EditorValueString.TabIndex = 20
        Me.ct_cbx_EditorValueString.Text = "String"
        '
        'ct_cbx_GBListAlign
        '
        Me.ct_cbx_GBListAlign.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_cbx_ListAlignmentRight, Me.ct_cbx_ListAlignmentLeft})
        Me.ct_cbx_GBListAlign.Location = New System.Drawing.Point(16, 304)
        Me.ct_cbx_GBListAlign.Name = "ct_cbx_GBListAlign"
        Me.ct_cbx_GBListAlign.Size = New System.Drawing.Size(160, 97)
        Me.ct_cbx_GBListAlign.TabIndex = 3
        Me.ct_cbx_GBListAlign.TabStop = False
        Me.ct_cbx_GBListAlign.Text = "ListAlignment:"
        '
        'ct_cbx_ListAlignmentRight
        '
        Me.ct_cbx_ListAlignmentRight.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cbx_ListAlignmentRight.Location = New System.Drawing.Point(16, 56)
        Me.ct_cbx_ListAlignmentRight.Name = "ct_cbx_ListAlignmentRight"
        Me.ct_cbx_ListAlignmentRight.Size = New System.Drawing.Size(106, 23)
        Me.ct_cbx_ListAlignmentRight.TabIndex = 5
        Me.ct_cbx_ListAlignmentRight.Text = "Right"
        '
        'ct_cbx_ListAlignmentLeft
        '
        Me.ct_cbx_ListAlignmentLeft.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cbx_ListAlignmentLeft.Location = New System.Drawing.Point(16, 24)
        Me.ct_cbx_ListAlignmentLeft.Name = "ct_cbx_ListAlignmentLeft"
        Me.ct_cbx_ListAlignmentLeft.Size = New System.Drawing.Size(106, 23)
        Me.ct_cbx_ListAlignmentLeft.TabIndex = 4
        Me.ct_cbx_ListAlignmentLeft.Text = "Left"
        '
        'ct_cbx_Editable
        '
        Me.ct_cbx_Editable.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cbx_Editable.Location = New System.Drawing.Point(464, 86)
        Me.ct_cbx_Editable.Name = "ct_cbx_Editable"
        Me.ct_cbx_Editable.Size = New System.Drawing.Size(225, 23)
        Me.ct_cbx_Editable.TabIndex = 18
        Me.ct_cbx_Editable.Text = "Editable"
        '
        'ct_cbx_MaxDrop
        '
        Me.ct_cbx_MaxDrop.Location = New System.Drawing.Point(352, 382)
        Me.ct_cbx_MaxDrop.Name = "ct_cbx_MaxDrop"
        Me.ct_cbx_MaxDrop.Size = New System.Drawing.Size(90, 20)
        Me.ct_cbx_MaxDrop.TabIndex = 11
        '
        'ct_cbx_MaxDropLabel
        '
        Me.ct_cbx_MaxDropLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cbx_MaxDropLabel.Location = New System.Drawing.Point(192, 382)
        Me.ct_cbx_MaxDropLabel.Name = "ct_cbx_MaxDropLabel"
        Me.ct_cbx_MaxDropLabel.Size = New System.Drawing.Size(136, 23)
        Me.ct_cbx_MaxDropLabel.TabIndex = 10
        Me.ct_cbx_MaxDropLabel.Text = "MaxDrop:"
        '
        'ct_cbx_ListWidth
        '
        Me.ct_cbx_ListWidth.Location = New System.Drawing.Point(352, 342)
        Me.ct_cbx_ListWidth.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.ct_cbx_ListWidth.Name = "ct_cbx_ListWidth"
        Me.ct_cbx_ListWidth.Size = New System.Drawing.Size(90, 20)
        Me.ct_cbx_ListWidth.TabIndex = 9
        '
        'ct_cbx_ListWidthLabel
        '
        Me.ct_cbx_ListWidthLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cbx_ListWidthLabel.Location = New System.Drawing.Point(192, 342)
        Me.ct_cbx_ListWidthLabel.Name = "ct_cbx_ListWidthLabel"
        Me.ct_cbx_ListWidthLabel.Size = New System.Drawing.Size(136, 23)
        Me.ct_cbx_ListWidthLabel.TabIndex = 8
        Me.ct_cbx_ListWidthLabel.Text = "ListWidth:"
        '
        'ct_cbx_ListOffset
        '
        Me.ct_cbx_ListOffset.Location = New System.Drawing.Point(352, 310)
        Me.ct_cbx_ListOffset.Name = "ct_cbx_ListOffset"
        Me.ct_cbx_ListOffset.Size = New System.Drawing.Size(90, 20)
        Me.ct_cbx_ListOffset.TabIndex = 7
        '
        'ct_cbx_ListOffsetLabel
        '
        Me.ct_cbx_ListOffsetLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cbx_ListOffsetLabel.Location = New System.Drawing.Point(192, 310)
        Me.ct_cbx_ListOffsetLabel.Name = "ct_cbx_ListOffsetLabel"
        Me.ct_cbx_ListOffsetLabel.Size = New System.Drawing.Size(136, 23)
        Me.ct_cbx_ListOffsetLabel.TabIndex = 6
        Me.ct_cbx_ListOffsetLabel.Text = "ListOffset:"
        '
        'ct_cbx_ItemsLabel
        '
        Me.ct_cbx_ItemsLabel.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_cbx_ItemStringsLabel, Me.ct_cbx_Items})
        Me.ct_cbx_ItemsLabel.Location = New System.Drawing.Point(16, 16)
        Me.ct_cbx_ItemsLabel.Name = "ct_cbx_ItemsLabel"
        Me.ct_cbx_ItemsLabel.Size = New System.Drawing.Size(432, 280)
        Me.ct_cbx_ItemsLabel.TabIndex = 0
        Me.ct_cbx_ItemsLabel.TabStop = False
        Me.ct_cbx_ItemsLabel.Text = "Items"
        '
        'ct_cbx_ItemStringsLabel
        '
        Me.ct_cbx_ItemStringsLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cbx_ItemStringsLabel.Location = New System.Drawing.Point(16, 24)
        Me.ct_cbx_ItemStringsLabel.Name = "ct_cbx_ItemStringsLabel"
        Me.ct_cbx_ItemStringsLabel.Size = New System.Drawing.Size(405, 23)
        Me.ct_cbx_ItemStringsLabel.TabIndex = 1
        Me.ct_cbx_ItemStringsLabel.Text = "Enter the strings for the list (one per line)"
        '
        'ct_cbx_Items
        '
        Me.ct_cbx_Items.AcceptsReturn = True
        Me.ct_cbx_Items.Location = New System.Drawing.Point(16, 50)
        Me.ct_cbx_Items.Multiline = True
        Me.ct_cbx_Items.Name = "ct_cbx_Items"
        Me.ct_cbx_Items.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ct_cbx_Items.Size = New System.Drawing.Size(400, 214)
        Me.ct_cbx_Items.TabIndex = 2
        Me.ct_cbx_Items.Text = ""
        Me.ct_cbx_Items.WordWrap = False
        '
        'ct_cbx_AutoSearch
        '
        Me.ct_cbx_AutoSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_cbx_AutoSearch.ItemHeight = 13
        Me.ct_cbx_AutoSearch.Location = New System.Drawing.Point(600, 54)
        Me.ct_cbx_AutoSearch.Name = "ct_cbx_AutoSearch"
        Me.ct_cbx_AutoSearch.Size = New System.Drawing.Size(148, 21)
        Me.ct_cbx_AutoSearch.TabIndex = 17
        '
        'ct_cbx_AcceptsArrowKeys
        '
        Me.ct_cbx_AcceptsArrowKeys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_cbx_AcceptsArrowKeys.ItemHeight = 13
        Me.ct_cbx_AcceptsArrowKeys.Location = New System.Drawing.Point(600, 24)
        Me.ct_cbx_AcceptsArrowKeys.Name = "ct_cbx_AcceptsArrowKeys"
        Me.ct_cbx_AcceptsArrowKeys.Size = New System.Drawing.Size(148, 21)
        Me.ct_cbx_AcceptsArrowKeys.TabIndex = 15
        '
        'ct_cbx_AutoSearchLabel
        '
        Me.ct_cbx_AutoSearchLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cbx_AutoSearchLabel.Location = New System.Drawing.Point(456, 54)
        Me.ct_cbx_AutoSearchLabel.Name = "ct_cbx_AutoSearchLabel"
        Me.ct_cbx_AutoSearchLabel.Size = New System.Drawing.Size(136, 23)
        Me.ct_cbx_AutoSearchLabel.TabIndex = 16
        Me.ct_cbx_AutoSearchLabel.Text = "AutoSearch:"
        '
        'ct_cbx_ArrowKeysLabel
        '
        Me.ct_cbx_ArrowKeysLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_cbx_ArrowKeysLabel.Location = New System.Drawing.Point(456, 24)
        Me.ct_cbx_ArrowKeysLabel.Name = "ct_cbx_ArrowKeysLabel"
        Me.ct_cbx_ArrowKeysLabel.Size = New System.Drawing.Size(136, 23)
        Me.ct_cbx_ArrowKeysLabel.TabIndex = 14
        Me.ct_cbx_ArrowKeysLabel.Text = "AcceptsArrowKeys:"
        '
        'ct_TabMask
        '
        Me.ct_TabMask.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_msk_KeyWordsLabel, Me.ct_msk_MaskCharacter, Me.ct_msk_MaskCharacterLabel, Me.ct_msk_Mask, Me.ct_msk_MaskLabel, Me.ct_msk_StringTrimming, Me.ct_msk_StringTrimLabel, Me.ct_msk_AcceptsArrowKeys, Me.ct_msk_ArrowKeysLabel, Me.ct_msk_TextOrientation, Me.ct_msk_TextOrientLabel, Me.ct_msk_WordWrap})
        Me.ct_TabMask.Location = New System.Drawing.Point(4, 21)
        Me.ct_TabMask.Name = "ct_TabMask"
        Me.ct_TabMask.Size = New System.Drawing.Size(773, 447)
        Me.ct_TabMask.TabIndex = 8
        Me.ct_TabMask.Text = "Mask"
        Me.ct_TabMask.Visible = False
        '
        'ct_msk_KeyWordsLabel
        '
        Me.ct_msk_KeyWordsLabel.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_msk_Keyword14, Me.ct_msk_Keyword13, Me.ct_msk_Keyword12, Me.ct_msk_Keyword11, Me.ct_msk_Keyword10, Me.ct_msk_Keyword9, Me.ct_msk_Keyword8, Me.ct_msk_Keyword7, Me.ct_msk_Keyword6, Me.ct_msk_Keyword5, Me.ct_msk_Keyword4, Me.ct_msk_Keyword3, Me.ct_msk_Keyword2, Me.ct_msk_Keyword1})
        Me.ct_msk_KeyWordsLabel.Location = New System.Drawing.Point(16, 48)
        Me.ct_msk_KeyWordsLabel.Name = "ct_msk_KeyWordsLabel"
        Me.ct_msk_KeyWordsLabel.Size = New System.Drawing.Size(440, 248)
        Me.ct_msk_KeyWordsLabel.TabIndex = 2
        Me.ct_msk_KeyWordsLabel.TabStop = False
        Me.ct_msk_KeyWordsLabel.Text = "KeyWords Description"
        '
        'ct_msk_Keyword14
        '
        Me.ct_msk_Keyword14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword14.Location = New System.Drawing.Point(224, 216)
        Me.ct_msk_Keyword14.Name = "ct_msk_Keyword14"
        Me.ct_msk_Keyword14.Size = New System.Drawing.Size(205, 23)
        Me.ct_msk_Keyword14.TabIndex = 13
        Me.ct_msk_Keyword14.Text = "Label1"
        '
        'ct_msk_Keyword13
        '
        Me.ct_msk_Keyword13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword13.Location = New System.Drawing.Point(224, 184)
        Me.ct_msk_Keyword13.Name = "ct_msk_Keyword13"
        Me.ct_msk_Keyword13.Size = New System.Drawing.Size(205, 23)
        Me.ct_msk_Keyword13.TabIndex = 12
        Me.ct_msk_Keyword13.Text = "Label1"
        '
        'ct_msk_Keyword12
        '
        Me.ct_msk_Keyword12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword12.Location = New System.Drawing.Point(224, 152)
        Me.ct_msk_Keyword12.Name = "ct_msk_Keyword12"
        Me.ct_msk_Keyword12.Size = New System.Drawing.Size(205, 23)
        Me.ct_msk_Keyword12.TabIndex = 11
        Me.ct_msk_Keyword12.Text = "Label1"
        '
        'ct_msk_Keyword11
        '
        Me.ct_msk_Keyword11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword11.Location = New System.Drawing.Point(224, 120)
        Me.ct_msk_Keyword11.Name = "ct_msk_Keyword11"
        Me.ct_msk_Keyword11.Size = New System.Drawing.Size(205, 23)
        Me.ct_msk_Keyword11.TabIndex = 10
        Me.ct_msk_Keyword11.Text = "Label1"
        '
        'ct_msk_Keyword10
        '
        Me.ct_msk_Keyword10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword10.Location = New System.Drawing.Point(224, 88)
        Me.ct_msk_Keyword10.Name = "ct_msk_Keyword10"
        Me.ct_msk_Keyword10.Size = New System.Drawing.Size(205, 23)
        Me.ct_msk_Keyword10.TabIndex = 9
        Me.ct_msk_Keyword10.Text = "Label1"
        '
        'ct_msk_Keyword9
        '
        Me.ct_msk_Keyword9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword9.Location = New System.Drawing.Point(224, 56)
        Me.ct_msk_Keyword9.Name = "ct_msk_Keyword9"
        Me.ct_msk_Keyword9.Size = New System.Drawing.Size(205, 23)
        Me.ct_msk_Keyword9.TabIndex = 8
        Me.ct_msk_Keyword9.Text = "Label1"
        '
        'ct_msk_Keyword8
        '
        Me.ct_msk_Keyword8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword8.Location = New System.Drawing.Point(224, 24)
        Me.ct_msk_Keyword8.Name = "ct_msk_Keyword8"
        Me.ct_msk_Keyword8.Size = New System.Drawing.Size(205, 23)
        Me.ct_msk_Keyword8.TabIndex = 7
        Me.ct_msk_Keyword8.Text = "Label1"
        '
        'ct_msk_Keyword7
        '
        Me.ct_msk_Keyword7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword7.Location = New System.Drawing.Point(11, 215)
        Me.ct_msk_Keyword7.Name = "ct_msk_Keyword7"
        Me.ct_msk_Keyword7.Size = New System.Drawing.Size(197, 23)
        Me.ct_msk_Keyword7.TabIndex = 6
        Me.ct_msk_Keyword7.Text = "Label1"
        '
        'ct_msk_Keyword6
        '
        Me.ct_msk_Keyword6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword6.Location = New System.Drawing.Point(11, 183)
        Me.ct_msk_Keyword6.Name = "ct_msk_Keyword6"
        Me.ct_msk_Keyword6.Size = New System.Drawing.Size(197, 23)
        Me.ct_msk_Keyword6.TabIndex = 5
        Me.ct_msk_Keyword6.Text = "Label1"
        '
        'ct_msk_Keyword5
        '
        Me.ct_msk_Keyword5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword5.Location = New System.Drawing.Point(11, 150)
        Me.ct_msk_Keyword5.Name = "ct_msk_Keyword5"
        Me.ct_msk_Keyword5.Size = New System.Drawing.Size(197, 23)
        Me.ct_msk_Keyword5.TabIndex = 4
        Me.ct_msk_Keyword5.Text = "Label1"
        '
        'ct_msk_Keyword4
        '
        Me.ct_msk_Keyword4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword4.Location = New System.Drawing.Point(11, 118)
        Me.ct_msk_Keyword4.Name = "ct_msk_Keyword4"
        Me.ct_msk_Keyword4.Size = New System.Drawing.Size(197, 23)
        Me.ct_msk_Keyword4.TabIndex = 3
        Me.ct_msk_Keyword4.Text = "Label1"
        '
        'ct_msk_Keyword3
        '
        Me.ct_msk_Keyword3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword3.Location = New System.Drawing.Point(11, 84)
        Me.ct_msk_Keyword3.Name = "ct_msk_Keyword3"
        Me.ct_msk_Keyword3.Size = New System.Drawing.Size(197, 23)
        Me.ct_msk_Keyword3.TabIndex = 2
        Me.ct_msk_Keyword3.Text = "Label1"
        '
        'ct_msk_Keyword2
        '
        Me.ct_msk_Keyword2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword2.Location = New System.Drawing.Point(11, 51)
        Me.ct_msk_Keyword2.Name = "ct_msk_Keyword2"
        Me.ct_msk_Keyword2.Size = New System.Drawing.Size(197, 23)
        Me.ct_msk_Keyword2.TabIndex = 1
        Me.ct_msk_Keyword2.Text = "Label1"
        '
        'ct_msk_Keyword1
        '
        Me.ct_msk_Keyword1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_Keyword1.Location = New System.Drawing.Point(11, 22)
        Me.ct_msk_Keyword1.Name = "ct_msk_Keyword1"
        Me.ct_msk_Keyword1.Size = New System.Drawing.Size(197, 23)
        Me.ct_msk_Keyword1.TabIndex = 0
        Me.ct_msk_Keyword1.Text = "Label1"
        '
        'ct_msk_MaskCharacter
        '
        Me.ct_msk_MaskCharacter.Location = New System.Drawing.Point(184, 305)
        Me.ct_msk_MaskCharacter.Name = "ct_msk_MaskCharacter"
        Me.ct_msk_MaskCharacter.Size = New System.Drawing.Size(70, 20)
        Me.ct_msk_MaskCharacter.TabIndex = 4
        Me.ct_msk_MaskCharacter.Text = ""
        '
        'ct_msk_MaskCharacterLabel
        '
        Me.ct_msk_MaskCharacterLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_MaskCharacterLabel.Location = New System.Drawing.Point(16, 305)
        Me.ct_msk_MaskCharacterLabel.Name = "ct_msk_MaskCharacterLabel"
        Me.ct_msk_MaskCharacterLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_msk_MaskCharacterLabel.TabIndex = 3
        Me.ct_msk_MaskCharacterLabel.Text = "MaskCharacter:"
        '
        'ct_msk_Mask
        '
        Me.ct_msk_Mask.Location = New System.Drawing.Point(126, 16)
        Me.ct_msk_Mask.Name = "ct_msk_Mask"
        Me.ct_msk_Mask.Size = New System.Drawing.Size(250, 20)
        Me.ct_msk_Mask.TabIndex = 1
        Me.ct_msk_Mask.Text = ""
        '
        'ct_msk_MaskLabel
        '
        Me.ct_msk_MaskLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_MaskLabel.Location = New System.Drawing.Point(16, 16)
        Me.ct_msk_MaskLabel.Name = "ct_msk_MaskLabel"
        Me.ct_msk_MaskLabel.Size = New System.Drawing.Size(105, 23)
        Me.ct_msk_MaskLabel.TabIndex = 0
        Me.ct_msk_MaskLabel.Text = "Mask:"
        '
        'ct_msk_StringTrimming
        '
        Me.ct_msk_StringTrimming.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_msk_StringTrimming.ItemHeight = 13
        Me.ct_msk_StringTrimming.Location = New System.Drawing.Point(600, 48)
        Me.ct_msk_StringTrimming.Name = "ct_msk_StringTrimming"
        Me.ct_msk_StringTrimming.Size = New System.Drawing.Size(152, 21)
        Me.ct_msk_StringTrimming.TabIndex = 11
        '
        'ct_msk_StringTrimLabel
        '
        Me.ct_msk_StringTrimLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_StringTrimLabel.Location = New System.Drawing.Point(464, 47)
        Me.ct_msk_StringTrimLabel.Name = "ct_msk_StringTrimLabel"
        Me.ct_msk_StringTrimLabel.Size = New System.Drawing.Size(136, 23)
        Me.ct_msk_StringTrimLabel.TabIndex = 10
        Me.ct_msk_StringTrimLabel.Text = "StringTrimming:"
        '
        'ct_msk_AcceptsArrowKeys
        '
        Me.ct_msk_AcceptsArrowKeys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_msk_AcceptsArrowKeys.ItemHeight = 13
        Me.ct_msk_AcceptsArrowKeys.Location = New System.Drawing.Point(600, 16)
        Me.ct_msk_AcceptsArrowKeys.Name = "ct_msk_AcceptsArrowKeys"
        Me.ct_msk_AcceptsArrowKeys.Size = New System.Drawing.Size(152, 21)
        Me.ct_msk_AcceptsArrowKeys.TabIndex = 9
        '
        'ct_msk_ArrowKeysLabel
        '
        Me.ct_msk_ArrowKeysLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_ArrowKeysLabel.Location = New System.Drawing.Point(464, 16)
        Me.ct_msk_ArrowKeysLabel.Name = "ct_msk_ArrowKeysLabel"
        Me.ct_msk_ArrowKeysLabel.Size = New System.Drawing.Size(136, 23)
        Me.ct_msk_ArrowKeysLabel.TabIndex = 8
        Me.ct_msk_ArrowKeysLabel.Text = "AcceptsArrowKeys:"
        '
        'ct_msk_TextOrientation
        '
        Me.ct_msk_TextOrientation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_msk_TextOrientation.ItemHeight = 13
        Me.ct_msk_TextOrientation.Location = New System.Drawing.Point(184, 336)
        Me.ct_msk_TextOrientation.Name = "ct_msk_TextOrientation"
        Me.ct_msk_TextOrientation.Size = New System.Drawing.Size(239, 21)
        Me.ct_msk_TextOrientation.TabIndex = 6
        '
        'ct_msk_TextOrientLabel
        '
        Me.ct_msk_TextOrientLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_TextOrientLabel.Location = New System.Drawing.Point(16, 336)
        Me.ct_msk_TextOrientLabel.Name = "ct_msk_TextOrientLabel"
        Me.ct_msk_TextOrientLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_msk_TextOrientLabel.TabIndex = 5
        Me.ct_msk_TextOrientLabel.Text = "TextOrientation:"
        '
        'ct_msk_WordWrap
        '
        Me.ct_msk_WordWrap.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_msk_WordWrap.Location = New System.Drawing.Point(19, 362)
        Me.ct_msk_WordWrap.Name = "ct_msk_WordWrap"
        Me.ct_msk_WordWrap.Size = New System.Drawing.Size(164, 23)
        Me.ct_msk_WordWrap.TabIndex = 7
        Me.ct_msk_WordWrap.Text = "WordWrap"
        '
        'ct_TabImage
        '
        Me.ct_TabImage.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_img_Style, Me.ct_img_StyleLabel, Me.ct_img_AlignVertical, Me.ct_img_AlignVertLabel, Me.ct_img_AlignHorizontal, Me.ct_img_AlignHorzLabel, Me.ct_img_TransparencyColorSelect, Me.ct_img_TransparencyColor, Me.ct_img_TransparencyColorLabel, Me.ct_img_ImageSelect, Me.ct_img_Image, Me.ct_img_ImageLabel})
        Me.ct_TabImage.Location = New System.Drawing.Point(4, 21)
        Me.ct_TabImage.Name = "ct_TabImage"
        Me.ct_TabImage.Size = New System.Drawing.Size(773, 447)
        Me.ct_TabImage.TabIndex = 14
        Me.ct_TabImage.Text = "Image"
        Me.ct_TabImage.Visible = False
        '
        'ct_img_Style
        '
        Me.ct_img_Style.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_img_Style.ItemHeight = 13
        Me.ct_img_Style.Location = New System.Drawing.Point(184, 416)
        Me.ct_img_Style.Name = "ct_img_Style"
        Me.ct_img_Style.Size = New System.Drawing.Size(239, 21)
        Me.ct_img_Style.TabIndex = 51
        '
        'ct_img_StyleLabel
        '
        Me.ct_img_StyleLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_img_StyleLabel.Location = New System.Drawing.Point(16, 416)
        Me.ct_img_StyleLabel.Name = "ct_img_StyleLabel"
        Me.ct_img_StyleLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_img_StyleLabel.TabIndex = 50
        Me.ct_img_StyleLabel.Text = "Style:"
        '
        'ct_img_AlignVertical
        '
        Me.ct_img_AlignVertical.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_img_AlignVertical.ItemHeight = 13
        Me.ct_img_AlignVertical.Location = New System.Drawing.Point(184, 384)
        Me.ct_img_AlignVertical.Name = "ct_img_AlignVertical"
        Me.ct_img_AlignVertical.Size = New System.Drawing.Size(239, 21)
        Me.ct_img_AlignVertical.TabIndex = 49
        '
        'ct_img_AlignVertLabel
        '
        Me.ct_img_AlignVertLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_img_AlignVertLabel.Location = New System.Drawing.Point(16, 384)
        Me.ct_img_AlignVertLabel.Name = "ct_img_AlignVertLabel"
        Me.ct_img_AlignVertLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_img_AlignVertLabel.TabIndex = 48
        Me.ct_img_AlignVertLabel.Text = "AlignVert:"
        '
        'ct_img_AlignHorizontal
        '
        Me.ct_img_AlignHorizontal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_img_AlignHorizontal.ItemHeight = 13
        Me.ct_img_AlignHorizontal.Location = New System.Drawing.Point(184, 352)
        Me.ct_img_AlignHorizontal.Name = "ct_img_AlignHorizontal"
        Me.ct_img_AlignHorizontal.Size = New System.Drawing.Size(239, 21)
        Me.ct_img_AlignHorizontal.TabIndex = 47
        '
        'ct_img_AlignHorzLabel
        '
        Me.ct_img_AlignHorzLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_img_AlignHorzLabel.Location = New System.Drawing.Point(16, 352)
        Me.ct_img_AlignHorzLabel.Name = "ct_img_AlignHorzLabel"
        Me.ct_img_AlignHorzLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_img_AlignHorzLabel.TabIndex = 46
        Me.ct_img_AlignHorzLabel.Text = "AlignHorz:"
        '
        'ct_img_TransparencyColorSelect
        '
        Me.ct_img_TransparencyColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_img_TransparencyColorSelect.Location = New System.Drawing.Point(535, 45)
        Me.ct_img_TransparencyColorSelect.Name = "ct_img_TransparencyColorSelect"
        Me.ct_img_TransparencyColorSelect.Size = New System.Drawing.Size(38, 39)
        Me.ct_img_TransparencyColorSelect.TabIndex = 45
        Me.ct_img_TransparencyColorSelect.Text = "..."
        '
        'ct_img_TransparencyColor
        '
        Me.ct_img_TransparencyColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_img_TransparencyColor.ContextMenu = Me.ct_contextMenu
        Me.ct_img_TransparencyColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_img_TransparencyColor.Location = New System.Drawing.Point(400, 45)
        Me.ct_img_TransparencyColor.Name = "ct_img_TransparencyColor"
        Me.ct_img_TransparencyColor.Size = New System.Drawing.Size(134, 128)
        Me.ct_img_TransparencyColor.TabIndex = 44
        Me.ct_img_TransparencyColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ct_img_TransparencyColorLabel
        '
        Me.ct_img_TransparencyColorLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_img_TransparencyColorLabel.Location = New System.Drawing.Point(400, 16)
        Me.ct_img_TransparencyColorLabel.Name = "ct_img_TransparencyColorLabel"
        Me.ct_img_TransparencyColorLabel.Size = New System.Drawing.Size(148, 23)
        Me.ct_img_TransparencyColorLabel.TabIndex = 43
        Me.ct_img_TransparencyColorLabel.Text = "Transparency:"
        '
        'ct_img_ImageSelect
        '
        Me.ct_img_ImageSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_img_ImageSelect.Location = New System.Drawing.Point(333, 45)
        Me.ct_img_ImageSelect.Name = "ct_img_ImageSelect"
        Me.ct_img_ImageSelect.Size = New System.Drawing.Size(36, 39)
        Me.ct_img_ImageSelect.TabIndex = 42
        Me.ct_img_ImageSelect.Text = "..."
        '
        'ct_img_Image
        '
        Me.ct_img_Image.BackColor = System.Drawing.Color.White
        Me.ct_img_Image.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_img_Image.ContextMenu = Me.ct_contextMenu
        Me.ct_img_Image.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_img_Image.Location = New System.Drawing.Point(16, 45)
        Me.ct_img_Image.Name = "ct_img_Image"
        Me.ct_img_Image.Size = New System.Drawing.Size(315, 299)
        Me.ct_img_Image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ct_img_Image.TabIndex = 41
        Me.ct_img_Image.TabStop = False
        '
        'ct_img_ImageLabel
        '
        Me.ct_img_ImageLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_img_ImageLabel.Location = New System.Drawing.Point(16, 16)
        Me.ct_img_ImageLabel.Name = "ct_img_ImageLabel"
        Me.ct_img_ImageLabel.Size = New System.Drawing.Size(105, 23)
        Me.ct_img_ImageLabel.TabIndex = 40
        Me.ct_img_ImageLabel.Text = "Image:"
        '
        'ct_TabLink
        '
        Me.ct_TabLink.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_hlk_VisitedColorSelect, Me.ct_hlk_VisitedColor, Me.ct_hlk_VisitedColorLabel, Me.ct_hlk_LinkColorSelect, Me.ct_hlk_LinkColor, Me.ct_hlk_LinkColorLabel, Me.ct_hlk_GBLinkArea, Me.ct_hlk_Link, Me.ct_hlk_LinkLabel, Me.ct_hlk_Text, Me.ct_hlk_TextLabel})
        Me.ct_TabLink.Location = New System.Drawing.Point(4, 21)
        Me.ct_TabLink.Name = "ct_TabLink"
        Me.ct_TabLink.Size = New System.Drawing.Size(773, 447)
        Me.ct_TabLink.TabIndex = 6
        Me.ct_TabLink.Text = "HyperLink"
        Me.ct_TabLink.Visible = False
        '
        'ct_hlk_VisitedColorSelect
        '
        Me.ct_hlk_VisitedColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_hlk_VisitedColorSelect.Location = New System.Drawing.Point(297, 280)
        Me.ct_hlk_VisitedColorSelect.Name = "ct_hlk_VisitedColorSelect"
        Me.ct_hlk_VisitedColorSelect.Size = New System.Drawing.Size(37, 38)
        Me.ct_hlk_VisitedColorSelect.TabIndex = 28
        Me.ct_hlk_VisitedColorSelect.Text = "..."
        '
        'ct_hlk_VisitedColor
        '
        Me.ct_hlk_VisitedColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_hlk_VisitedColor.ContextMenu = Me.ct_contextMenu
        Me.ct_hlk_VisitedColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_hlk_VisitedColor.Location = New System.Drawing.Point(152, 280)
        Me.ct_hlk_VisitedColor.Name = "ct_hlk_VisitedColor"
        Me.ct_hlk_VisitedColor.Size = New System.Drawing.Size(144, 40)
        Me.ct_hlk_VisitedColor.TabIndex = 27
        Me.ct_hlk_VisitedColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ct_hlk_VisitedColorLabel
        '
        Me.ct_hlk_VisitedColorLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_hlk_VisitedColorLabel.Location = New System.Drawing.Point(16, 280)
        Me.ct_hlk_VisitedColorLabel.Name = "ct_hlk_VisitedColorLabel"
        Me.ct_hlk_VisitedColorLabel.Size = New System.Drawing.Size(134, 23)
        Me.ct_hlk_VisitedColorLabel.TabIndex = 26
        Me.ct_hlk_VisitedColorLabel.Text = "VisitedColor:"
        '
        'ct_hlk_LinkColorSelect
        '
        Me.ct_hlk_LinkColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_hlk_LinkColorSelect.Location = New System.Drawing.Point(297, 208)
        Me.ct_hlk_LinkColorSelect.Name = "ct_hlk_LinkColorSelect"
        Me.ct_hlk_LinkColorSelect.Size = New System.Drawing.Size(37, 42)
        Me.ct_hlk_LinkColorSelect.TabIndex = 25
        Me.ct_hlk_LinkColorSelect.Text = "..."
        '
        'ct_hlk_LinkColor
        '
        Me.ct_hlk_LinkColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_hlk_LinkColor.ContextMenu = Me.ct_contextMenu
        Me.ct_hlk_LinkColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_hlk_LinkColor.Location = New System.Drawing.Point(152, 208)
        Me.ct_hlk_LinkColor.Name = "ct_hlk_LinkColor"
        Me.ct_hlk_LinkColor.Size = New System.Drawing.Size(144, 40)
        Me.ct_hlk_LinkColor.TabIndex = 24
        Me.ct_hlk_LinkColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ct_hlk_LinkColorLabel
        '
        Me.ct_hlk_LinkColorLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_hlk_LinkColorLabel.Location = New System.Drawing.Point(16, 208)
        Me.ct_hlk_LinkColorLabel.Name = "ct_hlk_LinkColorLabel"
        Me.ct_hlk_LinkColorLabel.Size = New System.Drawing.Size(134, 23)
        Me.ct_hlk_LinkColorLabel.TabIndex = 23
        Me.ct_hlk_LinkColorLabel.Text = "LinkColor:"
        '
        'ct_hlk_GBLinkArea
        '
        Me.ct_hlk_GBLinkArea.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_hlk_LinkAreaLength, Me.ct_hlk_LinkAreaLengthLabel, Me.ct_hlk_LinkAreaStartPosition, Me.ct_hlk_LinkAreaStartPosLabel})
        Me.ct_hlk_GBLinkArea.Location = New System.Drawing.Point(16, 96)
        Me.ct_hlk_GBLinkArea.Name = "ct_hlk_GBLinkArea"
        Me.ct_hlk_GBLinkArea.Size = New System.Drawing.Size(300, 96)
        Me.ct_hlk_GBLinkArea.TabIndex = 10
        Me.ct_hlk_GBLinkArea.TabStop = False
        Me.ct_hlk_GBLinkArea.Text = "LinkArea"
        '
        'ct_hlk_LinkAreaLength
        '
        Me.ct_hlk_LinkAreaLength.Location = New System.Drawing.Point(184, 56)
        Me.ct_hlk_LinkAreaLength.Name = "ct_hlk_LinkAreaLength"
        Me.ct_hlk_LinkAreaLength.Size = New System.Drawing.Size(74, 20)
        Me.ct_hlk_LinkAreaLength.TabIndex = 9
        '
        'ct_hlk_LinkAreaLengthLabel
        '
        Me.ct_hlk_LinkAreaLengthLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_hlk_LinkAreaLengthLabel.Location = New System.Drawing.Point(16, 56)
        Me.ct_hlk_LinkAreaLengthLabel.Name = "ct_hlk_LinkAreaLengthLabel"
        Me.ct_hlk_LinkAreaLengthLabel.Size = New System.Drawing.Size(165, 23)
        Me.ct_hlk_LinkAreaLengthLabel.TabIndex = 8
        Me.ct_hlk_LinkAreaLengthLabel.Text = "Length:"
        '
        'ct_hlk_LinkAreaStartPosition
        '
        Me.ct_hlk_LinkAreaStartPosition.Location = New System.Drawing.Point(184, 24)
        Me.ct_hlk_LinkAreaStartPosition.Name = "ct_hlk_LinkAreaStartPosition"
        Me.ct_hlk_LinkAreaStartPosition.Size = New System.Drawing.Size(74, 20)
        Me.ct_hlk_LinkAreaStartPosition.TabIndex = 7
        '
        'ct_hlk_LinkAreaStartPosLabel
        '
        Me.ct_hlk_LinkAreaStartPosLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_hlk_LinkAreaStartPosLabel.Location = New System.Drawing.Point(16, 24)
        Me.ct_hlk_LinkAreaStartPosLabel.Name = "ct_hlk_LinkAreaStartPosLabel"
        Me.ct_hlk_LinkAreaStartPosLabel.Size = New System.Drawing.Size(165, 23)
        Me.ct_hlk_LinkAreaStartPosLabel.TabIndex = 6
        Me.ct_hlk_LinkAreaStartPosLabel.Text = "StartPosition:"
        '
        'ct_hlk_Link
        '
        Me.ct_hlk_Link.Location = New System.Drawing.Point(120, 56)
        Me.ct_hlk_Link.Name = "ct_hlk_Link"
    End Sub

#End Region

End Class
