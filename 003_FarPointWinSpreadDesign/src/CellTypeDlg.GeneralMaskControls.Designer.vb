Imports System
Partial Public Class CellTypeDlg
    Inherits System.Windows.Forms.Form

    Friend WithEvents ct_pct_TextOrientation As System.Windows.Forms.ComboBox
    Friend WithEvents ct_pct_LeadingZero As System.Windows.Forms.ComboBox
    Friend WithEvents ct_pct_NegativeFormat As System.Windows.Forms.ComboBox
    Friend WithEvents ct_sld_KnobTransparencyColorLabel As System.Windows.Forms.Label
    Friend WithEvents ct_pct_PositiveFormat As System.Windows.Forms.ComboBox
    Friend WithEvents ct_pct_DecimalPlaces As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_pct_MaximumValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_sld_KnobAlignHorzLabel As System.Windows.Forms.Label
    Friend WithEvents ct_pct_MinimumValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_sld_Value As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_gnl_DateTimeFormatGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents ct_gnl_NumberFormatGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents ct_sld_KnobAlignVertLabel As System.Windows.Forms.Label
    Friend WithEvents ct_contextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents ct_contextMenu_Reset As System.Windows.Forms.MenuItem
    Friend WithEvents ct_msk_Keyword1 As System.Windows.Forms.Label
    Friend WithEvents ct_sld_KnobStyleLabel As System.Windows.Forms.Label
    Friend WithEvents ct_msk_Keyword2 As System.Windows.Forms.Label
    Friend WithEvents ct_msk_Keyword3 As System.Windows.Forms.Label
    Friend WithEvents ct_msk_Keyword4 As System.Windows.Forms.Label
    Friend WithEvents ct_TabKnob As System.Windows.Forms.TabPage
    Friend WithEvents ct_msk_Keyword5 As System.Windows.Forms.Label
    Friend WithEvents ct_msk_Keyword6 As System.Windows.Forms.Label
    Friend WithEvents ct_msk_Keyword7 As System.Windows.Forms.Label
    Friend WithEvents ct_btn_TextOrientation As System.Windows.Forms.ComboBox
    Friend WithEvents ct_sld_GBPictures As System.Windows.Forms.GroupBox
    Friend WithEvents ct_dtm_MinimumDateSpread_Sheet1 As SheetView
    Friend WithEvents ct_dtm_MinimumDateSpread As FpSpread
    Friend WithEvents ct_dtm_MaximumDateSpread_SheetView1 As SheetView
    Friend WithEvents ct_sld_ValueLabel As System.Windows.Forms.Label
    Private WithEvents ct_dtm_MaximumDateSpread As FpSpread
    Friend WithEvents ct_cbx_MaxLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_msk_Keyword14 As System.Windows.Forms.Label
    Friend WithEvents ct_TabSlider As System.Windows.Forms.TabPage
    Friend WithEvents ct_msk_Keyword13 As System.Windows.Forms.Label
    Friend WithEvents ct_msk_Keyword12 As System.Windows.Forms.Label
    Friend WithEvents ct_msk_Keyword11 As System.Windows.Forms.Label
    Friend WithEvents ct_msk_Keyword10 As System.Windows.Forms.Label
    Friend WithEvents ct_gnl_WordWrap As System.Windows.Forms.CheckBox
    Friend WithEvents ct_msk_Keyword9 As System.Windows.Forms.Label
    Friend WithEvents ct_msk_Keyword8 As System.Windows.Forms.Label
    Friend WithEvents ct_dtm_Calendar As System.Windows.Forms.ComboBox
    Friend WithEvents ct_gnl_TextOrientLabel As System.Windows.Forms.Label
    Friend WithEvents ct_gnl_ArrowKeysLabel As System.Windows.Forms.Label
    Friend WithEvents ct_gnl_StringTrimLabel As System.Windows.Forms.Label
    Friend WithEvents ct_gnl_FormatStringLabel As System.Windows.Forms.Label
    Friend WithEvents ct_gnl_FormatString As System.Windows.Forms.TextBox
    Friend WithEvents ct_gnl_DateTimeFormatLabel As System.Windows.Forms.Label
    Friend WithEvents ct_gnl_DateTimeFormat As System.Windows.Forms.ComboBox
    Friend WithEvents ct_gnl_IsDateFormat As System.Windows.Forms.CheckBox
    Friend WithEvents ct_gnl_NumberFormatLabel As System.Windows.Forms.Label
    Friend WithEvents ct_gnl_NumberFormat As System.Windows.Forms.ComboBox
    Friend WithEvents ct_gnl_NegativeRed As System.Windows.Forms.CheckBox
    Friend WithEvents ct_TabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents ct_msk_WordWrap As System.Windows.Forms.CheckBox
    Friend WithEvents ct_OKButton As System.Windows.Forms.Button
    Friend WithEvents ct_msk_TextOrientLabel As System.Windows.Forms.Label
    Friend WithEvents ct_ApplyButton As System.Windows.Forms.Button
    Friend WithEvents ct_CancelButton As System.Windows.Forms.Button
    Friend WithEvents ct_HelpButton As System.Windows.Forms.Button

End Class
