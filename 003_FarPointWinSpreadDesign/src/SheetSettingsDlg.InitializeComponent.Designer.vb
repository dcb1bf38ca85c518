Partial Public Class SheetSettingsDlg
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.sht_btn_Apply = New System.Windows.Forms.Button()
        Me.sht_btn_Cancel = New System.Windows.Forms.Button()
        Me.colorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.sht_btn_OK = New System.Windows.Forms.Button()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.sht_TabGeneral = New System.Windows.Forms.TabPage()
        Me.sht_gen_OperationMode = New System.Windows.Forms.GroupBox()
        Me.sht_gen_OpMode_ExtendedSelect = New System.Windows.Forms.RadioButton()
        Me.sht_gen_OpMode_MultiSelect = New System.Windows.Forms.RadioButton()
        Me.sht_gen_OpMode_SingleSelect = New System.Windows.Forms.RadioButton()
        Me.sht_gen_OpMode_RowMode = New System.Windows.Forms.RadioButton()
        Me.sht_gen_OpMode_ReadOnly = New System.Windows.Forms.RadioButton()
        Me.sht_gen_OpMode_Normal = New System.Windows.Forms.RadioButton()
        Me.sht_gen_Protect = New System.Windows.Forms.CheckBox()
        Me.sht_gen_FrozenRowCount = New System.Windows.Forms.NumericUpDown()
        Me.sht_gen_FrozenColumnCount = New System.Windows.Forms.NumericUpDown()
        Me.sht_gen_FrozenRowCnt = New System.Windows.Forms.Label()
        Me.sht_gen_FrozenColCnt = New System.Windows.Forms.Label()
        Me.sht_gen_RestrictRows = New System.Windows.Forms.CheckBox()
        Me.sht_gen_RestrictColumns = New System.Windows.Forms.CheckBox()
        Me.sht_gen_RowCount = New System.Windows.Forms.NumericUpDown()
        Me.sht_gen_ColumnCount = New System.Windows.Forms.NumericUpDown()
        Me.sht_gen_RowCnt = New System.Windows.Forms.Label()
        Me.sht_gen_ColCnt = New System.Windows.Forms.Label()
        Me.sht_TabColors = New System.Windows.Forms.TabPage()
        Me.sht_clr_SelForeColorSelect = New System.Windows.Forms.Button()
        Me.sht_clr_SelBackColorSelect = New System.Windows.Forms.Button()
        Me.sht_clr_LockForeColorSelect = New System.Windows.Forms.Button()
        Me.sht_clr_LockBackColorSelect = New System.Windows.Forms.Button()
        Me.sht_clr_GrayAreaBackColorSelect = New System.Windows.Forms.Button()
        Me.sht_clr_SelForeColor = New System.Windows.Forms.PictureBox()
        Me.sht_clr_SelBackColor = New System.Windows.Forms.PictureBox()
        Me.sht_clr_LockForeColor = New System.Windows.Forms.PictureBox()
        Me.sht_clr_LockBackColor = New System.Windows.Forms.PictureBox()
        Me.sht_clr_GrayAreaBackColor = New System.Windows.Forms.PictureBox()
        Me.sht_clr_SelFore = New System.Windows.Forms.Label()
        Me.sht_clr_SelBack = New System.Windows.Forms.Label()
        Me.sht_clr_LockFore = New System.Windows.Forms.Label()
        Me.sht_clr_LockBack = New System.Windows.Forms.Label()
        Me.sht_clr_GrayAreaColor = New System.Windows.Forms.Label()
        Me.sht_TabHeaders = New System.Windows.Forms.TabPage()
        Me.tabControl2 = New System.Windows.Forms.TabControl()
        Me.sht_TabColHdr = New System.Windows.Forms.TabPage()
        Me.sht_hdr_Column_HeaderAutoText_Letters = New System.Windows.Forms.RadioButton()
        Me.sht_hdr_Column_HeaderAutoText_Numbers = New System.Windows.Forms.RadioButton()
        Me.sht_hdr_Column_HeaderAutoText_Blank = New System.Windows.Forms.RadioButton()
        Me.sht_hdr_Column_HeaderVisible = New System.Windows.Forms.CheckBox()
        Me.sht_hdr_Column_HeaderStartColumnNumber = New System.Windows.Forms.NumericUpDown()
        Me.sht_hdr_ColStartingNumber = New System.Windows.Forms.Label()
        Me.sht_hdr_Column_HeaderAutoIndex = New System.Windows.Forms.NumericUpDown()
        Me.sht_hdr_ColAutoIndex = New System.Windows.Forms.Label()
        Me.sht_hdr_ColAutoText = New System.Windows.Forms.Label()
        Me.sht_hdr_Column_HeaderRowCount = New System.Windows.Forms.NumericUpDown()
        Me.sht_hdr_ColRowCount = New System.Windows.Forms.Label()
        Me.sht_TabRowHdr = New System.Windows.Forms.TabPage()
        Me.sht_hdr_Row_HeaderAutoText_Letters = New System.Windows.Forms.RadioButton()
        Me.sht_hdr_Row_HeaderAutoText_Numbers = New System.Windows.Forms.RadioButton()
        Me.sht_hdr_Row_HeaderAutoText_Blank = New System.Windows.Forms.RadioButton()
        Me.sht_hdr_Row_HeaderVisible = New System.Windows.Forms.CheckBox()
        Me.sht_hdr_Row_HeaderStartRowNumber = New System.Windows.Forms.NumericUpDown()
        Me.sht_hdr_RowStartingNumber = New System.Windows.Forms.Label()
        Me.sht_hdr_Row_HeaderAutoIndex = New System.Windows.Forms.NumericUpDown()
        Me.sht_hdr_RowAutoIndex = New System.Windows.Forms.Label()
        Me.sht_hdr_RowAutoText = New System.Windows.Forms.Label()
        Me.sht_hdr_Row_HeaderColumnCount = New System.Windows.Forms.NumericUpDown()
        Me.sht_hdr_RowColCnt = New System.Windows.Forms.Label()
        Me.sht_TabGridLines = New System.Windows.Forms.TabPage()
        Me.tabControl3 = New System.Windows.Forms.TabControl()
        Me.sht_grd_TabHorz = New System.Windows.Forms.TabPage()
        Me.sht_grd_Horz_Width = New System.Windows.Forms.NumericUpDown()
        Me.sht_grd_Horz_Type_Raised = New System.Windows.Forms.RadioButton()
        Me.sht_grd_Horz_Type_Lowered = New System.Windows.Forms.RadioButton()
        Me.sht_grd_Horz_Type_Flat = New System.Windows.Forms.RadioButton()
        Me.sht_grd_Horz_Type_None = New System.Windows.Forms.RadioButton()
        Me.sht_grd_HorzWidth = New System.Windows.Forms.Label()
        Me.sht_grd_HorzType = New System.Windows.Forms.Label()
        Me.sht_grd_Horz_ShadowColorSelect = New System.Windows.Forms.Button()
        Me.sht_grd_Horz_HighlightColorSelect = New System.Windows.Forms.Button()
        Me.sht_grd_Horz_ColorSelect = New System.Windows.Forms.Button()
        Me.sht_grd_Horz_ShadowColor = New System.Windows.Forms.PictureBox()
        Me.sht_grd_Horz_HighlightColor = New System.Windows.Forms.PictureBox()
        Me.sht_grd_Horz_Color = New System.Windows.Forms.PictureBox()
        Me.sht_grd_HorzShadowColor = New System.Windows.Forms.Label()
        Me.sht_grd_HorzHighlightColor = New System.Windows.Forms.Label()
        Me.sht_grd_HorzColor = New System.Windows.Forms.Label()
        Me.sht_grd_TabVert = New System.Windows.Forms.TabPage()
        Me.sht_grd_Vert_Width = New System.Windows.Forms.NumericUpDown()
        Me.sht_grd_Vert_Type_Raised = New System.Windows.Forms.RadioButton()
        Me.sht_grd_Vert_Type_Lowered = New System.Windows.Forms.RadioButton()
        Me.sht_grd_Vert_Type_Flat = New System.Windows.Forms.RadioButton()
        Me.sht_grd_Vert_Type_None = New System.Windows.Forms.RadioButton()
        Me.sht_grd_VertWidth = New System.Windows.Forms.Label()
        Me.sht_grd_VertType = New System.Windows.Forms.Label()
        Me.sht_grd_Vert_ShadowColorSelect = New System.Windows.Forms.Button()
        Me.sht_grd_Vert_HighlightColorSelect = New System.Windows.Forms.Button()
        Me.sht_grd_Vert_ColorSelect = New System.Windows.Forms.Button()
        Me.sht_grd_Vert_ShadowColor = New System.Windows.Forms.PictureBox()
        Me.sht_grd_Vert_HighlightColor = New System.Windows.Forms.PictureBox()
        Me.sht_grd_Vert_Color = New System.Windows.Forms.PictureBox()
        Me.sht_grd_VertShadowColor = New System.Windows.Forms.Label()
        Me.sht_grd_VertHighlightColor = New System.Windows.Forms.Label()
        Me.sht_grd_VertColor = New System.Windows.Forms.Label()
        Me.sht_TabCalc = New System.Windows.Forms.TabPage()
        Me.sht_cal_MaximumIterations = New System.Windows.Forms.NumericUpDown()
        Me.sht_cal_MaximumChange = New System.Windows.Forms.NumericUpDown()
        Me.sht_cal_RefStyle_R1C1 = New System.Windows.Forms.RadioButton()
        Me.sht_cal_RefStyle_A1 = New System.Windows.Forms.RadioButton()
        Me.sht_cal_RefStyle = New System.Windows.Forms.Label()
        Me.sht_cal_MaxIterations = New System.Windows.Forms.Label()
        Me.sht_cal_MaxChange = New System.Windows.Forms.Label()
        Me.sht_cal_Iteration = New System.Windows.Forms.CheckBox()
        Me.sht_cal_AutoCalc = New System.Windows.Forms.CheckBox()
        Me.tabControl1.SuspendLayout()
        Me.sht_TabGeneral.SuspendLayout()
        Me.sht_gen_OperationMode.SuspendLayout()
        CType(Me.sht_gen_FrozenRowCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sht_gen_FrozenColumnCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sht_gen_RowCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sht_gen_ColumnCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sht_TabColors.SuspendLayout()
        Me.sht_TabHeaders.SuspendLayout()
        Me.tabControl2.SuspendLayout()
        Me.sht_TabColHdr.SuspendLayout()
        CType(Me.sht_hdr_Column_HeaderStartColumnNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sht_hdr_Column_HeaderAutoIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sht_hdr_Column_HeaderRowCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sht_TabRowHdr.SuspendLayout()
        CType(Me.sht_hdr_Row_HeaderStartRowNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sht_hdr_Row_HeaderAutoIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sht_hdr_Row_HeaderColumnCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sht_TabGridLines.SuspendLayout()
        Me.tabControl3.SuspendLayout()
        Me.sht_grd_TabHorz.SuspendLayout()
        CType(Me.sht_grd_Horz_Width, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sht_grd_TabVert.SuspendLayout()
        CType(Me.sht_grd_Vert_Width, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sht_TabCalc.SuspendLayout()
        CType(Me.sht_cal_MaximumIterations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sht_cal_MaximumChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sht_btn_Apply
        '
        Me.sht_btn_Apply.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_btn_Apply.Location = New System.Drawing.Point(306, 340)
        Me.sht_btn_Apply.Name = "sht_btn_Apply"
        Me.sht_btn_Apply.Size = New System.Drawing.Size(112, 34)
        Me.sht_btn_Apply.TabIndex = 7
        Me.sht_btn_Apply.Text = "Apply"
        Me.sht_btn_Apply.Visible = False
        '
        'sht_btn_Cancel
        '
        Me.sht_btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sht_btn_Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_btn_Cancel.Location = New System.Drawing.Point(342, 340)
        Me.sht_btn_Cancel.Name = "sht_btn_Cancel"
        Me.sht_btn_Cancel.Size = New System.Drawing.Size(113, 34)
        Me.sht_btn_Cancel.TabIndex = 6
        Me.sht_btn_Cancel.Text = "Cancel"
        '
        'sht_btn_OK
        '
        Me.sht_btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.sht_btn_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_btn_OK.Location = New System.Drawing.Point(196, 340)
        Me.sht_btn_OK.Name = "sht_btn_OK"
        Me.sht_btn_OK.Size = New System.Drawing.Size(113, 34)
        Me.sht_btn_OK.TabIndex = 5
        Me.sht_btn_OK.Text = "OK"
        '
        'tabControl1
        '
        Me.tabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.sht_TabGeneral, Me.sht_TabColors, Me.sht_TabHeaders, Me.sht_TabGridLines, Me.sht_TabCalc})
        Me.tabControl1.ItemSize = New System.Drawing.Size(49, 18)
        Me.tabControl1.Location = New System.Drawing.Point(15, 15)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(440, 313)
        Me.tabControl1.TabIndex = 4
        '
        'sht_TabGeneral
        '
        Me.sht_TabGeneral.Controls.AddRange(New System.Windows.Forms.Control() {Me.sht_gen_OperationMode, Me.sht_gen_Protect, Me.sht_gen_FrozenRowCount, Me.sht_gen_FrozenColumnCount, Me.sht_gen_FrozenRowCnt, Me.sht_gen_FrozenColCnt, Me.sht_gen_RestrictRows, Me.sht_gen_RestrictColumns, Me.sht_gen_RowCount, Me.sht_gen_ColumnCount, Me.sht_gen_RowCnt, Me.sht_gen_ColCnt})
        Me.sht_TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.sht_TabGeneral.Name = "sht_TabGeneral"
        Me.sht_TabGeneral.Size = New System.Drawing.Size(432, 287)
        Me.sht_TabGeneral.TabIndex = 0
        Me.sht_TabGeneral.Text = "General"
        '
        'sht_gen_OperationMode
        '
        Me.sht_gen_OperationMode.Controls.AddRange(New System.Windows.Forms.Control() {Me.sht_gen_OpMode_ExtendedSelect, Me.sht_gen_OpMode_MultiSelect, Me.sht_gen_OpMode_SingleSelect, Me.sht_gen_OpMode_RowMode, Me.sht_gen_OpMode_ReadOnly, Me.sht_gen_OpMode_Normal})
        Me.sht_gen_OperationMode.Location = New System.Drawing.Point(267, 15)
        Me.sht_gen_OperationMode.Name = "sht_gen_OperationMode"
        Me.sht_gen_OperationMode.Size = New System.Drawing.Size(160, 212)
        Me.sht_gen_OperationMode.TabIndex = 11
        Me.sht_gen_OperationMode.TabStop = False
        Me.sht_gen_OperationMode.Text = "Operation Mode"
        '
        'sht_gen_OpMode_ExtendedSelect
        '
        Me.sht_gen_OpMode_ExtendedSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_OpMode_ExtendedSelect.Location = New System.Drawing.Point(15, 174)
        Me.sht_gen_OpMode_ExtendedSelect.Name = "sht_gen_OpMode_ExtendedSelect"
        Me.sht_gen_OpMode_ExtendedSelect.Size = New System.Drawing.Size(131, 22)
        Me.sht_gen_OpMode_ExtendedSelect.TabIndex = 5
        Me.sht_gen_OpMode_ExtendedSelect.Text = "Extended Select"
        '
        'sht_gen_OpMode_MultiSelect
        '
        Me.sht_gen_OpMode_MultiSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_OpMode_MultiSelect.Location = New System.Drawing.Point(15, 144)
        Me.sht_gen_OpMode_MultiSelect.Name = "sht_gen_OpMode_MultiSelect"
        Me.sht_gen_OpMode_MultiSelect.Size = New System.Drawing.Size(131, 22)
        Me.sht_gen_OpMode_MultiSelect.TabIndex = 4
        Me.sht_gen_OpMode_MultiSelect.Text = "Multi Select"
        '
        'sht_gen_OpMode_SingleSelect
        '
        Me.sht_gen_OpMode_SingleSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_OpMode_SingleSelect.Location = New System.Drawing.Point(15, 114)
        Me.sht_gen_OpMode_SingleSelect.Name = "sht_gen_OpMode_SingleSelect"
        Me.sht_gen_OpMode_SingleSelect.Size = New System.Drawing.Size(131, 21)
        Me.sht_gen_OpMode_SingleSelect.TabIndex = 3
        Me.sht_gen_OpMode_SingleSelect.Text = "Single Select"
        '
        'sht_gen_OpMode_RowMode
        '
        Me.sht_gen_OpMode_RowMode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_OpMode_RowMode.Location = New System.Drawing.Point(15, 83)
        Me.sht_gen_OpMode_RowMode.Name = "sht_gen_OpMode_RowMode"
        Me.sht_gen_OpMode_RowMode.Size = New System.Drawing.Size(131, 22)
        Me.sht_gen_OpMode_RowMode.TabIndex = 2
        Me.sht_gen_OpMode_RowMode.Text = "Row Mode"
        '
        'sht_gen_OpMode_ReadOnly
        '
        Me.sht_gen_OpMode_ReadOnly.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_OpMode_ReadOnly.Location = New System.Drawing.Point(15, 53)
        Me.sht_gen_OpMode_ReadOnly.Name = "sht_gen_OpMode_ReadOnly"
        Me.sht_gen_OpMode_ReadOnly.Size = New System.Drawing.Size(131, 22)
        Me.sht_gen_OpMode_ReadOnly.TabIndex = 1
        Me.sht_gen_OpMode_ReadOnly.Text = "Read Only"
        '
        'sht_gen_OpMode_Normal
        '
        Me.sht_gen_OpMode_Normal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_OpMode_Normal.Location = New System.Drawing.Point(15, 23)
        Me.sht_gen_OpMode_Normal.Name = "sht_gen_OpMode_Normal"
        Me.sht_gen_OpMode_Normal.Size = New System.Drawing.Size(131, 21)
        Me.sht_gen_OpMode_Normal.TabIndex = 0
        Me.sht_gen_OpMode_Normal.Text = "Normal"
        '
        'sht_gen_Protect
        '
        Me.sht_gen_Protect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_Protect.Location = New System.Drawing.Point(15, 189)
        Me.sht_gen_Protect.Name = "sht_gen_Protect"
        Me.sht_gen_Protect.Size = New System.Drawing.Size(219, 22)
        Me.sht_gen_Protect.TabIndex = 10
        Me.sht_gen_Protect.Text = "Protect"
        '
        'sht_gen_FrozenRowCount
        '
        Me.sht_gen_FrozenRowCount.Location = New System.Drawing.Point(168, 159)
        Me.sht_gen_FrozenRowCount.Name = "sht_gen_FrozenRowCount"
        Me.sht_gen_FrozenRowCount.Size = New System.Drawing.Size(90, 20)
        Me.sht_gen_FrozenRowCount.TabIndex = 9
        '
        'sht_gen_FrozenColumnCount
        '
        Me.sht_gen_FrozenColumnCount.Location = New System.Drawing.Point(168, 129)
        Me.sht_gen_FrozenColumnCount.Name = "sht_gen_FrozenColumnCount"
        Me.sht_gen_FrozenColumnCount.Size = New System.Drawing.Size(90, 20)
        Me.sht_gen_FrozenColumnCount.TabIndex = 7
        '
        'sht_gen_FrozenRowCnt
        '
        Me.sht_gen_FrozenRowCnt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_FrozenRowCnt.Location = New System.Drawing.Point(15, 159)
        Me.sht_gen_FrozenRowCnt.Name = "sht_gen_FrozenRowCnt"
        Me.sht_gen_FrozenRowCnt.Size = New System.Drawing.Size(153, 22)
        Me.sht_gen_FrozenRowCnt.TabIndex = 8
        Me.sht_gen_FrozenRowCnt.Text = "Frozen Row Count:"
        '
        'sht_gen_FrozenColCnt
        '
        Me.sht_gen_FrozenColCnt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_FrozenColCnt.Location = New System.Drawing.Point(15, 129)
        Me.sht_gen_FrozenColCnt.Name = "sht_gen_FrozenColCnt"
        Me.sht_gen_FrozenColCnt.Size = New System.Drawing.Size(153, 22)
        Me.sht_gen_FrozenColCnt.TabIndex = 6
        Me.sht_gen_FrozenColCnt.Text = "Frozen Column Count:"
        '
        'sht_gen_RestrictRows
        '
        Me.sht_gen_RestrictRows.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_RestrictRows.Location = New System.Drawing.Point(15, 98)
        Me.sht_gen_RestrictRows.Name = "sht_gen_RestrictRows"
        Me.sht_gen_RestrictRows.Size = New System.Drawing.Size(197, 22)
        Me.sht_gen_RestrictRows.TabIndex = 5
        Me.sht_gen_RestrictRows.Text = "Restrict Rows"
        '
        'sht_gen_RestrictColumns
        '
        Me.sht_gen_RestrictColumns.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_RestrictColumns.Location = New System.Drawing.Point(15, 76)
        Me.sht_gen_RestrictColumns.Name = "sht_gen_RestrictColumns"
        Me.sht_gen_RestrictColumns.Size = New System.Drawing.Size(197, 22)
        Me.sht_gen_RestrictColumns.TabIndex = 4
        Me.sht_gen_RestrictColumns.Text = "Restrict Columns"
        '
        'sht_gen_RowCount
        '
        Me.sht_gen_RowCount.Location = New System.Drawing.Point(168, 45)
        Me.sht_gen_RowCount.Name = "sht_gen_RowCount"
        Me.sht_gen_RowCount.Size = New System.Drawing.Size(88, 20)
        Me.sht_gen_RowCount.TabIndex = 3
        '
        'sht_gen_ColumnCount
        '
        Me.sht_gen_ColumnCount.Location = New System.Drawing.Point(168, 15)
        Me.sht_gen_ColumnCount.Name = "sht_gen_ColumnCount"
        Me.sht_gen_ColumnCount.Size = New System.Drawing.Size(88, 20)
        Me.sht_gen_ColumnCount.TabIndex = 1
        '
        'sht_gen_RowCnt
        '
        Me.sht_gen_RowCnt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_RowCnt.Location = New System.Drawing.Point(15, 45)
        Me.sht_gen_RowCnt.Name = "sht_gen_RowCnt"
        Me.sht_gen_RowCnt.Size = New System.Drawing.Size(153, 22)
        Me.sht_gen_RowCnt.TabIndex = 2
        Me.sht_gen_RowCnt.Text = "Row Count:"
        '
        'sht_gen_ColCnt
        '
        Me.sht_gen_ColCnt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_gen_ColCnt.Location = New System.Drawing.Point(15, 15)
        Me.sht_gen_ColCnt.Name = "sht_gen_ColCnt"
        Me.sht_gen_ColCnt.Size = New System.Drawing.Size(153, 22)
        Me.sht_gen_ColCnt.TabIndex = 0
        Me.sht_gen_ColCnt.Text = "Column Count:"
        '
        'sht_TabColors
        '
        Me.sht_TabColors.Controls.AddRange(New System.Windows.Forms.Control() {Me.sht_clr_SelForeColorSelect, Me.sht_clr_SelBackColorSelect, Me.sht_clr_LockForeColorSelect, Me.sht_clr_LockBackColorSelect, Me.sht_clr_GrayAreaBackColorSelect, Me.sht_clr_SelForeColor, Me.sht_clr_SelBackColor, Me.sht_clr_LockForeColor, Me.sht_clr_LockBackColor, Me.sht_clr_GrayAreaBackColor, Me.sht_clr_SelFore, Me.sht_clr_SelBack, Me.sht_clr_LockFore, Me.sht_clr_LockBack, Me.sht_clr_GrayAreaColor})
        Me.sht_TabColors.Location = New System.Drawing.Point(4, 22)
        Me.sht_TabColors.Name = "sht_TabColors"
        Me.sht_TabColors.Size = New System.Drawing.Size(432, 287)
        Me.sht_TabColors.TabIndex = 3
        Me.sht_TabColors.Text = "Colors"
        Me.sht_TabColors.Visible = False
        '
        'sht_clr_SelForeColorSelect
        '
        Me.sht_clr_SelForeColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_SelForeColorSelect.Location = New System.Drawing.Point(331, 191)
        Me.sht_clr_SelForeColorSelect.Name = "sht_clr_SelForeColorSelect"
        Me.sht_clr_SelForeColorSelect.Size = New System.Drawing.Size(35, 38)
        Me.sht_clr_SelForeColorSelect.TabIndex = 9
        Me.sht_clr_SelForeColorSelect.Text = "..."
        '
        'sht_clr_SelBackColorSelect
        '
        Me.sht_clr_SelBackColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_SelBackColorSelect.Location = New System.Drawing.Point(331, 146)
        Me.sht_clr_SelBackColorSelect.Name = "sht_clr_SelBackColorSelect"
        Me.sht_clr_SelBackColorSelect.Size = New System.Drawing.Size(35, 38)
        Me.sht_clr_SelBackColorSelect.TabIndex = 7
        Me.sht_clr_SelBackColorSelect.Text = "..."
        '
        'sht_clr_LockForeColorSelect
        '
        Me.sht_clr_LockForeColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_LockForeColorSelect.Location = New System.Drawing.Point(331, 100)
        Me.sht_clr_LockForeColorSelect.Name = "sht_clr_LockForeColorSelect"
        Me.sht_clr_LockForeColorSelect.Size = New System.Drawing.Size(35, 38)
        Me.sht_clr_LockForeColorSelect.TabIndex = 5
        Me.sht_clr_LockForeColorSelect.Text = "..."
        '
        'sht_clr_LockBackColorSelect
        '
        Me.sht_clr_LockBackColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_LockBackColorSelect.Location = New System.Drawing.Point(331, 55)
        Me.sht_clr_LockBackColorSelect.Name = "sht_clr_LockBackColorSelect"
        Me.sht_clr_LockBackColorSelect.Size = New System.Drawing.Size(35, 38)
        Me.sht_clr_LockBackColorSelect.TabIndex = 3
        Me.sht_clr_LockBackColorSelect.Text = "..."
        '
        'sht_clr_GrayAreaBackColorSelect
        '
        Me.sht_clr_GrayAreaBackColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_GrayAreaBackColorSelect.Location = New System.Drawing.Point(331, 9)
        Me.sht_clr_GrayAreaBackColorSelect.Name = "sht_clr_GrayAreaBackColorSelect"
        Me.sht_clr_GrayAreaBackColorSelect.Size = New System.Drawing.Size(35, 38)
        Me.sht_clr_GrayAreaBackColorSelect.TabIndex = 1
        Me.sht_clr_GrayAreaBackColorSelect.Text = "..."
        '
        'sht_clr_SelForeColor
        '
        Me.sht_clr_SelForeColor.BackColor = System.Drawing.Color.White
        Me.sht_clr_SelForeColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sht_clr_SelForeColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_SelForeColor.Location = New System.Drawing.Point(195, 189)
        Me.sht_clr_SelForeColor.Name = "sht_clr_SelForeColor"
        Me.sht_clr_SelForeColor.Size = New System.Drawing.Size(132, 42)
        Me.sht_clr_SelForeColor.TabIndex = 9
        Me.sht_clr_SelForeColor.TabStop = False
        '
        'sht_clr_SelBackColor
        '
        Me.sht_clr_SelBackColor.BackColor = System.Drawing.Color.White
        Me.sht_clr_SelBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sht_clr_SelBackColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_SelBackColor.Location = New System.Drawing.Point(195, 144)
        Me.sht_clr_SelBackColor.Name = "sht_clr_SelBackColor"
        Me.sht_clr_SelBackColor.Size = New System.Drawing.Size(132, 42)
        Me.sht_clr_SelBackColor.TabIndex = 8
        Me.sht_clr_SelBackColor.TabStop = False
        '
        'sht_clr_LockForeColor
        '
        Me.sht_clr_LockForeColor.BackColor = System.Drawing.Color.White
        Me.sht_clr_LockForeColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sht_clr_LockForeColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_LockForeColor.Location = New System.Drawing.Point(195, 98)
        Me.sht_clr_LockForeColor.Name = "sht_clr_LockForeColor"
        Me.sht_clr_LockForeColor.Size = New System.Drawing.Size(132, 42)
        Me.sht_clr_LockForeColor.TabIndex = 7
        Me.sht_clr_LockForeColor.TabStop = False
        '
        'sht_clr_LockBackColor
        '
        Me.sht_clr_LockBackColor.BackColor = System.Drawing.Color.White
        Me.sht_clr_LockBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sht_clr_LockBackColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_LockBackColor.Location = New System.Drawing.Point(195, 53)
        Me.sht_clr_LockBackColor.Name = "sht_clr_LockBackColor"
        Me.sht_clr_LockBackColor.Size = New System.Drawing.Size(132, 42)
        Me.sht_clr_LockBackColor.TabIndex = 6
        Me.sht_clr_LockBackColor.TabStop = False
        '
        'sht_clr_GrayAreaBackColor
        '
        Me.sht_clr_GrayAreaBackColor.BackColor = System.Drawing.Color.White
        Me.sht_clr_GrayAreaBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sht_clr_GrayAreaBackColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_GrayAreaBackColor.Location = New System.Drawing.Point(195, 8)
        Me.sht_clr_GrayAreaBackColor.Name = "sht_clr_GrayAreaBackColor"
        Me.sht_clr_GrayAreaBackColor.Size = New System.Drawing.Size(132, 41)
        Me.sht_clr_GrayAreaBackColor.TabIndex = 5
        Me.sht_clr_GrayAreaBackColor.TabStop = False
        '
        'sht_clr_SelFore
        '
        Me.sht_clr_SelFore.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_SelFore.Location = New System.Drawing.Point(15, 200)
        Me.sht_clr_SelFore.Name = "sht_clr_SelFore"
        Me.sht_clr_SelFore.Size = New System.Drawing.Size(175, 22)
        Me.sht_clr_SelFore.TabIndex = 8
        Me.sht_clr_SelFore.Text = "SelectionForeColor:"
        '
        'sht_clr_SelBack
        '
        Me.sht_clr_SelBack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_SelBack.Location = New System.Drawing.Point(15, 154)
        Me.sht_clr_SelBack.Name = "sht_clr_SelBack"
        Me.sht_clr_SelBack.Size = New System.Drawing.Size(175, 22)
        Me.sht_clr_SelBack.TabIndex = 6
        Me.sht_clr_SelBack.Text = "SelectionBackColor:"
        '
        'sht_clr_LockFore
        '
        Me.sht_clr_LockFore.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_LockFore.Location = New System.Drawing.Point(15, 109)
        Me.sht_clr_LockFore.Name = "sht_clr_LockFore"
        Me.sht_clr_LockFore.Size = New System.Drawing.Size(175, 22)
        Me.sht_clr_LockFore.TabIndex = 4
        Me.sht_clr_LockFore.Text = "LockForeColor:"
        '
        'sht_clr_LockBack
        '
        Me.sht_clr_LockBack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_LockBack.Location = New System.Drawing.Point(15, 63)
        Me.sht_clr_LockBack.Name = "sht_clr_LockBack"
        Me.sht_clr_LockBack.Size = New System.Drawing.Size(175, 22)
        Me.sht_clr_LockBack.TabIndex = 2
        Me.sht_clr_LockBack.Text = "LockBackColor:"
        '
        'sht_clr_GrayAreaColor
        '
        Me.sht_clr_GrayAreaColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_clr_GrayAreaColor.Location = New System.Drawing.Point(15, 18)
        Me.sht_clr_GrayAreaColor.Name = "sht_clr_GrayAreaColor"
        Me.sht_clr_GrayAreaColor.Size = New System.Drawing.Size(175, 22)
        Me.sht_clr_GrayAreaColor.TabIndex = 0
        Me.sht_clr_GrayAreaColor.Text = "GrayAreaBackColor:"
        '
        'sht_TabHeaders
        '
        Me.sht_TabHeaders.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabControl2})
        Me.sht_TabHeaders.Location = New System.Drawing.Point(4, 22)
        Me.sht_TabHeaders.Name = "sht_TabHeaders"
        Me.sht_TabHeaders.Size = New System.Drawing.Size(432, 287)
        Me.sht_TabHeaders.TabIndex = 1
        Me.sht_TabHeaders.Text = "Headers"
        Me.sht_TabHeaders.Visible = False
        '
        'tabControl2
        '
        Me.tabControl2.Controls.AddRange(New System.Windows.Forms.Control() {Me.sht_TabColHdr, Me.sht_TabRowHdr})
        Me.tabControl2.ItemSize = New System.Drawing.Size(57, 21)
        Me.tabControl2.Location = New System.Drawing.Point(15, 15)
        Me.tabControl2.Name = "tabControl2"
        Me.tabControl2.SelectedIndex = 0
        Me.tabControl2.Size = New System.Drawing.Size(358, 235)
        Me.tabControl2.TabIndex = 0
        '
        'sht_TabColHdr
        '
        Me.sht_TabColHdr.Controls.AddRange(New System.Windows.Forms.Control() {Me.sht_hdr_Column_HeaderAutoText_Letters, Me.sht_hdr_Column_HeaderAutoText_Numbers, Me.sht_hdr_Column_HeaderAutoText_Blank, Me.sht_hdr_Column_HeaderVisible, Me.sht_hdr_Column_HeaderStartColumnNumber, Me.sht_hdr_ColStartingNumber, Me.sht_hdr_Column_HeaderAutoIndex, Me.sht_hdr_ColAutoIndex, Me.sht_hdr_ColAutoText, Me.sht_hdr_Column_HeaderRowCount, Me.sht_hdr_ColRowCount})
        Me.sht_TabColHdr.Location = New System.Drawing.Point(4, 25)
        Me.sht_TabColHdr.Name = "sht_TabColHdr"
        Me.sht_TabColHdr.Size = New System.Drawing.Size(350, 206)
        Me.sht_TabColHdr.TabIndex = 0
        Me.sht_TabColHdr.Text = "Column"
        '
        'sht_hdr_Column_HeaderAutoText_Letters
        '
        Me.sht_hdr_Column_HeaderAutoText_Letters.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_Column_HeaderAutoText_Letters.Location = New System.Drawing.Point(241, 76)
        Me.sht_hdr_Column_HeaderAutoText_Letters.Name = "sht_hdr_Column_HeaderAutoText_Letters"
        Me.sht_hdr_Column_HeaderAutoText_Letters.Size = New System.Drawing.Size(80, 22)
        Me.sht_hdr_Column_HeaderAutoText_Letters.TabIndex = 6
        Me.sht_hdr_Column_HeaderAutoText_Letters.Text = "Letters"
        '
        'sht_hdr_Column_HeaderAutoText_Numbers
        '
        Me.sht_hdr_Column_HeaderAutoText_Numbers.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_Column_HeaderAutoText_Numbers.Location = New System.Drawing.Point(146, 76)
        Me.sht_hdr_Column_HeaderAutoText_Numbers.Name = "sht_hdr_Column_HeaderAutoText_Numbers"
        Me.sht_hdr_Column_HeaderAutoText_Numbers.Size = New System.Drawing.Size(88, 22)
        Me.sht_hdr_Column_HeaderAutoText_Numbers.TabIndex = 5
        Me.sht_hdr_Column_HeaderAutoText_Numbers.Text = "Numbers"
        '
        'sht_hdr_Column_HeaderAutoText_Blank
        '
        Me.sht_hdr_Column_HeaderAutoText_Blank.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_Column_HeaderAutoText_Blank.Location = New System.Drawing.Point(51, 76)
        Me.sht_hdr_Column_HeaderAutoText_Blank.Name = "sht_hdr_Column_HeaderAutoText_Blank"
        Me.sht_hdr_Column_HeaderAutoText_Blank.Size = New System.Drawing.Size(88, 22)
        Me.sht_hdr_Column_HeaderAutoText_Blank.TabIndex = 4
        Me.sht_hdr_Column_HeaderAutoText_Blank.Text = "Blank"
        '
        'sht_hdr_Column_HeaderVisible
        '
        Me.sht_hdr_Column_HeaderVisible.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_Column_HeaderVisible.Location = New System.Drawing.Point(7, 167)
        Me.sht_hdr_Column_HeaderVisible.Name = "sht_hdr_Column_HeaderVisible"
        Me.sht_hdr_Column_HeaderVisible.Size = New System.Drawing.Size(189, 21)
        Me.sht_hdr_Column_HeaderVisible.TabIndex = 11
        Me.sht_hdr_Column_HeaderVisible.Text = "ColumnHeaderVisible"
        '
        'sht_hdr_Column_HeaderStartColumnNumber
        '
        Me.sht_hdr_Column_HeaderStartColumnNumber.Location = New System.Drawing.Point(241, 136)
        Me.sht_hdr_Column_HeaderStartColumnNumber.Name = "sht_hdr_Column_HeaderStartColumnNumber"
        Me.sht_hdr_Column_HeaderStartColumnNumber.Size = New System.Drawing.Size(78, 20)
        Me.sht_hdr_Column_HeaderStartColumnNumber.TabIndex = 10
        '
        'sht_hdr_ColStartingNumber
        '
        Me.sht_hdr_ColStartingNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_ColStartingNumber.Location = New System.Drawing.Point(7, 136)
        Me.sht_hdr_ColStartingNumber.Name = "sht_hdr_ColStartingNumber"
        Me.sht_hdr_ColStartingNumber.Size = New System.Drawing.Size(217, 22)
        Me.sht_hdr_ColStartingNumber.TabIndex = 9
        Me.sht_hdr_ColStartingNumber.Text = "StartingColumnNumber:"
        '
        'sht_hdr_Column_HeaderAutoIndex
        '
        Me.sht_hdr_Column_HeaderAutoIndex.Location = New System.Drawing.Point(241, 106)
        Me.sht_hdr_Column_HeaderAutoIndex.Name = "sht_hdr_Column_HeaderAutoIndex"
        Me.sht_hdr_Column_HeaderAutoIndex.Size = New System.Drawing.Size(78, 20)
        Me.sht_hdr_Column_HeaderAutoIndex.TabIndex = 8
        '
        'sht_hdr_ColAutoIndex
        '
        Me.sht_hdr_ColAutoIndex.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_ColAutoIndex.Location = New System.Drawing.Point(7, 106)
        Me.sht_hdr_ColAutoIndex.Name = "sht_hdr_ColAutoIndex"
        Me.sht_hdr_ColAutoIndex.Size = New System.Drawing.Size(217, 22)
        Me.sht_hdr_ColAutoIndex.TabIndex = 7
        Me.sht_hdr_ColAutoIndex.Text = "ColumnHeaderAutoIndex:"
        '
        'sht_hdr_ColAutoText
        '
        Me.sht_hdr_ColAutoText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_ColAutoText.Location = New System.Drawing.Point(7, 45)
        Me.sht_hdr_ColAutoText.Name = "sht_hdr_ColAutoText"
        Me.sht_hdr_ColAutoText.Size = New System.Drawing.Size(217, 22)
        Me.sht_hdr_ColAutoText.TabIndex = 3
        Me.sht_hdr_ColAutoText.Text = "ColumnHeaderAutoText:"
        '
        'sht_hdr_Column_HeaderRowCount
        '
        Me.sht_hdr_Column_HeaderRowCount.Location = New System.Drawing.Point(241, 15)
        Me.sht_hdr_Column_HeaderRowCount.Name = "sht_hdr_Column_HeaderRowCount"
        Me.sht_hdr_Column_HeaderRowCount.Size = New System.Drawing.Size(78, 20)
        Me.sht_hdr_Column_HeaderRowCount.TabIndex = 2
        '
        'sht_hdr_ColRowCount
        '
        Me.sht_hdr_ColRowCount.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_ColRowCount.Location = New System.Drawing.Point(7, 15)
        Me.sht_hdr_ColRowCount.Name = "sht_hdr_ColRowCount"
        Me.sht_hdr_ColRowCount.Size = New System.Drawing.Size(217, 22)
        Me.sht_hdr_ColRowCount.TabIndex = 1
        Me.sht_hdr_ColRowCount.Text = "ColumnHeaderRowCount:"
        '
        'sht_TabRowHdr
        '
        Me.sht_TabRowHdr.Controls.AddRange(New System.Windows.Forms.Control() {Me.sht_hdr_Row_HeaderAutoText_Letters, Me.sht_hdr_Row_HeaderAutoText_Numbers, Me.sht_hdr_Row_HeaderAutoText_Blank, Me.sht_hdr_Row_HeaderVisible, Me.sht_hdr_Row_HeaderStartRowNumber, Me.sht_hdr_RowStartingNumber, Me.sht_hdr_Row_HeaderAutoIndex, Me.sht_hdr_RowAutoIndex, Me.sht_hdr_RowAutoText, Me.sht_hdr_Row_HeaderColumnCount, Me.sht_hdr_RowColCnt})
        Me.sht_TabRowHdr.Location = New System.Drawing.Point(4, 25)
        Me.sht_TabRowHdr.Name = "sht_TabRowHdr"
        Me.sht_TabRowHdr.Size = New System.Drawing.Size(350, 206)
        Me.sht_TabRowHdr.TabIndex = 1
        Me.sht_TabRowHdr.Text = "Row"
        Me.sht_TabRowHdr.Visible = False
        '
        'sht_hdr_Row_HeaderAutoText_Letters
        '
        Me.sht_hdr_Row_HeaderAutoText_Letters.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_Row_HeaderAutoText_Letters.Location = New System.Drawing.Point(241, 76)
        Me.sht_hdr_Row_HeaderAutoText_Letters.Name = "sht_hdr_Row_HeaderAutoText_Letters"
        Me.sht_hdr_Row_HeaderAutoText_Letters.Size = New System.Drawing.Size(80, 22)
        Me.sht_hdr_Row_HeaderAutoText_Letters.TabIndex = 18
        Me.sht_hdr_Row_HeaderAutoText_Letters.Text = "Letters"
        '
        'sht_hdr_Row_HeaderAutoText_Numbers
        '
        Me.sht_hdr_Row_HeaderAutoText_Numbers.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_Row_HeaderAutoText_Numbers.Location = New System.Drawing.Point(146, 76)
        Me.sht_hdr_Row_HeaderAutoText_Numbers.Name = "sht_hdr_Row_HeaderAutoText_Numbers"
        Me.sht_hdr_Row_HeaderAutoText_Numbers.Size = New System.Drawing.Size(88, 22)
        Me.sht_hdr_Row_HeaderAutoText_Numbers.TabIndex = 17
        Me.sht_hdr_Row_HeaderAutoText_Numbers.Text = "Numbers"
        '
        'sht_hdr_Row_HeaderAutoText_Blank
        '
        Me.sht_hdr_Row_HeaderAutoText_Blank.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_Row_HeaderAutoText_Blank.Location = New System.Drawing.Point(51, 76)
        Me.sht_hdr_Row_HeaderAutoText_Blank.Name = "sht_hdr_Row_HeaderAutoText_Blank"
        Me.sht_hdr_Row_HeaderAutoText_Blank.Size = New System.Drawing.Size(88, 22)
        Me.sht_hdr_Row_HeaderAutoText_Blank.TabIndex = 16
        Me.sht_hdr_Row_HeaderAutoText_Blank.Text = "Blank"
        '
        'sht_hdr_Row_HeaderVisible
        '
        Me.sht_hdr_Row_HeaderVisible.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_Row_HeaderVisible.Location = New System.Drawing.Point(7, 167)
        Me.sht_hdr_Row_HeaderVisible.Name = "sht_hdr_Row_HeaderVisible"
        Me.sht_hdr_Row_HeaderVisible.Size = New System.Drawing.Size(189, 21)
        Me.sht_hdr_Row_HeaderVisible.TabIndex = 23
        Me.sht_hdr_Row_HeaderVisible.Text = "RowHeaderVisible"
        '
        'sht_hdr_Row_HeaderStartRowNumber
        '
        Me.sht_hdr_Row_HeaderStartRowNumber.Location = New System.Drawing.Point(241, 136)
        Me.sht_hdr_Row_HeaderStartRowNumber.Name = "sht_hdr_Row_HeaderStartRowNumber"
        Me.sht_hdr_Row_HeaderStartRowNumber.Size = New System.Drawing.Size(78, 20)
        Me.sht_hdr_Row_HeaderStartRowNumber.TabIndex = 22
        '
        'sht_hdr_RowStartingNumber
        '
        Me.sht_hdr_RowStartingNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_RowStartingNumber.Location = New System.Drawing.Point(7, 136)
        Me.sht_hdr_RowStartingNumber.Name = "sht_hdr_RowStartingNumber"
        Me.sht_hdr_RowStartingNumber.Size = New System.Drawing.Size(217, 22)
        Me.sht_hdr_RowStartingNumber.TabIndex = 21
        Me.sht_hdr_RowStartingNumber.Text = "StartingRowNumber:"
        '
        'sht_hdr_Row_HeaderAutoIndex
        '
        Me.sht_hdr_Row_HeaderAutoIndex.Location = New System.Drawing.Point(241, 106)
        Me.sht_hdr_Row_HeaderAutoIndex.Name = "sht_hdr_Row_HeaderAutoIndex"
        Me.sht_hdr_Row_HeaderAutoIndex.Size = New System.Drawing.Size(78, 20)
        Me.sht_hdr_Row_HeaderAutoIndex.TabIndex = 20
        '
        'sht_hdr_RowAutoIndex
        '
        Me.sht_hdr_RowAutoIndex.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_RowAutoIndex.Location = New System.Drawing.Point(7, 106)
        Me.sht_hdr_RowAutoIndex.Name = "sht_hdr_RowAutoIndex"
        Me.sht_hdr_RowAutoIndex.Size = New System.Drawing.Size(217, 22)
        Me.sht_hdr_RowAutoIndex.TabIndex = 19
        Me.sht_hdr_RowAutoIndex.Text = "RowHeaderAutoIndex:"
        '
        'sht_hdr_RowAutoText
        '
        Me.sht_hdr_RowAutoText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_RowAutoText.Location = New System.Drawing.Point(7, 45)
        Me.sht_hdr_RowAutoText.Name = "sht_hdr_RowAutoText"
        Me.sht_hdr_RowAutoText.Size = New System.Drawing.Size(217, 22)
        Me.sht_hdr_RowAutoText.TabIndex = 15
        Me.sht_hdr_RowAutoText.Text = "RowHeaderAutoText:"
        '
        'sht_hdr_Row_HeaderColumnCount
        '
        Me.sht_hdr_Row_HeaderColumnCount.Location = New System.Drawing.Point(241, 15)
        Me.sht_hdr_Row_HeaderColumnCount.Name = "sht_hdr_Row_HeaderColumnCount"
        Me.sht_hdr_Row_HeaderColumnCount.Size = New System.Drawing.Size(78, 20)
        Me.sht_hdr_Row_HeaderColumnCount.TabIndex = 14
        '
        'sht_hdr_RowColCnt
        '
        Me.sht_hdr_RowColCnt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_hdr_RowColCnt.Location = New System.Drawing.Point(7, 15)
        Me.sht_hdr_RowColCnt.Name = "sht_hdr_RowColCnt"
        Me.sht_hdr_RowColCnt.Size = New System.Drawing.Size(217, 22)
        Me.sht_hdr_RowColCnt.TabIndex = 13
        Me.sht_hdr_RowColCnt.Text = "RowHeaderColumnCount:"
        '
        'sht_TabGridLines
        '
        Me.sht_TabGridLines.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabControl3})
        Me.sht_TabGridLines.Location = New System.Drawing.Point(4, 22)
        Me.sht_TabGridLines.Name = "sht_TabGridLines"
        Me.sht_TabGridLines.Size = New System.Drawing.Size(432, 287)
        Me.sht_TabGridLines.TabIndex = 2
        Me.sht_TabGridLines.Text = "Grid Lines"
        Me.sht_TabGridLines.Visible = False
        '
        'tabControl3
        '
        Me.tabControl3.Controls.AddRange(New System.Windows.Forms.Control() {Me.sht_grd_TabHorz, Me.sht_grd_TabVert})
        Me.tabControl3.ItemSize = New System.Drawing.Size(72, 21)
        Me.tabControl3.Location = New System.Drawing.Point(15, 15)
        Me.tabControl3.Name = "tabControl3"
        Me.tabControl3.SelectedIndex = 0
        Me.tabControl3.Size = New System.Drawing.Size(380, 258)
        Me.tabControl3.TabIndex = 0
        '
        'sht_grd_TabHorz
        '
        Me.sht_grd_TabHorz.Controls.AddRange(New System.Windows.Forms.Control() {Me.sht_grd_Horz_Width, Me.sht_grd_Horz_Type_Raised, Me.sht_grd_Horz_Type_Lowered, Me.sht_grd_Horz_Type_Flat, Me.sht_grd_Horz_Type_None, Me.sht_grd_HorzWidth, Me.sht_grd_HorzType, Me.sht_grd_Horz_ShadowColorSelect, Me.sht_grd_Horz_HighlightColorSelect, Me.sht_grd_Horz_ColorSelect, Me.sht_grd_Horz_ShadowColor, Me.sht_grd_Horz_HighlightColor, Me.sht_grd_Horz_Color, Me.sht_grd_HorzShadowColor, Me.sht_grd_HorzHighlightColor, Me.sht_grd_HorzColor})
        Me.sht_grd_TabHorz.Location = New System.Drawing.Point(4, 25)
        Me.sht_grd_TabHorz.Name = "sht_grd_TabHorz"
        Me.sht_grd_TabHorz.Size = New System.Drawing.Size(372, 229)
        Me.sht_grd_TabHorz.TabIndex = 0
        Me.sht_grd_TabHorz.Text = "Horizontal"
        '
        'sht_grd_Horz_Width
        '
        Me.sht_grd_Horz_Width.Location = New System.Drawing.Point(37, 184)
        Me.sht_grd_Horz_Width.Name = "sht_grd_Horz_Width"
        Me.sht_grd_Horz_Width.Size = New System.Drawing.Size(89, 20)
        Me.sht_grd_Horz_Width.TabIndex = 8
        '
        'sht_grd_Horz_Type_Raised
        '
        Me.sht_grd_Horz_Type_Raised.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Horz_Type_Raised.Location = New System.Drawing.Point(259, 205)
        Me.sht_grd_Horz_Type_Raised.Name = "sht_grd_Horz_Type_Raised"
        Me.sht_grd_Horz_Type_Raised.Size = New System.Drawing.Size(95, 22)
        Me.sht_grd_Horz_Type_Raised.TabIndex = 13
        Me.sht_grd_Horz_Type_Raised.Text = "Raised"
        '
        'sht_grd_Horz_Type_Lowered
        '
        Me.sht_grd_Horz_Type_Lowered.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Horz_Type_Lowered.Location = New System.Drawing.Point(259, 176)
        Me.sht_grd_Horz_Type_Lowered.Name = "sht_grd_Horz_Type_Lowered"
        Me.sht_grd_Horz_Type_Lowered.Size = New System.Drawing.Size(95, 22)
        Me.sht_grd_Horz_Type_Lowered.TabIndex = 11
        Me.sht_grd_Horz_Type_Lowered.Text = "Lowered"
        '
        'sht_grd_Horz_Type_Flat
        '
        Me.sht_grd_Horz_Type_Flat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Horz_Type_Flat.Location = New System.Drawing.Point(164, 205)
        Me.sht_grd_Horz_Type_Flat.Name = "sht_grd_Horz_Type_Flat"
        Me.sht_grd_Horz_Type_Flat.Size = New System.Drawing.Size(88, 22)
        Me.sht_grd_Horz_Type_Flat.TabIndex = 12
        Me.sht_grd_Horz_Type_Flat.Text = "Flat"
        '
        'sht_grd_Horz_Type_None
        '
        Me.sht_grd_Horz_Type_None.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Horz_Type_None.Location = New System.Drawing.Point(164, 176)
        Me.sht_grd_Horz_Type_None.Name = "sht_grd_Horz_Type_None"
        Me.sht_grd_Horz_Type_None.Size = New System.Drawing.Size(88, 22)
        Me.sht_grd_Horz_Type_None.TabIndex = 10
        Me.sht_grd_Horz_Type_None.Text = "None"
        '
        'sht_grd_HorzWidth
        '
        Me.sht_grd_HorzWidth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_HorzWidth.Location = New System.Drawing.Point(15, 148)
        Me.sht_grd_HorzWidth.Name = "sht_grd_HorzWidth"
        Me.sht_grd_HorzWidth.Size = New System.Drawing.Size(127, 21)
        Me.sht_grd_HorzWidth.TabIndex = 7
        Me.sht_grd_HorzWidth.Text = "Width:"
        '
        'sht_grd_HorzType
        '
        Me.sht_grd_HorzType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_HorzType.Location = New System.Drawing.Point(163, 148)
        Me.sht_grd_HorzType.Name = "sht_grd_HorzType"
        Me.sht_grd_HorzType.Size = New System.Drawing.Size(128, 21)
        Me.sht_grd_HorzType.TabIndex = 9
        Me.sht_grd_HorzType.Text = "Type:"
        '
        'sht_grd_Horz_ShadowColorSelect
        '
        Me.sht_grd_Horz_ShadowColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Horz_ShadowColorSelect.Location = New System.Drawing.Point(318, 102)
        Me.sht_grd_Horz_ShadowColorSelect.Name = "sht_grd_Horz_ShadowColorSelect"
        Me.sht_grd_Horz_ShadowColorSelect.Size = New System.Drawing.Size(34, 38)
        Me.sht_grd_Horz_ShadowColorSelect.TabIndex = 6
        Me.sht_grd_Horz_ShadowColorSelect.Text = "..."
        '
        'sht_grd_Horz_HighlightColorSelect
        '
        Me.sht_grd_Horz_HighlightColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Horz_HighlightColorSelect.Location = New System.Drawing.Point(318, 57)
        Me.sht_grd_Horz_HighlightColorSelect.Name = "sht_grd_Horz_HighlightColorSelect"
        Me.sht_grd_Horz_HighlightColorSelect.Size = New System.Drawing.Size(34, 38)
        Me.sht_grd_Horz_HighlightColorSelect.TabIndex = 4
        Me.sht_grd_Horz_HighlightColorSelect.Text = "..."
        '
        'sht_grd_Horz_ColorSelect
        '
        Me.sht_grd_Horz_ColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Horz_ColorSelect.Location = New System.Drawing.Point(318, 11)
        Me.sht_grd_Horz_ColorSelect.Name = "sht_grd_Horz_ColorSelect"
        Me.sht_grd_Horz_ColorSelect.Size = New System.Drawing.Size(34, 38)
        Me.sht_grd_Horz_ColorSelect.TabIndex = 2
        Me.sht_grd_Horz_ColorSelect.Text = "..."
        '
        'sht_grd_Horz_ShadowColor
        '
        Me.sht_grd_Horz_ShadowColor.BackColor = System.Drawing.Color.White
        Me.sht_grd_Horz_ShadowColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sht_grd_Horz_ShadowColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Horz_ShadowColor.Location = New System.Drawing.Point(183, 100)
        Me.sht_grd_Horz_ShadowColor.Name = "sht_grd_Horz_ShadowColor"
        Me.sht_grd_Horz_ShadowColor.Size = New System.Drawing.Size(131, 42)
        Me.sht_grd_Horz_ShadowColor.TabIndex = 18
        Me.sht_grd_Horz_ShadowColor.TabStop = False
        '
        'sht_grd_Horz_HighlightColor
        '
        Me.sht_grd_Horz_HighlightColor.BackColor = System.Drawing.Color.White
        Me.sht_grd_Horz_HighlightColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sht_grd_Horz_HighlightColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Horz_HighlightColor.Location = New System.Drawing.Point(183, 55)
        Me.sht_grd_Horz_HighlightColor.Name = "sht_grd_Horz_HighlightColor"
        Me.sht_grd_Horz_HighlightColor.Size = New System.Drawing.Size(131, 42)
        Me.sht_grd_Horz_HighlightColor.TabIndex = 17
        Me.sht_grd_Horz_HighlightColor.TabStop = False
        '
        'sht_grd_Horz_Color
        '
        Me.sht_grd_Horz_Color.BackColor = System.Drawing.Color.White
        Me.sht_grd_Horz_Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sht_grd_Horz_Color.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Horz_Color.Location = New System.Drawing.Point(183, 9)
        Me.sht_grd_Horz_Color.Name = "sht_grd_Horz_Color"
        Me.sht_grd_Horz_Color.Size = New System.Drawing.Size(131, 42)
        Me.sht_grd_Horz_Color.TabIndex = 16
        Me.sht_grd_Horz_Color.TabStop = False
        '
        'sht_grd_HorzShadowColor
        '
        Me.sht_grd_HorzShadowColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_HorzShadowColor.Location = New System.Drawing.Point(15, 111)
        Me.sht_grd_HorzShadowColor.Name = "sht_grd_HorzShadowColor"
        Me.sht_grd_HorzShadowColor.Size = New System.Drawing.Size(146, 22)
        Me.sht_grd_HorzShadowColor.TabIndex = 5
        Me.sht_grd_HorzShadowColor.Text = "ShadowColor:"
        '
        'sht_grd_HorzHighlightColor
        '
        Me.sht_grd_HorzHighlightColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_HorzHighlightColor.Location = New System.Drawing.Point(15, 65)
        Me.sht_grd_HorzHighlightColor.Name = "sht_grd_HorzHighlightColor"
        Me.sht_grd_HorzHighlightColor.Size = New System.Drawing.Size(146, 22)
        Me.sht_grd_HorzHighlightColor.TabIndex = 3
        Me.sht_grd_HorzHighlightColor.Text = "HighlightColor:"
        '
        'sht_grd_HorzColor
        '
        Me.sht_grd_HorzColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_HorzColor.Location = New System.Drawing.Point(15, 20)
        Me.sht_grd_HorzColor.Name = "sht_grd_HorzColor"
        Me.sht_grd_HorzColor.Size = New System.Drawing.Size(146, 22)
        Me.sht_grd_HorzColor.TabIndex = 1
        Me.sht_grd_HorzColor.Text = "Color:"
        '
        'sht_grd_TabVert
        '
        Me.sht_grd_TabVert.Controls.AddRange(New System.Windows.Forms.Control() {Me.sht_grd_Vert_Width, Me.sht_grd_Vert_Type_Raised, Me.sht_grd_Vert_Type_Lowered, Me.sht_grd_Vert_Type_Flat, Me.sht_grd_Vert_Type_None, Me.sht_grd_VertWidth, Me.sht_grd_VertType, Me.sht_grd_Vert_ShadowColorSelect, Me.sht_grd_Vert_HighlightColorSelect, Me.sht_grd_Vert_ColorSelect, Me.sht_grd_Vert_ShadowColor, Me.sht_grd_Vert_HighlightColor, Me.sht_grd_Vert_Color, Me.sht_grd_VertShadowColor, Me.sht_grd_VertHighlightColor, Me.sht_grd_VertColor})
        Me.sht_grd_TabVert.Location = New System.Drawing.Point(4, 25)
        Me.sht_grd_TabVert.Name = "sht_grd_TabVert"
        Me.sht_grd_TabVert.Size = New System.Drawing.Size(372, 229)
        Me.sht_grd_TabVert.TabIndex = 1
        Me.sht_grd_TabVert.Text = "Vertical"
        Me.sht_grd_TabVert.Visible = False
        '
        'sht_grd_Vert_Width
        '
        Me.sht_grd_Vert_Width.Location = New System.Drawing.Point(37, 184)
        Me.sht_grd_Vert_Width.Name = "sht_grd_Vert_Width"
        Me.sht_grd_Vert_Width.Size = New System.Drawing.Size(89, 20)
        Me.sht_grd_Vert_Width.TabIndex = 21
        '
        'sht_grd_Vert_Type_Raised
        '
        Me.sht_grd_Vert_Type_Raised.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Vert_Type_Raised.Location = New System.Drawing.Point(259, 205)
        Me.sht_grd_Vert_Type_Raised.Name = "sht_grd_Vert_Type_Raised"
        Me.sht_grd_Vert_Type_Raised.Size = New System.Drawing.Size(95, 22)
        Me.sht_grd_Vert_Type_Raised.TabIndex = 26
        Me.sht_grd_Vert_Type_Raised.Text = "Raised"
        '
        'sht_grd_Vert_Type_Lowered
        '
        Me.sht_grd_Vert_Type_Lowered.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Vert_Type_Lowered.Location = New System.Drawing.Point(259, 176)
        Me.sht_grd_Vert_Type_Lowered.Name = "sht_grd_Vert_Type_Lowered"
        Me.sht_grd_Vert_Type_Lowered.Size = New System.Drawing.Size(95, 22)
        Me.sht_grd_Vert_Type_Lowered.TabIndex = 24
        Me.sht_grd_Vert_Type_Lowered.Text = "Lowered"
        '
        'sht_grd_Vert_Type_Flat
        '
        Me.sht_grd_Vert_Type_Flat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Vert_Type_Flat.Location = New System.Drawing.Point(164, 205)
        Me.sht_grd_Vert_Type_Flat.Name = "sht_grd_Vert_Type_Flat"
        Me.sht_grd_Vert_Type_Flat.Size = New System.Drawing.Size(88, 22)
        Me.sht_grd_Vert_Type_Flat.TabIndex = 25
        Me.sht_grd_Vert_Type_Flat.Text = "Flat"
        '
        'sht_grd_Vert_Type_None
        '
        Me.sht_grd_Vert_Type_None.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Vert_Type_None.Location = New System.Drawing.Point(164, 176)
        Me.sht_grd_Vert_Type_None.Name = "sht_grd_Vert_Type_None"
        Me.sht_grd_Vert_Type_None.Size = New System.Drawing.Size(88, 22)
        Me.sht_grd_Vert_Type_None.TabIndex = 23
        Me.sht_grd_Vert_Type_None.Text = "None"
        '
        'sht_grd_VertWidth
        '
        Me.sht_grd_VertWidth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_VertWidth.Location = New System.Drawing.Point(15, 148)
        Me.sht_grd_VertWidth.Name = "sht_grd_VertWidth"
        Me.sht_grd_VertWidth.Size = New System.Drawing.Size(127, 21)
        Me.sht_grd_VertWidth.TabIndex = 20
        Me.sht_grd_VertWidth.Text = "Width:"
        '
        'sht_grd_VertType
        '
        Me.sht_grd_VertType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_VertType.Location = New System.Drawing.Point(163, 148)
        Me.sht_grd_VertType.Name = "sht_grd_VertType"
        Me.sht_grd_VertType.Size = New System.Drawing.Size(128, 21)
        Me.sht_grd_VertType.TabIndex = 22
        Me.sht_grd_VertType.Text = "Type:"
        '
        'sht_grd_Vert_ShadowColorSelect
        '
        Me.sht_grd_Vert_ShadowColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Vert_ShadowColorSelect.Location = New System.Drawing.Point(318, 102)
        Me.sht_grd_Vert_ShadowColorSelect.Name = "sht_grd_Vert_ShadowColorSelect"
        Me.sht_grd_Vert_ShadowColorSelect.Size = New System.Drawing.Size(34, 38)
        Me.sht_grd_Vert_ShadowColorSelect.TabIndex = 19
        Me.sht_grd_Vert_ShadowColorSelect.Text = "..."
        '
        'sht_grd_Vert_HighlightColorSelect
        '
        Me.sht_grd_Vert_HighlightColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Vert_HighlightColorSelect.Location = New System.Drawing.Point(318, 57)
        Me.sht_grd_Vert_HighlightColorSelect.Name = "sht_grd_Vert_HighlightColorSelect"
        Me.sht_grd_Vert_HighlightColorSelect.Size = New System.Drawing.Size(34, 38)
        Me.sht_grd_Vert_HighlightColorSelect.TabIndex = 17
        Me.sht_grd_Vert_HighlightColorSelect.Text = "..."
        '
        'sht_grd_Vert_ColorSelect
        '
        Me.sht_grd_Vert_ColorSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Vert_ColorSelect.Location = New System.Drawing.Point(318, 11)
        Me.sht_grd_Vert_ColorSelect.Name = "sht_grd_Vert_ColorSelect"
        Me.sht_grd_Vert_ColorSelect.Size = New System.Drawing.Size(34, 38)
        Me.sht_grd_Vert_ColorSelect.TabIndex = 15
        Me.sht_grd_Vert_ColorSelect.Text = "..."
        '
        'sht_grd_Vert_ShadowColor
        '
        Me.sht_grd_Vert_ShadowColor.BackColor = System.Drawing.Color.White
        Me.sht_grd_Vert_ShadowColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sht_grd_Vert_ShadowColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Vert_ShadowColor.Location = New System.Drawing.Point(183, 100)
        Me.sht_grd_Vert_ShadowColor.Name = "sht_grd_Vert_ShadowColor"
        Me.sht_grd_Vert_ShadowColor.Size = New System.Drawing.Size(131, 42)
        Me.sht_grd_Vert_ShadowColor.TabIndex = 34
        Me.sht_grd_Vert_ShadowColor.TabStop = False
        '
        'sht_grd_Vert_HighlightColor
        '
        Me.sht_grd_Vert_HighlightColor.BackColor = System.Drawing.Color.White
        Me.sht_grd_Vert_HighlightColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sht_grd_Vert_HighlightColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Vert_HighlightColor.Location = New System.Drawing.Point(183, 55)
        Me.sht_grd_Vert_HighlightColor.Name = "sht_grd_Vert_HighlightColor"
        Me.sht_grd_Vert_HighlightColor.Size = New System.Drawing.Size(131, 42)
        Me.sht_grd_Vert_HighlightColor.TabIndex = 33
        Me.sht_grd_Vert_HighlightColor.TabStop = False
        '
        'sht_grd_Vert_Color
        '
        Me.sht_grd_Vert_Color.BackColor = System.Drawing.Color.White
        Me.sht_grd_Vert_Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sht_grd_Vert_Color.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_Vert_Color.Location = New System.Drawing.Point(183, 9)
        Me.sht_grd_Vert_Color.Name = "sht_grd_Vert_Color"
        Me.sht_grd_Vert_Color.Size = New System.Drawing.Size(131, 42)
        Me.sht_grd_Vert_Color.TabIndex = 32
        Me.sht_grd_Vert_Color.TabStop = False
        '
        'sht_grd_VertShadowColor
        '
        Me.sht_grd_VertShadowColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_VertShadowColor.Location = New System.Drawing.Point(15, 111)
        Me.sht_grd_VertShadowColor.Name = "sht_grd_VertShadowColor"
        Me.sht_grd_VertShadowColor.Size = New System.Drawing.Size(146, 22)
        Me.sht_grd_VertShadowColor.TabIndex = 18
        Me.sht_grd_VertShadowColor.Text = "ShadowColor:"
        '
        'sht_grd_VertHighlightColor
        '
        Me.sht_grd_VertHighlightColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_VertHighlightColor.Location = New System.Drawing.Point(15, 65)
        Me.sht_grd_VertHighlightColor.Name = "sht_grd_VertHighlightColor"
        Me.sht_grd_VertHighlightColor.Size = New System.Drawing.Size(146, 22)
        Me.sht_grd_VertHighlightColor.TabIndex = 16
        Me.sht_grd_VertHighlightColor.Text = "HighlightColor:"
        '
        'sht_grd_VertColor
        '
        Me.sht_grd_VertColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_grd_VertColor.Location = New System.Drawing.Point(15, 20)
        Me.sht_grd_VertColor.Name = "sht_grd_VertColor"
        Me.sht_grd_VertColor.Size = New System.Drawing.Size(146, 22)
        Me.sht_grd_VertColor.TabIndex = 14
        Me.sht_grd_VertColor.Text = "Color:"
        '
        'sht_TabCalc
        '
        Me.sht_TabCalc.Controls.AddRange(New System.Windows.Forms.Control() {Me.sht_cal_MaximumIterations, Me.sht_cal_MaximumChange, Me.sht_cal_RefStyle_R1C1, Me.sht_cal_RefStyle_A1, Me.sht_cal_RefStyle, Me.sht_cal_MaxIterations, Me.sht_cal_MaxChange, Me.sht_cal_Iteration, Me.sht_cal_AutoCalc})
        Me.sht_TabCalc.Location = New System.Drawing.Point(4, 22)
        Me.sht_TabCalc.Name = "sht_TabCalc"
        Me.sht_TabCalc.Size = New System.Drawing.Size(432, 287)
        Me.sht_TabCalc.TabIndex = 4
        Me.sht_TabCalc.Text = "Calculation"
        Me.sht_TabCalc.Visible = False
        '
        'sht_cal_MaximumIterations
        '
        Me.sht_cal_MaximumIterations.Location = New System.Drawing.Point(212, 114)
        Me.sht_cal_MaximumIterations.Name = "sht_cal_MaximumIterations"
        Me.sht_cal_MaximumIterations.Size = New System.Drawing.Size(134, 20)
        Me.sht_cal_MaximumIterations.TabIndex = 5
        '
        'sht_cal_MaximumChange
        '
        Me.sht_cal_MaximumChange.DecimalPlaces = 3
        Me.sht_cal_MaximumChange.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.sht_cal_MaximumChange.Location = New System.Drawing.Point(212, 83)
        Me.sht_cal_MaximumChange.Name = "sht_cal_MaximumChange"
        Me.sht_cal_MaximumChange.Size = New System.Drawing.Size(134, 20)
        Me.sht_cal_MaximumChange.TabIndex = 3
        '
        'sht_cal_RefStyle_R1C1
        '
        Me.sht_cal_RefStyle_R1C1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_cal_RefStyle_R1C1.Location = New System.Drawing.Point(58, 204)
        Me.sht_cal_RefStyle_R1C1.Name = "sht_cal_RefStyle_R1C1"
        Me.sht_cal_RefStyle_R1C1.Size = New System.Drawing.Size(138, 22)
        Me.sht_cal_RefStyle_R1C1.TabIndex = 8
        Me.sht_cal_RefStyle_R1C1.Text = "R1C1"
        '
        'sht_cal_RefStyle_A1
        '
        Me.sht_cal_RefStyle_A1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_cal_RefStyle_A1.Location = New System.Drawing.Point(58, 174)
        Me.sht_cal_RefStyle_A1.Name = "sht_cal_RefStyle_A1"
        Me.sht_cal_RefStyle_A1.Size = New System.Drawing.Size(134, 22)
        Me.sht_cal_RefStyle_A1.TabIndex = 7
        Me.sht_cal_RefStyle_A1.Text = "A1"
        '
        'sht_cal_RefStyle
        '
        Me.sht_cal_RefStyle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_cal_RefStyle.Location = New System.Drawing.Point(15, 144)
        Me.sht_cal_RefStyle.Name = "sht_cal_RefStyle"
        Me.sht_cal_RefStyle.Size = New System.Drawing.Size(178, 22)
        Me.sht_cal_RefStyle.TabIndex = 6
        Me.sht_cal_RefStyle.Text = "ReferenceStyle:"
        '
        'sht_cal_MaxIterations
        '
        Me.sht_cal_MaxIterations.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_cal_MaxIterations.Location = New System.Drawing.Point(15, 114)
        Me.sht_cal_MaxIterations.Name = "sht_cal_MaxIterations"
        Me.sht_cal_MaxIterations.Size = New System.Drawing.Size(190, 21)
        Me.sht_cal_MaxIterations.TabIndex = 4
        Me.sht_cal_MaxIterations.Text = "MaximumIterations:"
        '
        'sht_cal_MaxChange
        '
        Me.sht_cal_MaxChange.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_cal_MaxChange.Location = New System.Drawing.Point(15, 83)
        Me.sht_cal_MaxChange.Name = "sht_cal_MaxChange"
        Me.sht_cal_MaxChange.Size = New System.Drawing.Size(190, 22)
        Me.sht_cal_MaxChange.TabIndex = 2
        Me.sht_cal_MaxChange.Text = "MaximumChange:"
        '
        'sht_cal_Iteration
        '
        Me.sht_cal_Iteration.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_cal_Iteration.Location = New System.Drawing.Point(15, 45)
        Me.sht_cal_Iteration.Name = "sht_cal_Iteration"
        Me.sht_cal_Iteration.Size = New System.Drawing.Size(255, 22)
        Me.sht_cal_Iteration.TabIndex = 1
        Me.sht_cal_Iteration.Text = "Iteration"
        '
        'sht_cal_AutoCalc
        '
        Me.sht_cal_AutoCalc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sht_cal_AutoCalc.Location = New System.Drawing.Point(15, 15)
        Me.sht_cal_AutoCalc.Name = "sht_cal_AutoCalc"
        Me.sht_cal_AutoCalc.Size = New System.Drawing.Size(255, 22)
        Me.sht_cal_AutoCalc.TabIndex = 0
        Me.sht_cal_AutoCalc.Text = "AutoCalculation"
        '
        'SheetSettingsDlg
        '
        Me.AcceptButton = Me.sht_btn_OK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.sht_btn_Cancel
        Me.ClientSize = New System.Drawing.Size(469, 388)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.sht_btn_Cancel, Me.sht_btn_OK, Me.tabControl1, Me.sht_btn_Apply})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SheetSettingsDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sheet Settings"
        Me.tabControl1.ResumeLayout(False)
        Me.sht_TabGeneral.ResumeLayout(False)
        Me.sht_gen_OperationMode.ResumeLayout(False)
        CType(Me.sht_gen_FrozenRowCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sht_gen_FrozenColumnCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sht_gen_RowCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sht_gen_ColumnCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sht_TabColors.ResumeLayout(False)
        Me.sht_TabHeaders.ResumeLayout(False)
        Me.tabControl2.ResumeLayout(False)
        Me.sht_TabColHdr.ResumeLayout(False)
        CType(Me.sht_hdr_Column_HeaderStartColumnNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sht_hdr_Column_HeaderAutoIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sht_hdr_Column_HeaderRowCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sht_TabRowHdr.ResumeLayout(False)
        CType(Me.sht_hdr_Row_HeaderStartRowNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sht_hdr_Row_HeaderAutoIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sht_hdr_Row_HeaderColumnCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sht_TabGridLines.ResumeLayout(False)
        Me.tabControl3.ResumeLayout(False)
        Me.sht_grd_TabHorz.ResumeLayout(False)
        CType(Me.sht_grd_Horz_Width, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sht_grd_TabVert.ResumeLayout(False)
        CType(Me.sht_grd_Vert_Width, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sht_TabCalc.ResumeLayout(False)
        CType(Me.sht_cal_MaximumIterations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sht_cal_MaximumChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
