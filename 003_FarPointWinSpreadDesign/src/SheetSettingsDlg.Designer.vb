Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class SheetSettingsDlg
    Inherits System.Windows.Forms.Form

    Friend WithEvents sht_gen_FrozenRowCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents sht_gen_FrozenColumnCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents sht_grd_Vert_Type_Flat As System.Windows.Forms.RadioButton
    Friend WithEvents sht_gen_FrozenRowCnt As System.Windows.Forms.Label
    Friend WithEvents sht_gen_FrozenColCnt As System.Windows.Forms.Label
    Friend WithEvents sht_gen_RestrictRows As System.Windows.Forms.CheckBox
    Friend WithEvents sht_grd_Vert_Type_Lowered As System.Windows.Forms.RadioButton
    Friend WithEvents sht_gen_RestrictColumns As System.Windows.Forms.CheckBox
    Friend WithEvents sht_gen_RowCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents sht_gen_ColumnCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents sht_grd_Vert_Type_Raised As System.Windows.Forms.RadioButton
    Friend WithEvents sht_gen_RowCnt As System.Windows.Forms.Label
    Friend WithEvents sht_gen_ColCnt As System.Windows.Forms.Label
    Friend WithEvents sht_TabHeaders As System.Windows.Forms.TabPage
    Friend WithEvents sht_grd_Vert_Width As System.Windows.Forms.NumericUpDown
    Friend WithEvents sht_TabColHdr As System.Windows.Forms.TabPage
    Friend WithEvents sht_hdr_Column_HeaderAutoText_Numbers As System.Windows.Forms.RadioButton
    Friend WithEvents sht_hdr_Column_HeaderAutoText_Blank As System.Windows.Forms.RadioButton
    Friend WithEvents sht_grd_VertColor As System.Windows.Forms.Label
    Friend WithEvents sht_hdr_Column_HeaderRowCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents tabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents sht_grd_VertHighlightColor As System.Windows.Forms.Label
    Friend WithEvents sht_TabRowHdr As System.Windows.Forms.TabPage
    Friend WithEvents tabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents sht_TabGridLines As System.Windows.Forms.TabPage
    Friend WithEvents tabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents sht_grd_VertShadowColor As System.Windows.Forms.Label
    Friend WithEvents sht_TabColors As System.Windows.Forms.TabPage
    Friend WithEvents colorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents sht_TabCalc As System.Windows.Forms.TabPage
    Friend WithEvents sht_grd_Vert_Color As System.Windows.Forms.PictureBox
    Friend WithEvents sht_hdr_Column_HeaderAutoText_Letters As System.Windows.Forms.RadioButton
    Friend WithEvents sht_hdr_Column_HeaderStartColumnNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents sht_hdr_Column_HeaderAutoIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents sht_grd_Vert_HighlightColor As System.Windows.Forms.PictureBox
    Friend WithEvents sht_hdr_Row_HeaderAutoText_Letters As System.Windows.Forms.RadioButton
    Friend WithEvents sht_hdr_Row_HeaderAutoText_Numbers As System.Windows.Forms.RadioButton
    Friend WithEvents sht_hdr_Row_HeaderAutoText_Blank As System.Windows.Forms.RadioButton
    Friend WithEvents sht_grd_Vert_ColorSelect As System.Windows.Forms.Button
    Friend WithEvents sht_hdr_Row_HeaderVisible As System.Windows.Forms.CheckBox
    Friend WithEvents sht_hdr_Row_HeaderStartRowNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents sht_hdr_ColStartingNumber As System.Windows.Forms.Label
    Friend WithEvents sht_grd_Vert_HighlightColorSelect As System.Windows.Forms.Button
    Friend WithEvents sht_hdr_ColAutoIndex As System.Windows.Forms.Label
    Friend WithEvents sht_hdr_ColAutoText As System.Windows.Forms.Label
    Friend WithEvents sht_hdr_ColRowCount As System.Windows.Forms.Label
    Friend WithEvents sht_hdr_RowStartingNumber As System.Windows.Forms.Label
    Friend WithEvents sht_grd_VertType As System.Windows.Forms.Label
    Friend WithEvents sht_hdr_RowAutoIndex As System.Windows.Forms.Label
    Friend WithEvents sht_hdr_RowAutoText As System.Windows.Forms.Label
    Friend WithEvents sht_hdr_RowColCnt As System.Windows.Forms.Label
    Friend WithEvents sht_grd_VertWidth As System.Windows.Forms.Label
    Friend WithEvents sht_hdr_Row_HeaderAutoIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents sht_hdr_Row_HeaderColumnCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents sht_grd_HorzColor As System.Windows.Forms.Label
    Friend WithEvents sht_hdr_RowColCount As System.Windows.Forms.Label
    Friend WithEvents sht_hdr_Column_HeaderVisible As System.Windows.Forms.CheckBox
    Friend WithEvents sht_clr_GrayAreaBackColor As System.Windows.Forms.PictureBox
    Friend WithEvents sht_grd_HorzHighlightColor As System.Windows.Forms.Label
    Friend WithEvents sht_clr_LockFore As System.Windows.Forms.Label
    Friend WithEvents sht_clr_LockBack As System.Windows.Forms.Label
    Friend WithEvents sht_clr_GrayAreaColor As System.Windows.Forms.Label
    Friend WithEvents sht_grd_HorzShadowColor As System.Windows.Forms.Label
End Class
