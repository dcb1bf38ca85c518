Imports FarPoint.Win.Spread
Imports FarPoint.CalcEngine

Partial Public Class CellTypeDlg
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        '
        'ct_hlk_Link
        '
        Me.ct_hlk_Link.Size = New System.Drawing.Size(416, 20)
        Me.ct_hlk_Link.TabIndex = 9
        Me.ct_hlk_Link.Text = ""
        '
        'ct_hlk_LinkLabel
        '
        Me.ct_hlk_LinkLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_hlk_LinkLabel.Location = New System.Drawing.Point(16, 56)
        Me.ct_hlk_LinkLabel.Name = "ct_hlk_LinkLabel"
        Me.ct_hlk_LinkLabel.Size = New System.Drawing.Size(105, 23)
        Me.ct_hlk_LinkLabel.TabIndex = 8
        Me.ct_hlk_LinkLabel.Text = "Link:"
        '
        'ct_hlk_Text
        '
        Me.ct_hlk_Text.Location = New System.Drawing.Point(120, 16)
        Me.ct_hlk_Text.Name = "ct_hlk_Text"
        Me.ct_hlk_Text.Size = New System.Drawing.Size(250, 20)
        Me.ct_hlk_Text.TabIndex = 7
        Me.ct_hlk_Text.Text = ""
        '
        'ct_hlk_TextLabel
        '
        Me.ct_hlk_TextLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_hlk_TextLabel.Location = New System.Drawing.Point(16, 16)
        Me.ct_hlk_TextLabel.Name = "ct_hlk_TextLabel"
        Me.ct_hlk_TextLabel.Size = New System.Drawing.Size(105, 23)
        Me.ct_hlk_TextLabel.TabIndex = 6
        Me.ct_hlk_TextLabel.Text = "Text:"
        '
        'ct_TabSlider
        '
        Me.ct_TabSlider.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_sld_Value, Me.ct_sld_ValueLabel, Me.ct_sld_GBPictures, Me.ct_sld_TrackColorSelect, Me.ct_sld_TrackColor, Me.ct_sld_TrackColorLabel, Me.ct_sld_KnobColorSelect, Me.ct_sld_KnobColor, Me.ct_sld_KnobColorLabel, Me.ct_sld_TickSpacing, Me.ct_sld_TickSpacingLabel, Me.ct_sld_TrackWidth, Me.ct_sld_TrackWidthLabel, Me.ct_sld_KnobWidth, Me.ct_sld_KnobWidthLabel, Me.ct_sld_ChangeOnFocus, Me.ct_sld_GBOrientation, Me.ct_sld_MinimumValue, Me.ct_sld_MinimumValueLabel, Me.ct_sld_MaximumValue, Me.ct_sld_MaximumValueLabel})
        Me.ct_TabSlider.Location = New System.Drawing.Point(4, 21)
        Me.ct_TabSlider.Name = "ct_TabSlider"
        Me.ct_TabSlider.Size = New System.Drawing.Size(773, 447)
        Me.ct_TabSlider.TabIndex = 13
        Me.ct_TabSlider.Text = "Slider"
        Me.ct_TabSlider.Visible = False
        '
        'ct_sld_Value
        '
        Me.ct_sld_Value.Location = New System.Drawing.Point(184, 74)
        Me.ct_sld_Value.Name = "ct_sld_Value"
        Me.ct_sld_Value.Size = New System.Drawing.Size(152, 20)
        Me.ct_sld_Value.TabIndex = 5
        '
        'ct_sld_ValueLabel
        '
        Me.ct_sld_ValueLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_ValueLabel.Location = New System.Drawing.Point(16, 74)
        Me.ct_sld_ValueLabel.Name = "ct_sld_ValueLabel"
        Me.ct_sld_ValueLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_sld_ValueLabel.TabIndex = 4
        Me.ct_sld_ValueLabel.Text = "Value:"
        '
        'ct_sld_GBPictures
        '
        Me.ct_sld_GBPictures.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl3})
        Me.ct_sld_GBPictures.Location = New System.Drawing.Point(344, 120)
        Me.ct_sld_GBPictures.Name = "ct_sld_GBPictures"
        Me.ct_sld_GBPictures.Size = New System.Drawing.Size(376, 320)
        Me.ct_sld_GBPictures.TabIndex = 21
        Me.ct_sld_GBPictures.TabStop = False
        Me.ct_sld_GBPictures.Text = "Pictures"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_TabKnob, Me.ct_TabTrack})
        Me.TabControl3.Location = New System.Drawing.Point(8, 24)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(355, 279)
        Me.TabControl3.TabIndex = 22
        '
        'ct_TabKnob
        '
        Me.ct_TabKnob.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_sld_KnobStyle, Me.ct_sld_KnobStyleLabel, Me.ct_sld_KnobAlignVert, Me.ct_sld_KnobAlignVertLabel, Me.ct_sld_KnobAlignHorz, Me.ct_sld_KnobAlignHorzLabel, Me.ct_sld_KnobTransparencyColorSelect, Me.ct_sld_KnobTransparencyColor, Me.ct_sld_KnobTransparencyColorLabel, Me.ct_sld_KnobImageSelect, Me.ct_sld_KnobImage, Me.ct_sld_KnobImageLabel})
        Me.ct_TabKnob.Location = New System.Drawing.Point(4, 22)
        Me.ct_TabKnob.Name = "ct_TabKnob"
        Me.ct_TabKnob.Size = New System.Drawing.Size(347, 253)
        Me.ct_TabKnob.TabIndex = 0
        Me.ct_TabKnob.Text = "Knob"
        '
        'ct_sld_KnobStyle
        '
        Me.ct_sld_KnobStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_sld_KnobStyle.ItemHeight = 13
        Me.ct_sld_KnobStyle.Location = New System.Drawing.Point(152, 208)
        Me.ct_sld_KnobStyle.Name = "ct_sld_KnobStyle"
        Me.ct_sld_KnobStyle.Size = New System.Drawing.Size(184, 21)
        Me.ct_sld_KnobStyle.TabIndex = 32
        '
        'ct_sld_KnobStyleLabel
        '
        Me.ct_sld_KnobStyleLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobStyleLabel.Location = New System.Drawing.Point(16, 207)
        Me.ct_sld_KnobStyleLabel.Name = "ct_sld_KnobStyleLabel"
        Me.ct_sld_KnobStyleLabel.Size = New System.Drawing.Size(128, 23)
        Me.ct_sld_KnobStyleLabel.TabIndex = 31
        Me.ct_sld_KnobStyleLabel.Text = "Style:"
        '
        'ct_sld_KnobAlignVert
        '
        Me.ct_sld_KnobAlignVert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_sld_KnobAlignVert.ItemHeight = 13
        Me.ct_sld_KnobAlignVert.Location = New System.Drawing.Point(152, 176)
        Me.ct_sld_KnobAlignVert.Name = "ct_sld_KnobAlignVert"
        Me.ct_sld_KnobAlignVert.Size = New System.Drawing.Size(184, 21)
        Me.ct_sld_KnobAlignVert.TabIndex = 30
        '
        'ct_sld_KnobAlignVertLabel
        '
        Me.ct_sld_KnobAlignVertLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobAlignVertLabel.Location = New System.Drawing.Point(16, 175)
        Me.ct_sld_KnobAlignVertLabel.Name = "ct_sld_KnobAlignVertLabel"
        Me.ct_sld_KnobAlignVertLabel.Size = New System.Drawing.Size(128, 23)
        Me.ct_sld_KnobAlignVertLabel.TabIndex = 29
        Me.ct_sld_KnobAlignVertLabel.Text = "AlignVert:"
        '
        'ct_sld_KnobAlignHorz
        '
        Me.ct_sld_KnobAlignHorz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_sld_KnobAlignHorz.ItemHeight = 13
        Me.ct_sld_KnobAlignHorz.Location = New System.Drawing.Point(152, 145)
        Me.ct_sld_KnobAlignHorz.Name = "ct_sld_KnobAlignHorz"
        Me.ct_sld_KnobAlignHorz.Size = New System.Drawing.Size(184, 21)
        Me.ct_sld_KnobAlignHorz.TabIndex = 28
        '
        'ct_sld_KnobAlignHorzLabel
        '
        Me.ct_sld_KnobAlignHorzLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobAlignHorzLabel.Location = New System.Drawing.Point(16, 144)
        Me.ct_sld_KnobAlignHorzLabel.Name = "ct_sld_KnobAlignHorzLabel"
        Me.ct_sld_KnobAlignHorzLabel.Size = New System.Drawing.Size(128, 23)
        Me.ct_sld_KnobAlignHorzLabel.TabIndex = 27
        Me.ct_sld_KnobAlignHorzLabel.Text = "AlignHorz:"
        '
        'ct_sld_KnobTransparencyColorSelect
        '
        Me.ct_sld_KnobTransparencyColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobTransparencyColorSelect.Location = New System.Drawing.Point(238, 40)
        Me.ct_sld_KnobTransparencyColorSelect.Name = "ct_sld_KnobTransparencyColorSelect"
        Me.ct_sld_KnobTransparencyColorSelect.Size = New System.Drawing.Size(37, 39)
        Me.ct_sld_KnobTransparencyColorSelect.TabIndex = 26
        Me.ct_sld_KnobTransparencyColorSelect.Text = "..."
        '
        'ct_sld_KnobTransparencyColor
        '
        Me.ct_sld_KnobTransparencyColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_sld_KnobTransparencyColor.ContextMenu = Me.ct_contextMenu
        Me.ct_sld_KnobTransparencyColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobTransparencyColor.Location = New System.Drawing.Point(176, 40)
        Me.ct_sld_KnobTransparencyColor.Name = "ct_sld_KnobTransparencyColor"
        Me.ct_sld_KnobTransparencyColor.Size = New System.Drawing.Size(60, 64)
        Me.ct_sld_KnobTransparencyColor.TabIndex = 24
        Me.ct_sld_KnobTransparencyColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ct_sld_KnobTransparencyColorLabel
        '
        Me.ct_sld_KnobTransparencyColorLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobTransparencyColorLabel.Location = New System.Drawing.Point(176, 8)
        Me.ct_sld_KnobTransparencyColorLabel.Name = "ct_sld_KnobTransparencyColorLabel"
        Me.ct_sld_KnobTransparencyColorLabel.Size = New System.Drawing.Size(151, 23)
        Me.ct_sld_KnobTransparencyColorLabel.TabIndex = 25
        Me.ct_sld_KnobTransparencyColorLabel.Text = "Transparency:"
        '
        'ct_sld_KnobImageSelect
        '
        Me.ct_sld_KnobImageSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobImageSelect.Location = New System.Drawing.Point(110, 40)
        Me.ct_sld_KnobImageSelect.Name = "ct_sld_KnobImageSelect"
        Me.ct_sld_KnobImageSelect.Size = New System.Drawing.Size(40, 39)
        Me.ct_sld_KnobImageSelect.TabIndex = 24
        Me.ct_sld_KnobImageSelect.Text = "..."
        '
        'ct_sld_KnobImage
        '
        Me.ct_sld_KnobImage.BackColor = System.Drawing.Color.White
        Me.ct_sld_KnobImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_sld_KnobImage.ContextMenu = Me.ct_contextMenu
        Me.ct_sld_KnobImage.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobImage.Location = New System.Drawing.Point(16, 40)
        Me.ct_sld_KnobImage.Name = "ct_sld_KnobImage"
        Me.ct_sld_KnobImage.Size = New System.Drawing.Size(92, 93)
        Me.ct_sld_KnobImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ct_sld_KnobImage.TabIndex = 21
        Me.ct_sld_KnobImage.TabStop = False
        '
        'ct_sld_KnobImageLabel
        '
        Me.ct_sld_KnobImageLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobImageLabel.Location = New System.Drawing.Point(16, 8)
        Me.ct_sld_KnobImageLabel.Name = "ct_sld_KnobImageLabel"
        Me.ct_sld_KnobImageLabel.Size = New System.Drawing.Size(106, 23)
        Me.ct_sld_KnobImageLabel.TabIndex = 23
        Me.ct_sld_KnobImageLabel.Text = "Image:"
        '
        'ct_TabTrack
        '
        Me.ct_TabTrack.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_sld_TrackStyle, Me.ct_sld_TrackStyleLabel, Me.ct_sld_TrackAlignVert, Me.ct_sld_TrackAlignVertLabel, Me.ct_sld_TrackAlignHorz, Me.ct_sld_TrackAlignHorzLabel, Me.ct_sld_TrackTransparencyColorSelect, Me.ct_sld_TrackTransparencyColor, Me.ct_sld_TrackTransparencyColorLabel, Me.ct_sld_TrackImageSelect, Me.ct_sld_TrackImage, Me.ct_sld_TrackImageLabel})
        Me.ct_TabTrack.Location = New System.Drawing.Point(4, 22)
        Me.ct_TabTrack.Name = "ct_TabTrack"
        Me.ct_TabTrack.Size = New System.Drawing.Size(347, 253)
        Me.ct_TabTrack.TabIndex = 1
        Me.ct_TabTrack.Text = "Track"
        Me.ct_TabTrack.Visible = False
        '
        'ct_sld_TrackStyle
        '
        Me.ct_sld_TrackStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_sld_TrackStyle.ItemHeight = 13
        Me.ct_sld_TrackStyle.Location = New System.Drawing.Point(152, 208)
        Me.ct_sld_TrackStyle.Name = "ct_sld_TrackStyle"
        Me.ct_sld_TrackStyle.Size = New System.Drawing.Size(184, 21)
        Me.ct_sld_TrackStyle.TabIndex = 42
        '
        'ct_sld_TrackStyleLabel
        '
        Me.ct_sld_TrackStyleLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackStyleLabel.Location = New System.Drawing.Point(16, 207)
        Me.ct_sld_TrackStyleLabel.Name = "ct_sld_TrackStyleLabel"
        Me.ct_sld_TrackStyleLabel.Size = New System.Drawing.Size(128, 23)
        Me.ct_sld_TrackStyleLabel.TabIndex = 41
        Me.ct_sld_TrackStyleLabel.Text = "Style:"
        '
        'ct_sld_TrackAlignVert
        '
        Me.ct_sld_TrackAlignVert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_sld_TrackAlignVert.ItemHeight = 13
        Me.ct_sld_TrackAlignVert.Location = New System.Drawing.Point(152, 176)
        Me.ct_sld_TrackAlignVert.Name = "ct_sld_TrackAlignVert"
        Me.ct_sld_TrackAlignVert.Size = New System.Drawing.Size(184, 21)
        Me.ct_sld_TrackAlignVert.TabIndex = 40
        '
        'ct_sld_TrackAlignVertLabel
        '
        Me.ct_sld_TrackAlignVertLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackAlignVertLabel.Location = New System.Drawing.Point(16, 175)
        Me.ct_sld_TrackAlignVertLabel.Name = "ct_sld_TrackAlignVertLabel"
        Me.ct_sld_TrackAlignVertLabel.Size = New System.Drawing.Size(128, 23)
        Me.ct_sld_TrackAlignVertLabel.TabIndex = 39
        Me.ct_sld_TrackAlignVertLabel.Text = "AlignVert:"
        '
        'ct_sld_TrackAlignHorz
        '
        Me.ct_sld_TrackAlignHorz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ct_sld_TrackAlignHorz.ItemHeight = 13
        Me.ct_sld_TrackAlignHorz.Location = New System.Drawing.Point(152, 145)
        Me.ct_sld_TrackAlignHorz.Name = "ct_sld_TrackAlignHorz"
        Me.ct_sld_TrackAlignHorz.Size = New System.Drawing.Size(184, 21)
        Me.ct_sld_TrackAlignHorz.TabIndex = 38
        '
        'ct_sld_TrackAlignHorzLabel
        '
        Me.ct_sld_TrackAlignHorzLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackAlignHorzLabel.Location = New System.Drawing.Point(16, 144)
        Me.ct_sld_TrackAlignHorzLabel.Name = "ct_sld_TrackAlignHorzLabel"
        Me.ct_sld_TrackAlignHorzLabel.Size = New System.Drawing.Size(128, 23)
        Me.ct_sld_TrackAlignHorzLabel.TabIndex = 37
        Me.ct_sld_TrackAlignHorzLabel.Text = "AlignHorz:"
        '
        'ct_sld_TrackTransparencyColorSelect
        '
        Me.ct_sld_TrackTransparencyColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackTransparencyColorSelect.Location = New System.Drawing.Point(238, 40)
        Me.ct_sld_TrackTransparencyColorSelect.Name = "ct_sld_TrackTransparencyColorSelect"
        Me.ct_sld_TrackTransparencyColorSelect.Size = New System.Drawing.Size(37, 39)
        Me.ct_sld_TrackTransparencyColorSelect.TabIndex = 36
        Me.ct_sld_TrackTransparencyColorSelect.Text = "..."
        '
        'ct_sld_TrackTransparencyColor
        '
        Me.ct_sld_TrackTransparencyColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_sld_TrackTransparencyColor.ContextMenu = Me.ct_contextMenu
        Me.ct_sld_TrackTransparencyColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackTransparencyColor.Location = New System.Drawing.Point(176, 40)
        Me.ct_sld_TrackTransparencyColor.Name = "ct_sld_TrackTransparencyColor"
        Me.ct_sld_TrackTransparencyColor.Size = New System.Drawing.Size(60, 64)
        Me.ct_sld_TrackTransparencyColor.TabIndex = 44
        Me.ct_sld_TrackTransparencyColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ct_sld_TrackTransparencyColorLabel
        '
        Me.ct_sld_TrackTransparencyColorLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackTransparencyColorLabel.Location = New System.Drawing.Point(176, 8)
        Me.ct_sld_TrackTransparencyColorLabel.Name = "ct_sld_TrackTransparencyColorLabel"
        Me.ct_sld_TrackTransparencyColorLabel.Size = New System.Drawing.Size(151, 23)
        Me.ct_sld_TrackTransparencyColorLabel.TabIndex = 35
        Me.ct_sld_TrackTransparencyColorLabel.Text = "Transparency:"
        '
        'ct_sld_TrackImageSelect
        '
        Me.ct_sld_TrackImageSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackImageSelect.Location = New System.Drawing.Point(110, 40)
        Me.ct_sld_TrackImageSelect.Name = "ct_sld_TrackImageSelect"
        Me.ct_sld_TrackImageSelect.Size = New System.Drawing.Size(40, 39)
        Me.ct_sld_TrackImageSelect.TabIndex = 34
        Me.ct_sld_TrackImageSelect.Text = "..."
        '
        'ct_sld_TrackImage
        '
        Me.ct_sld_TrackImage.BackColor = System.Drawing.Color.White
        Me.ct_sld_TrackImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_sld_TrackImage.ContextMenu = Me.ct_contextMenu
        Me.ct_sld_TrackImage.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackImage.Location = New System.Drawing.Point(16, 40)
        Me.ct_sld_TrackImage.Name = "ct_sld_TrackImage"
        Me.ct_sld_TrackImage.Size = New System.Drawing.Size(92, 93)
        Me.ct_sld_TrackImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ct_sld_TrackImage.TabIndex = 41
        Me.ct_sld_TrackImage.TabStop = False
        '
        'ct_sld_TrackImageLabel
        '
        Me.ct_sld_TrackImageLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackImageLabel.Location = New System.Drawing.Point(16, 8)
        Me.ct_sld_TrackImageLabel.Name = "ct_sld_TrackImageLabel"
        Me.ct_sld_TrackImageLabel.Size = New System.Drawing.Size(106, 23)
        Me.ct_sld_TrackImageLabel.TabIndex = 33
        Me.ct_sld_TrackImageLabel.Text = "Image:"
        '
        'ct_sld_TrackColorSelect
        '
        Me.ct_sld_TrackColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackColorSelect.Location = New System.Drawing.Point(681, 67)
        Me.ct_sld_TrackColorSelect.Name = "ct_sld_TrackColorSelect"
        Me.ct_sld_TrackColorSelect.Size = New System.Drawing.Size(37, 42)
        Me.ct_sld_TrackColorSelect.TabIndex = 19
        Me.ct_sld_TrackColorSelect.Text = "..."
        '
        'ct_sld_TrackColor
        '
        Me.ct_sld_TrackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_sld_TrackColor.ContextMenu = Me.ct_contextMenu
        Me.ct_sld_TrackColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackColor.Location = New System.Drawing.Point(536, 68)
        Me.ct_sld_TrackColor.Name = "ct_sld_TrackColor"
        Me.ct_sld_TrackColor.Size = New System.Drawing.Size(144, 40)
        Me.ct_sld_TrackColor.TabIndex = 64
        Me.ct_sld_TrackColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ct_sld_TrackColorLabel
        '
        Me.ct_sld_TrackColorLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackColorLabel.Location = New System.Drawing.Point(368, 68)
        Me.ct_sld_TrackColorLabel.Name = "ct_sld_TrackColorLabel"
        Me.ct_sld_TrackColorLabel.Size = New System.Drawing.Size(150, 23)
        Me.ct_sld_TrackColorLabel.TabIndex = 18
        Me.ct_sld_TrackColorLabel.Text = "TrackColor:"
        '
        'ct_sld_KnobColorSelect
        '
        Me.ct_sld_KnobColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobColorSelect.Location = New System.Drawing.Point(681, 15)
        Me.ct_sld_KnobColorSelect.Name = "ct_sld_KnobColorSelect"
        Me.ct_sld_KnobColorSelect.Size = New System.Drawing.Size(37, 41)
        Me.ct_sld_KnobColorSelect.TabIndex = 17
        Me.ct_sld_KnobColorSelect.Text = "..."
        '
        'ct_sld_KnobColor
        '
        Me.ct_sld_KnobColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_sld_KnobColor.ContextMenu = Me.ct_contextMenu
        Me.ct_sld_KnobColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobColor.Location = New System.Drawing.Point(536, 16)
        Me.ct_sld_KnobColor.Name = "ct_sld_KnobColor"
        Me.ct_sld_KnobColor.Size = New System.Drawing.Size(144, 40)
        Me.ct_sld_KnobColor.TabIndex = 61
        Me.ct_sld_KnobColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ct_sld_KnobColorLabel
        '
        Me.ct_sld_KnobColorLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobColorLabel.Location = New System.Drawing.Point(368, 21)
        Me.ct_sld_KnobColorLabel.Name = "ct_sld_KnobColorLabel"
        Me.ct_sld_KnobColorLabel.Size = New System.Drawing.Size(134, 23)
        Me.ct_sld_KnobColorLabel.TabIndex = 16
        Me.ct_sld_KnobColorLabel.Text = "KnobColor:"
        '
        'ct_sld_TickSpacing
        '
        Me.ct_sld_TickSpacing.Location = New System.Drawing.Point(176, 271)
        Me.ct_sld_TickSpacing.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ct_sld_TickSpacing.Name = "ct_sld_TickSpacing"
        Me.ct_sld_TickSpacing.Size = New System.Drawing.Size(77, 20)
        Me.ct_sld_TickSpacing.TabIndex = 15
        Me.ct_sld_TickSpacing.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ct_sld_TickSpacingLabel
        '
        Me.ct_sld_TickSpacingLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TickSpacingLabel.Location = New System.Drawing.Point(16, 271)
        Me.ct_sld_TickSpacingLabel.Name = "ct_sld_TickSpacingLabel"
        Me.ct_sld_TickSpacingLabel.Size = New System.Drawing.Size(163, 23)
        Me.ct_sld_TickSpacingLabel.TabIndex = 14
        Me.ct_sld_TickSpacingLabel.Text = "TickSpacing:"
        '
        'ct_sld_TrackWidth
        '
        Me.ct_sld_TrackWidth.Location = New System.Drawing.Point(176, 237)
        Me.ct_sld_TrackWidth.Name = "ct_sld_TrackWidth"
        Me.ct_sld_TrackWidth.Size = New System.Drawing.Size(77, 20)
        Me.ct_sld_TrackWidth.TabIndex = 13
        '
        'ct_sld_TrackWidthLabel
        '
        Me.ct_sld_TrackWidthLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_TrackWidthLabel.Location = New System.Drawing.Point(16, 237)
        Me.ct_sld_TrackWidthLabel.Name = "ct_sld_TrackWidthLabel"
        Me.ct_sld_TrackWidthLabel.Size = New System.Drawing.Size(163, 23)
        Me.ct_sld_TrackWidthLabel.TabIndex = 12
        Me.ct_sld_TrackWidthLabel.Text = "TrackWidth:"
        '
        'ct_sld_KnobWidth
        '
        Me.ct_sld_KnobWidth.Location = New System.Drawing.Point(176, 208)
        Me.ct_sld_KnobWidth.Name = "ct_sld_KnobWidth"
        Me.ct_sld_KnobWidth.Size = New System.Drawing.Size(77, 20)
        Me.ct_sld_KnobWidth.TabIndex = 11
        '
        'ct_sld_KnobWidthLabel
        '
        Me.ct_sld_KnobWidthLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_KnobWidthLabel.Location = New System.Drawing.Point(16, 208)
        Me.ct_sld_KnobWidthLabel.Name = "ct_sld_KnobWidthLabel"
        Me.ct_sld_KnobWidthLabel.Size = New System.Drawing.Size(163, 23)
        Me.ct_sld_KnobWidthLabel.TabIndex = 10
        Me.ct_sld_KnobWidthLabel.Text = "KnobWidth:"
        '
        'ct_sld_ChangeOnFocus
        '
        Me.ct_sld_ChangeOnFocus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_ChangeOnFocus.Location = New System.Drawing.Point(16, 170)
        Me.ct_sld_ChangeOnFocus.Name = "ct_sld_ChangeOnFocus"
        Me.ct_sld_ChangeOnFocus.Size = New System.Drawing.Size(254, 23)
        Me.ct_sld_ChangeOnFocus.TabIndex = 9
        Me.ct_sld_ChangeOnFocus.Text = "ChangeOnFocus"
        '
        'ct_sld_GBOrientation
        '
        Me.ct_sld_GBOrientation.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_sld_OrientationHorizontal, Me.ct_sld_OrientationVertical})
        Me.ct_sld_GBOrientation.Location = New System.Drawing.Point(16, 104)
        Me.ct_sld_GBOrientation.Name = "ct_sld_GBOrientation"
        Me.ct_sld_GBOrientation.Size = New System.Drawing.Size(320, 56)
        Me.ct_sld_GBOrientation.TabIndex = 6
        Me.ct_sld_GBOrientation.TabStop = False
        Me.ct_sld_GBOrientation.Text = "Orientation:"
        '
        'ct_sld_OrientationHorizontal
        '
        Me.ct_sld_OrientationHorizontal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_OrientationHorizontal.Location = New System.Drawing.Point(168, 24)
        Me.ct_sld_OrientationHorizontal.Name = "ct_sld_OrientationHorizontal"
        Me.ct_sld_OrientationHorizontal.Size = New System.Drawing.Size(144, 23)
        Me.ct_sld_OrientationHorizontal.TabIndex = 8
        Me.ct_sld_OrientationHorizontal.Text = "Horizontal"
        '
        'ct_sld_OrientationVertical
        '
        Me.ct_sld_OrientationVertical.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_OrientationVertical.Location = New System.Drawing.Point(16, 24)
        Me.ct_sld_OrientationVertical.Name = "ct_sld_OrientationVertical"
        Me.ct_sld_OrientationVertical.Size = New System.Drawing.Size(144, 23)
        Me.ct_sld_OrientationVertical.TabIndex = 7
        Me.ct_sld_OrientationVertical.Text = "Vertical"
        '
        'ct_sld_MinimumValue
        '
        Me.ct_sld_MinimumValue.Location = New System.Drawing.Point(184, 44)
        Me.ct_sld_MinimumValue.Name = "ct_sld_MinimumValue"
        Me.ct_sld_MinimumValue.Size = New System.Drawing.Size(152, 20)
        Me.ct_sld_MinimumValue.TabIndex = 3
        '
        'ct_sld_MinimumValueLabel
        '
        Me.ct_sld_MinimumValueLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_MinimumValueLabel.Location = New System.Drawing.Point(16, 44)
        Me.ct_sld_MinimumValueLabel.Name = "ct_sld_MinimumValueLabel"
        Me.ct_sld_MinimumValueLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_sld_MinimumValueLabel.TabIndex = 2
        Me.ct_sld_MinimumValueLabel.Text = "MinimumValue:"
        '
        'ct_sld_MaximumValue
        '
        Me.ct_sld_MaximumValue.Location = New System.Drawing.Point(184, 16)
        Me.ct_sld_MaximumValue.Name = "ct_sld_MaximumValue"
        Me.ct_sld_MaximumValue.Size = New System.Drawing.Size(152, 20)
        Me.ct_sld_MaximumValue.TabIndex = 1
        '
        'ct_sld_MaximumValueLabel
        '
        Me.ct_sld_MaximumValueLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_sld_MaximumValueLabel.Location = New System.Drawing.Point(16, 16)
        Me.ct_sld_MaximumValueLabel.Name = "ct_sld_MaximumValueLabel"
        Me.ct_sld_MaximumValueLabel.Size = New System.Drawing.Size(164, 23)
        Me.ct_sld_MaximumValueLabel.TabIndex = 0
        Me.ct_sld_MaximumValueLabel.Text = "MaximumValue:"
        '
        'ct_TabCheck
        '
        Me.ct_TabCheck.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_chk_GBPictures, Me.ct_chk_ThreeState, Me.ct_chk_GBText, Me.ct_chk_TextAlign, Me.ct_chk_TextAlignLabel, Me.ct_chk_Caption, Me.ct_chk_TextCaptionLabel})
        Me.ct_TabCheck.Location = New System.Drawing.Point(4, 21)
        Me.ct_TabCheck.Name = "ct_TabCheck"
        Me.ct_TabCheck.Size = New System.Drawing.Size(773, 447)
        Me.ct_TabCheck.TabIndex = 1
        Me.ct_TabCheck.Text = "CheckBox"
        Me.ct_TabCheck.Visible = False
        '
        'ct_chk_GBPictures
        '
        Me.ct_chk_GBPictures.Controls.AddRange(New System.Windows.Forms.Control() {Me.ct_chk_TruePictureLabel, Me.ct_chk_IndPictureLabel, Me.ct_chk_FalsePictureLabel, Me.ct_chk_PictureTruePressedSelect, Me.ct_chk_PictureTruePressed, Me.ct_chk_TruePressedLabel, Me.ct_chk_PictureTrueDisabledSelect, Me.ct_chk_PictureTrueDisabled, Me.ct_chk_TrueDisabledLabel, Me.ct_chk_PictureTrueSelect, Me.ct_chk_PictureTrue, Me.ct_chk_TrueNormalLabel, Me.ct_chk_PictureIndeterminatePressedSelect, Me.ct_chk_PictureIndeterminatePressed, Me.ct_chk_IndPressedLabel, Me.ct_chk_PictureIndeterminateDisabledSelect, Me.ct_chk_PictureIndeterminateDisabled, Me.ct_chk_IndDisabledLabel, Me.ct_chk_PictureIndeterminateSelect, Me.ct_chk_PictureIndeterminate, Me.ct_chk_IndNormalLabel, Me.ct_chk_PictureFalsePressedSelect, Me.ct_chk_PictureFalsePressed, Me.ct_chk_FalsePressedLabel, Me.ct_chk_PictureFalseDisabledSelect, Me.ct_chk_PictureFalseDisabled, Me.ct_chk_FalseDisabledLabel, Me.ct_chk_PictureFalseSelect, Me.ct_chk_PictureFalse, Me.ct_chk_FalseNormalLabel})
        Me.ct_chk_GBPictures.Location = New System.Drawing.Point(371, 8)
        Me.ct_chk_GBPictures.Name = "ct_chk_GBPictures"
        Me.ct_chk_GBPictures.Size = New System.Drawing.Size(392, 392)
        Me.ct_chk_GBPictures.TabIndex = 12
        Me.ct_chk_GBPictures.TabStop = False
        Me.ct_chk_GBPictures.Text = "Pictures"
        '
        'ct_chk_TruePictureLabel
        '
        Me.ct_chk_TruePictureLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_TruePictureLabel.Location = New System.Drawing.Point(16, 264)
        Me.ct_chk_TruePictureLabel.Name = "ct_chk_TruePictureLabel"
        Me.ct_chk_TruePictureLabel.Size = New System.Drawing.Size(360, 23)
        Me.ct_chk_TruePictureLabel.TabIndex = 27
        Me.ct_chk_TruePictureLabel.Text = "True"
        '
        'ct_chk_IndPictureLabel
        '
        Me.ct_chk_IndPictureLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_IndPictureLabel.Location = New System.Drawing.Point(16, 144)
        Me.ct_chk_IndPictureLabel.Name = "ct_chk_IndPictureLabel"
        Me.ct_chk_IndPictureLabel.Size = New System.Drawing.Size(360, 23)
        Me.ct_chk_IndPictureLabel.TabIndex = 20
        Me.ct_chk_IndPictureLabel.Text = "Indeterminate"
        '
        'ct_chk_FalsePictureLabel
        '
        Me.ct_chk_FalsePictureLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_FalsePictureLabel.Location = New System.Drawing.Point(16, 24)
        Me.ct_chk_FalsePictureLabel.Name = "ct_chk_FalsePictureLabel"
        Me.ct_chk_FalsePictureLabel.Size = New System.Drawing.Size(360, 23)
        Me.ct_chk_FalsePictureLabel.TabIndex = 13
        Me.ct_chk_FalsePictureLabel.Text = "False"
        '
        'ct_chk_PictureTruePressedSelect
        '
        Me.ct_chk_PictureTruePressedSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_PictureTruePressedSelect.Location = New System.Drawing.Point(346, 312)
        Me.ct_chk_PictureTruePressedSelect.Name = "ct_chk_PictureTruePressedSelect"
        Me.ct_chk_PictureTruePressedSelect.Size = New System.Drawing.Size(39, 40)
        Me.ct_chk_PictureTruePressedSelect.TabIndex = 33
        Me.ct_chk_PictureTruePressedSelect.Text = "..."
        '
        'ct_chk_PictureTruePressed
        '
        Me.ct_chk_PictureTruePressed.BackColor = System.Drawing.Color.White
        Me.ct_chk_PictureTruePressed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_chk_PictureTruePressed.ContextMenu = Me.ct_contextMenu
        Me.ct_chk_PictureTruePressed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_PictureTruePressed.Location = New System.Drawing.Point(282, 312)
        Me.ct_chk_PictureTruePressed.Name = "ct_chk_PictureTruePressed"
        Me.ct_chk_PictureTruePressed.Size = New System.Drawing.Size(61, 65)
        Me.ct_chk_PictureTruePressed.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ct_chk_PictureTruePressed.TabIndex = 46
        Me.ct_chk_PictureTruePressed.TabStop = False
        '
        'ct_chk_TruePressedLabel
        '
        Me.ct_chk_TruePressedLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_TruePressedLabel.Location = New System.Drawing.Point(282, 288)
        Me.ct_chk_TruePressedLabel.Name = "ct_chk_TruePressedLabel"
        Me.ct_chk_TruePressedLabel.Size = New System.Drawing.Size(94, 23)
        Me.ct_chk_TruePressedLabel.TabIndex = 32
        Me.ct_chk_TruePressedLabel.Text = "Pressed:"
        '
        'ct_chk_PictureTrueDisabledSelect
        '
        Me.ct_chk_PictureTrueDisabledSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_PictureTrueDisabledSelect.Location = New System.Drawing.Point(212, 312)
        Me.ct_chk_PictureTrueDisabledSelect.Name = "ct_chk_PictureTrueDisabledSelect"
        Me.ct_chk_PictureTrueDisabledSelect.Size = New System.Drawing.Size(39, 40)
        Me.ct_chk_PictureTrueDisabledSelect.TabIndex = 31
        Me.ct_chk_PictureTrueDisabledSelect.Text = "..."
        '
        'ct_chk_PictureTrueDisabled
        '
        Me.ct_chk_PictureTrueDisabled.BackColor = System.Drawing.Color.White
        Me.ct_chk_PictureTrueDisabled.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_chk_PictureTrueDisabled.ContextMenu = Me.ct_contextMenu
        Me.ct_chk_PictureTrueDisabled.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_PictureTrueDisabled.Location = New System.Drawing.Point(150, 312)
        Me.ct_chk_PictureTrueDisabled.Name = "ct_chk_PictureTrueDisabled"
        Me.ct_chk_PictureTrueDisabled.Size = New System.Drawing.Size(60, 65)
        Me.ct_chk_PictureTrueDisabled.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ct_chk_PictureTrueDisabled.TabIndex = 43
        Me.ct_chk_PictureTrueDisabled.TabStop = False
        '
        'ct_chk_TrueDisabledLabel
        '
        Me.ct_chk_TrueDisabledLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_TrueDisabledLabel.Location = New System.Drawing.Point(150, 288)
        Me.ct_chk_TrueDisabledLabel.Name = "ct_chk_TrueDisabledLabel"
        Me.ct_chk_TrueDisabledLabel.Size = New System.Drawing.Size(112, 23)
        Me.ct_chk_TrueDisabledLabel.TabIndex = 30
        Me.ct_chk_TrueDisabledLabel.Text = "Disabled:"
        '
        'ct_chk_PictureTrueSelect
        '
        Me.ct_chk_PictureTrueSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_PictureTrueSelect.Location = New System.Drawing.Point(86, 312)
        Me.ct_chk_PictureTrueSelect.Name = "ct_chk_PictureTrueSelect"
        Me.ct_chk_PictureTrueSelect.Size = New System.Drawing.Size(38, 40)
        Me.ct_chk_PictureTrueSelect.TabIndex = 29
        Me.ct_chk_PictureTrueSelect.Text = "..."
        '
        'ct_chk_PictureTrue
        '
        Me.ct_chk_PictureTrue.BackColor = System.Drawing.Color.White
        Me.ct_chk_PictureTrue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_chk_PictureTrue.ContextMenu = Me.ct_contextMenu
        Me.ct_chk_PictureTrue.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_PictureTrue.Location = New System.Drawing.Point(24, 312)
        Me.ct_chk_PictureTrue.Name = "ct_chk_PictureTrue"
        Me.ct_chk_PictureTrue.Size = New System.Drawing.Size(60, 65)
        Me.ct_chk_PictureTrue.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ct_chk_PictureTrue.TabIndex = 40
        Me.ct_chk_PictureTrue.TabStop = False
        '
        'ct_chk_TrueNormalLabel
        '
        Me.ct_chk_TrueNormalLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_TrueNormalLabel.Location = New System.Drawing.Point(24, 288)
        Me.ct_chk_TrueNormalLabel.Name = "ct_chk_TrueNormalLabel"
        Me.ct_chk_TrueNormalLabel.Size = New System.Drawing.Size(112, 23)
        Me.ct_chk_TrueNormalLabel.TabIndex = 28
        Me.ct_chk_TrueNormalLabel.Text = "Normal:"
        '
        'ct_chk_PictureIndeterminatePressedSelect
        '
        Me.ct_chk_PictureIndeterminatePressedSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_PictureIndeterminatePressedSelect.Location = New System.Drawing.Point(345, 192)
        Me.ct_chk_PictureIndeterminatePressedSelect.Name = "ct_chk_PictureIndeterminatePressedSelect"
        Me.ct_chk_PictureIndeterminatePressedSelect.Size = New System.Drawing.Size(38, 39)
        Me.ct_chk_PictureIndeterminatePressedSelect.TabIndex = 26
        Me.ct_chk_PictureIndeterminatePressedSelect.Text = "..."
        '
        'ct_chk_PictureIndeterminatePressed
        '
        Me.ct_chk_PictureIndeterminatePressed.BackColor = System.Drawing.Color.White
        Me.ct_chk_PictureIndeterminatePressed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_chk_PictureIndeterminatePressed.ContextMenu = Me.ct_contextMenu
        Me.ct_chk_PictureIndeterminatePressed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_PictureIndeterminatePressed.Location = New System.Drawing.Point(282, 192)
        Me.ct_chk_PictureIndeterminatePressed.Name = "ct_chk_PictureIndeterminatePressed"
        Me.ct_chk_PictureIndeterminatePressed.Size = New System.Drawing.Size(61, 65)
        Me.ct_chk_PictureIndeterminatePressed.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ct_chk_PictureIndeterminatePressed.TabIndex = 35
        Me.ct_chk_PictureIndeterminatePressed.TabStop = False
        '
        'ct_chk_IndPressedLabel
        '
        Me.ct_chk_IndPressedLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_IndPressedLabel.Location = New System.Drawing.Point(282, 168)
        Me.ct_chk_IndPressedLabel.Name = "ct_chk_IndPressedLabel"
        Me.ct_chk_IndPressedLabel.Size = New System.Drawing.Size(94, 23)
        Me.ct_chk_IndPressedLabel.TabIndex = 25
        Me.ct_chk_IndPressedLabel.Text = "Pressed:"
        '
        'ct_chk_PictureIndeterminateDisabledSelect
        '
        Me.ct_chk_PictureIndeterminateDisabledSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_PictureIndeterminateDisabledSelect.Location = New System.Drawing.Point(212, 192)
        Me.ct_chk_PictureIndeterminateDisabledSelect.Name = "ct_chk_PictureIndeterminateDisabledSelect"
        Me.ct_chk_PictureIndeterminateDisabledSelect.Size = New System.Drawing.Size(39, 39)
        Me.ct_chk_PictureIndeterminateDisabledSelect.TabIndex = 24
        Me.ct_chk_PictureIndeterminateDisabledSelect.Text = "..."
        '
        'ct_chk_PictureIndeterminateDisabled
        '
        Me.ct_chk_PictureIndeterminateDisabled.BackColor = System.Drawing.Color.White
        Me.ct_chk_PictureIndeterminateDisabled.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_chk_PictureIndeterminateDisabled.ContextMenu = Me.ct_contextMenu
        Me.ct_chk_PictureIndeterminateDisabled.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ct_chk_PictureIndeterminateDisabled.Location = New System.Drawing.Point(150, 192)
        Me.ct_chk_PictureIndeterminateDisabled.Name = "ct_chk_PictureIndeterminateDisabled"
        Me.ct_chk_PictureIndeterminateDisabled.Size = New System.Drawing.Size(60, 65)
        Me.ct_chk_PictureIndeterminateDisabled.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ct_chk_PictureIndeterminateDisabled.TabIndex = 32
        Me.ct_chk_PictureIndeterminateDisabled.TabStop = False
        '
        'ct_chk_IndDisabledLabel
        '
        Me.ct_chk_IndDisabledLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl

    End Sub

End Class
