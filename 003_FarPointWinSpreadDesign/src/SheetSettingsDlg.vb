' Declares, as Friend WithEvents fields, the controls of a settings dialog form. They cover line
' type, width and color choices for a horizontal and a vertical tab page, colors for selected and
' locked areas, calculation options with an A1 or R1C1 reference style, a protect flag with six
' operation-mode choices, and OK, Cancel and Apply buttons. WithEvents lets any method with a
' Handles clause naming one of these fields receive that control's events. Reassigning a field
' moves those handlers to the new control.
Partial Public Class SheetSettingsDlg
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Each color setting is a PictureBox with a Button of the same name plus Select, so the
	''' horizontal and vertical color fields follow one naming pattern.
	''' </summary>
	Friend WithEvents sht_grd_Horz_Color As System.Windows.Forms.PictureBox
	Friend WithEvents sht_grd_Horz_HighlightColor As System.Windows.Forms.PictureBox
	Friend WithEvents sht_grd_Horz_ShadowColor As System.Windows.Forms.PictureBox
	Friend WithEvents sht_grd_Horz_ColorSelect As System.Windows.Forms.Button
	Friend WithEvents sht_grd_Horz_HighlightColorSelect As System.Windows.Forms.Button
	Friend WithEvents sht_grd_Horz_ShadowColorSelect As System.Windows.Forms.Button
	Friend WithEvents sht_grd_HorzType As System.Windows.Forms.Label
	Friend WithEvents sht_grd_HorzWidth As System.Windows.Forms.Label
	Friend WithEvents sht_grd_Horz_Type_None As System.Windows.Forms.RadioButton
	Friend WithEvents sht_grd_Horz_Type_Flat As System.Windows.Forms.RadioButton
	Friend WithEvents sht_grd_Horz_Type_Lowered As System.Windows.Forms.RadioButton
	Friend WithEvents sht_grd_Horz_Type_Raised As System.Windows.Forms.RadioButton
	''' <summary>
	''' The NumericUpDown keeps a Decimal Value that must stay between its Minimum and Maximum, and
	''' setting it outside that range throws.
	''' </summary>
	Friend WithEvents sht_grd_Horz_Width As System.Windows.Forms.NumericUpDown
	Friend WithEvents sht_clr_SelBack As System.Windows.Forms.Label
	Friend WithEvents sht_clr_SelFore As System.Windows.Forms.Label
	Friend WithEvents sht_grd_Vert_Type_None As System.Windows.Forms.RadioButton
	Friend WithEvents sht_clr_SelBackColor As System.Windows.Forms.PictureBox
	Friend WithEvents sht_clr_SelForeColor As System.Windows.Forms.PictureBox
	Friend WithEvents sht_clr_LockForeColorSelect As System.Windows.Forms.Button
	Friend WithEvents sht_clr_SelBackColorSelect As System.Windows.Forms.Button
	Friend WithEvents sht_clr_SelForeColorSelect As System.Windows.Forms.Button
	Friend WithEvents sht_clr_LockBackColor As System.Windows.Forms.PictureBox
	Friend WithEvents sht_clr_LockForeColor As System.Windows.Forms.PictureBox
	Friend WithEvents sht_clr_GrayAreaBackColorSelect As System.Windows.Forms.Button
	Friend WithEvents sht_clr_LockBackColorSelect As System.Windows.Forms.Button
	Friend WithEvents sht_cal_AutoCalc As System.Windows.Forms.CheckBox
	Friend WithEvents sht_cal_Iteration As System.Windows.Forms.CheckBox
	Friend WithEvents sht_cal_MaxChange As System.Windows.Forms.Label
	Friend WithEvents sht_cal_MaxIterations As System.Windows.Forms.Label
	Friend WithEvents sht_cal_RefStyle As System.Windows.Forms.Label
	Friend WithEvents sht_cal_RefStyle_A1 As System.Windows.Forms.RadioButton
	Friend WithEvents sht_cal_RefStyle_R1C1 As System.Windows.Forms.RadioButton
	''' <summary>
	''' Both calculation limits are Decimal values, so reading either as an integer count needs a
	''' conversion.
	''' </summary>
	Friend WithEvents sht_cal_MaximumChange As System.Windows.Forms.NumericUpDown
	Friend WithEvents sht_cal_MaximumIterations As System.Windows.Forms.NumericUpDown
	Friend WithEvents sht_grd_Vert_ShadowColorSelect As System.Windows.Forms.Button
	Friend WithEvents sht_grd_Vert_ShadowColor As System.Windows.Forms.PictureBox
	Friend WithEvents sht_grd_TabHorz As System.Windows.Forms.TabPage
	Friend WithEvents sht_grd_TabVert As System.Windows.Forms.TabPage
	Friend WithEvents sht_btn_Apply As System.Windows.Forms.Button
	Friend WithEvents sht_btn_Cancel As System.Windows.Forms.Button
	Friend WithEvents sht_btn_OK As System.Windows.Forms.Button
	Friend WithEvents sht_TabGeneral As System.Windows.Forms.TabPage
	Friend WithEvents sht_gen_Protect As System.Windows.Forms.CheckBox
	''' <summary>
	''' Six RadioButtons share the GroupBox field declared just below them.
	''' </summary>
	Friend WithEvents sht_gen_OpMode_Normal As System.Windows.Forms.RadioButton
	Friend WithEvents sht_gen_OpMode_ReadOnly As System.Windows.Forms.RadioButton
	Friend WithEvents sht_gen_OperationMode As System.Windows.Forms.GroupBox
	Friend WithEvents sht_gen_OpMode_RowMode As System.Windows.Forms.RadioButton
	Friend WithEvents sht_gen_OpMode_SingleSelect As System.Windows.Forms.RadioButton
	Friend WithEvents sht_gen_OpMode_MultiSelect As System.Windows.Forms.RadioButton
	Friend WithEvents sht_gen_OpMode_ExtendedSelect As System.Windows.Forms.RadioButton

	Private designForm As DesignerMain

	''' <summary>
	''' Required designer variable.
	''' </summary>
	Private components As System.ComponentModel.IContainer
End Class
