Partial Class SpreadOptionsDlg
    Inherits System.Windows.Forms.Form

    Protected Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Protected WithEvents spOpt_SB_VSB_Never As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_SB_VSB_Always As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_SB_VSB_AsNeeded As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_TabScrollBars As System.Windows.Forms.TabPage
    Protected WithEvents spOpt_EditSettings As System.Windows.Forms.Label
    Friend WithEvents spOpt_Edit_AllowEditOverflow As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_Edit_EditModePermanent As System.Windows.Forms.CheckBox
    Friend WithEvents spOpt_SB_VertScrollBar As System.Windows.Forms.Label
    Protected WithEvents spOpt_Edit_EditModeReplace As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_Edit_MoveActiveOnFocus As System.Windows.Forms.CheckBox
    Friend WithEvents spOpt_TabEdit As System.Windows.Forms.TabPage
    Protected Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Protected WithEvents spOpt_SB_HSB_Always As System.Windows.Forms.RadioButton
    Protected Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Protected Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Protected WithEvents spOpt_SB_HSB_Never As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_Help As System.Windows.Forms.Button
    Protected Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Protected WithEvents spOpt_View_Settings As System.Windows.Forms.Label
    Protected WithEvents spOpt_View_AllowCellOverflow As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_View_CellNoteIndicatorVisible As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_View_RetainSelectionBlock As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_View_CellButtons As System.Windows.Forms.Label
    Protected WithEvents spOpt_View_BlockMode As System.Windows.Forms.Label
    Protected WithEvents spOpt_SB_HSB_AsNeeded As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_View_ButtonDrawMode_Always As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_View_ButtonDrawMode_CurrentCell As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_View_ButtonDrawMode_CurrentColumn As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_View_ButtonDrawMode_CurrentRow As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_View_ButtonDrawMode_AlwaysPrimary As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_View_ButtonDrawMode_AlwaysSecondary As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_View_SelectBlockOptions_Cells As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_View_SelectBlockOptions_Rows As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_View_SelectBlockOptions_Columns As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_View_SelectBlockOptions_Sheet As System.Windows.Forms.CheckBox
    Friend WithEvents spOpt_View_GroupBox1 As System.Windows.Forms.GroupBox
    Protected WithEvents spOpt_SplitBox_Row_AsNeeded As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_SplitBox_Row_Never As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_SplitBox_Row_Always As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_SplitBox_RowDisplay As System.Windows.Forms.Label
    Protected WithEvents spOpt_OK As System.Windows.Forms.Button
    Protected WithEvents spOpt_Cancel As System.Windows.Forms.Button
    Protected WithEvents spOpt_TabView As System.Windows.Forms.TabPage
    Protected WithEvents spOpt_SplitBox_Col_Trailing As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_SplitBox_Col_Leading As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_SB_HorzScrollBar As System.Windows.Forms.Label
    Protected WithEvents spOpt_SplitBox_ColAlign As System.Windows.Forms.Label
    Protected WithEvents spOpt_SplitBox_Col_AsNeeded As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_SplitBox_Col_Never As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_SplitBox_Col_Always As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_SplitBox_ColDisplay As System.Windows.Forms.Label
    Protected WithEvents spOpt_SplitBox_Row_Leading As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_SplitBox_RowAlign As System.Windows.Forms.Label
    Protected WithEvents spOpt_SplitBox_Row_Trailing As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_TabSplitBox As System.Windows.Forms.TabPage
    Protected Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Protected WithEvents spOpt_Gen_AllowDragDrop As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_Gen_AllowDragFill As System.Windows.Forms.CheckBox
    Friend WithEvents spOpt_Gen_AllowUserFormulas As System.Windows.Forms.CheckBox
    Friend WithEvents spOpt_Gen_AutoClipboard As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_Gen_Settings As System.Windows.Forms.Label
    Protected WithEvents spOpt_Gen_TabStrip As System.Windows.Forms.Label
    Protected WithEvents spOpt_Gen_TabStrip_Always As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_Gen_TabStrip_Never As System.Windows.Forms.RadioButton
    Protected Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Protected WithEvents spOpt_Gen_TabStrip_AsNeeded As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_Gen_TabStripRatioLabel As System.Windows.Forms.Label
    Protected WithEvents spOpt_Gen_TabStripRatio As System.Windows.Forms.NumericUpDown
    Protected WithEvents spOpt_Gen_AllHeaders As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_Gen_ClipOptions As System.Windows.Forms.Label
    Protected Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Protected WithEvents spOpt_Gen_ColumnHeaders As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_Gen_NoHeaders As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_Gen_RowHeaders As System.Windows.Forms.RadioButton
    Protected WithEvents spOpt_TabGeneral As System.Windows.Forms.TabPage
    Protected WithEvents spOpt_SB_ScrollBarMaxAlign As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_SB_ScrollBarShowMax As System.Windows.Forms.CheckBox
    Friend WithEvents spOpt_SB_Settings As System.Windows.Forms.Label
    Protected WithEvents spOpt_SB_ScrollTip_Horizontal As System.Windows.Forms.CheckBox
    Friend WithEvents spOpt_SB_Tracking As System.Windows.Forms.Label
    Protected WithEvents spOpt_SB_SBTrack_Vertical As System.Windows.Forms.CheckBox
    Protected WithEvents spOpt_SB_SBTrack_Horizontal As System.Windows.Forms.CheckBox
    Friend WithEvents spOpt_SB_ScrollTip As System.Windows.Forms.Label
    Protected WithEvents spOpt_SB_ScrollTip_Vertical As System.Windows.Forms.CheckBox

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.spOpt_TabEdit = New System.Windows.Forms.TabPage
        Me.spOpt_Edit_MoveActiveOnFocus = New System.Windows.Forms.CheckBox
        Me.spOpt_Edit_EditModeReplace = New System.Windows.Forms.CheckBox
        Me.spOpt_Edit_EditModePermanent = New System.Windows.Forms.CheckBox
        Me.spOpt_Edit_AllowEditOverflow = New System.Windows.Forms.CheckBox
        Me.spOpt_EditSettings = New System.Windows.Forms.Label
        Me.spOpt_TabScrollBars = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.spOpt_SB_VSB_Always = New System.Windows.Forms.RadioButton
        Me.spOpt_SB_VSB_Never = New System.Windows.Forms.RadioButton
        Me.spOpt_SB_VSB_AsNeeded = New System.Windows.Forms.RadioButton
        Me.spOpt_SB_VertScrollBar = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.spOpt_SB_HSB_Always = New System.Windows.Forms.RadioButton
        Me.spOpt_SB_HSB_Never = New System.Windows.Forms.RadioButton
        Me.spOpt_SB_HSB_AsNeeded = New System.Windows.Forms.RadioButton
        Me.spOpt_SB_HorzScrollBar = New System.Windows.Forms.Label
        Me.spOpt_SB_ScrollTip_Horizontal = New System.Windows.Forms.CheckBox
        Me.spOpt_SB_ScrollTip_Vertical = New System.Windows.Forms.CheckBox
        Me.spOpt_SB_ScrollTip = New System.Windows.Forms.Label
        Me.spOpt_SB_SBTrack_Horizontal = New System.Windows.Forms.CheckBox
        Me.spOpt_SB_SBTrack_Vertical = New System.Windows.Forms.CheckBox
        Me.spOpt_SB_Tracking = New System.Windows.Forms.Label
        Me.spOpt_SB_Settings = New System.Windows.Forms.Label
        Me.spOpt_SB_ScrollBarShowMax = New System.Windows.Forms.CheckBox
        Me.spOpt_SB_ScrollBarMaxAlign = New System.Windows.Forms.CheckBox
        Me.spOpt_TabGeneral = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.spOpt_Gen_RowHeaders = New System.Windows.Forms.RadioButton
        Me.spOpt_Gen_NoHeaders = New System.Windows.Forms.RadioButton
        Me.spOpt_Gen_ColumnHeaders = New System.Windows.Forms.RadioButton
        Me.spOpt_Gen_ClipOptions = New System.Windows.Forms.Label
        Me.spOpt_Gen_AllHeaders = New System.Windows.Forms.RadioButton
        Me.spOpt_Gen_TabStripRatio = New System.Windows.Forms.NumericUpDown
        Me.spOpt_Gen_TabStripRatioLabel = New System.Windows.Forms.Label
        Me.spOpt_Gen_TabStrip_AsNeeded = New System.Windows.Forms.RadioButton
        Me.spOpt_Gen_TabStrip_Never = New System.Windows.Forms.RadioButton
        Me.spOpt_Gen_TabStrip_Always = New System.Windows.Forms.RadioButton
        Me.spOpt_Gen_TabStrip = New System.Windows.Forms.Label
        Me.spOpt_Gen_Settings = New System.Windows.Forms.Label
        Me.spOpt_Gen_AutoClipboard = New System.Windows.Forms.CheckBox
        Me.spOpt_Gen_AllowUserFormulas = New System.Windows.Forms.CheckBox
        Me.spOpt_Gen_AllowDragFill = New System.Windows.Forms.CheckBox
        Me.spOpt_Gen_AllowDragDrop = New System.Windows.Forms.CheckBox
        Me.spOpt_TabSplitBox = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.spOpt_SplitBox_RowDisplay = New System.Windows.Forms.Label
        Me.spOpt_SplitBox_Row_Always = New System.Windows.Forms.RadioButton
        Me.spOpt_SplitBox_Row_Never = New System.Windows.Forms.RadioButton
        Me.spOpt_SplitBox_Row_AsNeeded = New System.Windows.Forms.RadioButton
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.spOpt_SplitBox_Row_Trailing = New System.Windows.Forms.RadioButton
        Me.spOpt_SplitBox_RowAlign = New System.Windows.Forms.Label
        Me.spOpt_SplitBox_Row_Leading = New System.Windows.Forms.RadioButton
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.spOpt_SplitBox_ColDisplay = New System.Windows.Forms.Label
        Me.spOpt_SplitBox_Col_Always = New System.Windows.Forms.RadioButton
        Me.spOpt_SplitBox_Col_Never = New System.Windows.Forms.RadioButton
        Me.spOpt_SplitBox_Col_AsNeeded = New System.Windows.Forms.RadioButton
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.spOpt_SplitBox_ColAlign = New System.Windows.Forms.Label
        Me.spOpt_SplitBox_Col_Leading = New System.Windows.Forms.RadioButton
        Me.spOpt_SplitBox_Col_Trailing = New System.Windows.Forms.RadioButton
        Me.spOpt_TabView = New System.Windows.Forms.TabPage
        Me.spOpt_View_GroupBox1 = New System.Windows.Forms.GroupBox
        Me.spOpt_View_SelectBlockOptions_Sheet = New System.Windows.Forms.CheckBox
        Me.spOpt_View_SelectBlockOptions_Columns = New System.Windows.Forms.CheckBox
        Me.spOpt_View_SelectBlockOptions_Rows = New System.Windows.Forms.CheckBox
        Me.spOpt_View_SelectBlockOptions_Cells = New System.Windows.Forms.CheckBox
        Me.spOpt_View_ButtonDrawMode_AlwaysSecondary = New System.Windows.Forms.CheckBox
        Me.spOpt_View_ButtonDrawMode_AlwaysPrimary = New System.Windows.Forms.CheckBox
        Me.spOpt_View_ButtonDrawMode_CurrentRow = New System.Windows.Forms.CheckBox
        Me.spOpt_View_ButtonDrawMode_CurrentColumn = New System.Windows.Forms.CheckBox
        Me.spOpt_View_ButtonDrawMode_CurrentCell = New System.Windows.Forms.CheckBox
        Me.spOpt_View_ButtonDrawMode_Always = New System.Windows.Forms.CheckBox
        Me.spOpt_View_BlockMode = New System.Windows.Forms.Label
        Me.spOpt_View_CellButtons = New System.Windows.Forms.Label
        Me.spOpt_View_RetainSelectionBlock = New System.Windows.Forms.CheckBox
        Me.spOpt_View_CellNoteIndicatorVisible = New System.Windows.Forms.CheckBox
        Me.spOpt_View_AllowCellOverflow = New System.Windows.Forms.CheckBox
        Me.spOpt_View_Settings = New System.Windows.Forms.Label
        Me.spOpt_Cancel = New System.Windows.Forms.Button
        Me.spOpt_OK = New System.Windows.Forms.Button
        Me.spOpt_Help = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.spOpt_TabEdit.SuspendLayout()
        Me.spOpt_TabScrollBars.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.spOpt_TabGeneral.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.spOpt_Gen_TabStripRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spOpt_TabSplitBox.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.spOpt_TabView.SuspendLayout()
        Me.spOpt_View_GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.spOpt_TabEdit, Me.spOpt_TabScrollBars, Me.spOpt_TabGeneral, Me.spOpt_TabSplitBox, Me.spOpt_TabView})
        Me.TabControl1.ItemSize = New System.Drawing.Size(110, 18)
        Me.TabControl1.Location = New System.Drawing.Point(7, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(564, 356)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 0
        '
        'spOpt_TabEdit
        '
        Me.spOpt_TabEdit.Controls.AddRange(New System.Windows.Forms.Control() {Me.spOpt_Edit_MoveActiveOnFocus, Me.spOpt_Edit_EditModeReplace, Me.spOpt_Edit_EditModePermanent, Me.spOpt_Edit_AllowEditOverflow, Me.spOpt_EditSettings})
        Me.spOpt_TabEdit.Location = New System.Drawing.Point(4, 22)
        Me.spOpt_TabEdit.Name = "spOpt_TabEdit"
        Me.spOpt_TabEdit.Size = New System.Drawing.Size(556, 330)
        Me.spOpt_TabEdit.TabIndex = 0
        Me.spOpt_TabEdit.Text = "Edit"
        '
        'spOpt_Edit_MoveActiveOnFocus
        '
        Me.spOpt_Edit_MoveActiveOnFocus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Edit_MoveActiveOnFocus.Location = New System.Drawing.Point(33, 131)
        Me.spOpt_Edit_MoveActiveOnFocus.Name = "spOpt_Edit_MoveActiveOnFocus"
        Me.spOpt_Edit_MoveActiveOnFocus.Size = New System.Drawing.Size(362, 21)
        Me.spOpt_Edit_MoveActiveOnFocus.TabIndex = 4
        Me.spOpt_Edit_MoveActiveOnFocus.Text = "On &Focus Set Cell to Pointer"
        '
        'spOpt_Edit_EditModeReplace
        '
        Me.spOpt_Edit_EditModeReplace.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Edit_EditModeReplace.Location = New System.Drawing.Point(33, 101)
        Me.spOpt_Edit_EditModeReplace.Name = "spOpt_Edit_EditModeReplace"
        Me.spOpt_Edit_EditModeReplace.Size = New System.Drawing.Size(362, 22)
        Me.spOpt_Edit_EditModeReplace.TabIndex = 3
        Me.spOpt_Edit_EditModeReplace.Text = "Editing &Replaces Existing Text"
        '
        'spOpt_Edit_EditModePermanent
        '
        Me.spOpt_Edit_EditModePermanent.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Edit_EditModePermanent.Location = New System.Drawing.Point(33, 72)
        Me.spOpt_Edit_EditModePermanent.Name = "spOpt_Edit_EditModePermanent"
        Me.spOpt_Edit_EditModePermanent.Size = New System.Drawing.Size(362, 22)
        Me.spOpt_Edit_EditModePermanent.TabIndex = 2
        Me.spOpt_Edit_EditModePermanent.Text = "Cells Always in &Edit Mode"
        '
        'spOpt_Edit_AllowEditOverflow
        '
        Me.spOpt_Edit_AllowEditOverflow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Edit_AllowEditOverflow.Location = New System.Drawing.Point(33, 43)
        Me.spOpt_Edit_AllowEditOverflow.Name = "spOpt_Edit_AllowEditOverflow"
        Me.spOpt_Edit_AllowEditOverflow.Size = New System.Drawing.Size(362, 21)
        Me.spOpt_Edit_AllowEditOverflow.TabIndex = 1
        Me.spOpt_Edit_AllowEditOverflow.Text = "Editing Text Can &Overflow"
        '
        'spOpt_EditSettings
        '
        Me.spOpt_EditSettings.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_EditSettings.Location = New System.Drawing.Point(15, 15)
        Me.spOpt_EditSettings.Name = "spOpt_EditSettings"
        Me.spOpt_EditSettings.Size = New System.Drawing.Size(526, 22)
        Me.spOpt_EditSettings.TabIndex = 0
        Me.spOpt_EditSettings.Text = "Settings"
        '
        'spOpt_TabScrollBars
        '
        Me.spOpt_TabScrollBars.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel3, Me.Panel2, Me.spOpt_SB_ScrollTip_Horizontal, Me.spOpt_SB_ScrollTip_Vertical, Me.spOpt_SB_ScrollTip, Me.spOpt_SB_SBTrack_Horizontal, Me.spOpt_SB_SBTrack_Vertical, Me.spOpt_SB_Tracking, Me.spOpt_SB_Settings, Me.spOpt_SB_ScrollBarShowMax, Me.spOpt_SB_ScrollBarMaxAlign})
        Me.spOpt_TabScrollBars.Location = New System.Drawing.Point(4, 22)
        Me.spOpt_TabScrollBars.Name = "spOpt_TabScrollBars"
        Me.spOpt_TabScrollBars.Size = New System.Drawing.Size(556, 330)
        Me.spOpt_TabScrollBars.TabIndex = 1
        Me.spOpt_TabScrollBars.Text = "Scroll Bars"
        '
        'Panel3
        '
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.spOpt_SB_VSB_Always, Me.spOpt_SB_VSB_Never, Me.spOpt_SB_VSB_AsNeeded, Me.spOpt_SB_VertScrollBar})
        Me.Panel3.Location = New System.Drawing.Point(0, 149)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(548, 66)
        Me.Panel3.TabIndex = 8
        '
        'spOpt_SB_VSB_Always
        '
        Me.spOpt_SB_VSB_Always.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_VSB_Always.Location = New System.Drawing.Point(18, 37)
        Me.spOpt_SB_VSB_Always.Name = "spOpt_SB_VSB_Always"
        Me.spOpt_SB_VSB_Always.Size = New System.Drawing.Size(145, 19)
        Me.spOpt_SB_VSB_Always.TabIndex = 10
        Me.spOpt_SB_VSB_Always.Text = "Al&ways"
        '
        'spOpt_SB_VSB_Never
        '
        Me.spOpt_SB_VSB_Never.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_VSB_Never.Location = New System.Drawing.Point(187, 37)
        Me.spOpt_SB_VSB_Never.Name = "spOpt_SB_VSB_Never"
        Me.spOpt_SB_VSB_Never.Size = New System.Drawing.Size(142, 19)
        Me.spOpt_SB_VSB_Never.TabIndex = 11
        Me.spOpt_SB_VSB_Never.Text = "N&ever"
        '
        'spOpt_SB_VSB_AsNeeded
        '
        Me.spOpt_SB_VSB_AsNeeded.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_VSB_AsNeeded.Location = New System.Drawing.Point(346, 37)
        Me.spOpt_SB_VSB_AsNeeded.Name = "spOpt_SB_VSB_AsNeeded"
        Me.spOpt_SB_VSB_AsNeeded.Size = New System.Drawing.Size(142, 19)
        Me.spOpt_SB_VSB_AsNeeded.TabIndex = 12
        Me.spOpt_SB_VSB_AsNeeded.Text = "As Nee&ded"
        '
        'spOpt_SB_VertScrollBar
        '
        Me.spOpt_SB_VertScrollBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.spOpt_SB_VertScrollBar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_VertScrollBar.Location = New System.Drawing.Point(11, 7)
        Me.spOpt_SB_VertScrollBar.Name = "spOpt_SB_VertScrollBar"
        Me.spOpt_SB_VertScrollBar.Size = New System.Drawing.Size(526, 21)
        Me.spOpt_SB_VertScrollBar.TabIndex = 9
        Me.spOpt_SB_VertScrollBar.Text = "Vertical Scroll Bar Display"
        '
        'Panel2
        '
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.spOpt_SB_HSB_Always, Me.spOpt_SB_HSB_Never, Me.spOpt_SB_HSB_AsNeeded, Me.spOpt_SB_HorzScrollBar})
        Me.Panel2.Location = New System.Drawing.Point(0, 76)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(548, 65)
        Me.Panel2.TabIndex = 3
        '
        'spOpt_SB_HSB_Always
        '
        Me.spOpt_SB_HSB_Always.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_HSB_Always.Location = New System.Drawing.Point(21, 37)
        Me.spOpt_SB_HSB_Always.Name = "spOpt_SB_HSB_Always"
        Me.spOpt_SB_HSB_Always.Size = New System.Drawing.Size(143, 19)
        Me.spOpt_SB_HSB_Always.TabIndex = 5
        Me.spOpt_SB_HSB_Always.Text = "&Always"
        '
        'spOpt_SB_HSB_Never
        '
        Me.spOpt_SB_HSB_Never.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_HSB_Never.Location = New System.Drawing.Point(186, 37)
        Me.spOpt_SB_HSB_Never.Name = "spOpt_SB_HSB_Never"
        Me.spOpt_SB_HSB_Never.Size = New System.Drawing.Size(141, 19)
        Me.spOpt_SB_HSB_Never.TabIndex = 6
        Me.spOpt_SB_HSB_Never.Text = "&Never"
        '
        'spOpt_SB_HSB_AsNeeded
        '
        Me.spOpt_SB_HSB_AsNeeded.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_HSB_AsNeeded.Location = New System.Drawing.Point(351, 37)
        Me.spOpt_SB_HSB_AsNeeded.Name = "spOpt_SB_HSB_AsNeeded"
        Me.spOpt_SB_HSB_AsNeeded.Size = New System.Drawing.Size(141, 19)
        Me.spOpt_SB_HSB_AsNeeded.TabIndex = 7
        Me.spOpt_SB_HSB_AsNeeded.Text = "A&s Needed"
        '
        'spOpt_SB_HorzScrollBar
        '
        Me.spOpt_SB_HorzScrollBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.spOpt_SB_HorzScrollBar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_HorzScrollBar.Location = New System.Drawing.Point(11, 8)
        Me.spOpt_SB_HorzScrollBar.Name = "spOpt_SB_HorzScrollBar"
        Me.spOpt_SB_HorzScrollBar.Size = New System.Drawing.Size(526, 21)
        Me.spOpt_SB_HorzScrollBar.TabIndex = 4
        Me.spOpt_SB_HorzScrollBar.Text = "Horizontal Scroll Bar Display"
        '
        'spOpt_SB_ScrollTip_Horizontal
        '
        Me.spOpt_SB_ScrollTip_Horizontal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_ScrollTip_Horizontal.Location = New System.Drawing.Point(196, 304)
        Me.spOpt_SB_ScrollTip_Horizontal.Name = "spOpt_SB_ScrollTip_Horizontal"
        Me.spOpt_SB_ScrollTip_Horizontal.Size = New System.Drawing.Size(143, 22)
        Me.spOpt_SB_ScrollTip_Horizontal.TabIndex = 18
        Me.spOpt_SB_ScrollTip_Horizontal.Text = "Hori&zontal"
        '
        'spOpt_SB_ScrollTip_Vertical
        '
        Me.spOpt_SB_ScrollTip_Vertical.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_ScrollTip_Vertical.Location = New System.Drawing.Point(33, 304)
        Me.spOpt_SB_ScrollTip_Vertical.Name = "spOpt_SB_ScrollTip_Vertical"
        Me.spOpt_SB_ScrollTip_Vertical.Size = New System.Drawing.Size(142, 22)
        Me.spOpt_SB_ScrollTip_Vertical.TabIndex = 17
        Me.spOpt_SB_ScrollTip_Vertical.Text = "Ve&rtical"
        '
        'spOpt_SB_ScrollTip
        '
        Me.spOpt_SB_ScrollTip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.spOpt_SB_ScrollTip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_ScrollTip.Location = New System.Drawing.Point(11, 275)
        Me.spOpt_SB_ScrollTip.Name = "spOpt_SB_ScrollTip"
        Me.spOpt_SB_ScrollTip.Size = New System.Drawing.Size(526, 21)
        Me.spOpt_SB_ScrollTip.TabIndex = 16
        Me.spOpt_SB_ScrollTip.Text = "Scroll Tip Display"
        '
        'spOpt_SB_SBTrack_Horizontal
        '
        Me.spOpt_SB_SBTrack_Horizontal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_SBTrack_Horizontal.Location = New System.Drawing.Point(196, 246)
        Me.spOpt_SB_SBTrack_Horizontal.Name = "spOpt_SB_SBTrack_Horizontal"
        Me.spOpt_SB_SBTrack_Horizontal.Size = New System.Drawing.Size(143, 22)
        Me.spOpt_SB_SBTrack_Horizontal.TabIndex = 15
        Me.spOpt_SB_SBTrack_Horizontal.Text = "&Horizontal"
        '
        'spOpt_SB_SBTrack_Vertical
        '
        Me.spOpt_SB_SBTrack_Vertical.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_SBTrack_Vertical.Location = New System.Drawing.Point(33, 246)
        Me.spOpt_SB_SBTrack_Vertical.Name = "spOpt_SB_SBTrack_Vertical"
        Me.spOpt_SB_SBTrack_Vertical.Size = New System.Drawing.Size(142, 22)
        Me.spOpt_SB_SBTrack_Vertical.TabIndex = 14
        Me.spOpt_SB_SBTrack_Vertical.Text = "&Vertical"
        '
        'spOpt_SB_Tracking
        '
        Me.spOpt_SB_Tracking.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.spOpt_SB_Tracking.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_Tracking.Location = New System.Drawing.Point(11, 219)
        Me.spOpt_SB_Tracking.Name = "spOpt_SB_Tracking"
        Me.spOpt_SB_Tracking.Size = New System.Drawing.Size(526, 21)
        Me.spOpt_SB_Tracking.TabIndex = 13
        Me.spOpt_SB_Tracking.Text = "Scroll Box Tracking"
        '
        'spOpt_SB_Settings
        '
        Me.spOpt_SB_Settings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.spOpt_SB_Settings.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_Settings.Location = New System.Drawing.Point(15, 15)
        Me.spOpt_SB_Settings.Name = "spOpt_SB_Settings"
        Me.spOpt_SB_Settings.Size = New System.Drawing.Size(526, 22)
        Me.spOpt_SB_Settings.TabIndex = 0
        Me.spOpt_SB_Settings.Text = "Settings"
        '
        'spOpt_SB_ScrollBarShowMax
        '
        Me.spOpt_SB_ScrollBarShowMax.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_ScrollBarShowMax.Location = New System.Drawing.Point(279, 40)
        Me.spOpt_SB_ScrollBarShowMax.Name = "spOpt_SB_ScrollBarShowMax"
        Me.spOpt_SB_ScrollBarShowMax.Size = New System.Drawing.Size(262, 22)
        Me.spOpt_SB_ScrollBarShowMax.TabIndex = 2
        Me.spOpt_SB_ScrollBarShowMax.Text = "Scroll Box Reflects &Maximum Rows"
        '
        'spOpt_SB_ScrollBarMaxAlign
        '
        Me.spOpt_SB_ScrollBarMaxAlign.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SB_ScrollBarMaxAlign.Location = New System.Drawing.Point(26, 40)
        Me.spOpt_SB_ScrollBarMaxAlign.Name = "spOpt_SB_ScrollBarMaxAlign"
        Me.spOpt_SB_ScrollBarMaxAlign.Size = New System.Drawing.Size(244, 22)
        Me.spOpt_SB_ScrollBarMaxAlign.TabIndex = 1
        Me.spOpt_SB_ScrollBarMaxAlign.Text = "Align at &Last Row and Column"
        '
        'spOpt_TabGeneral
        '
        Me.spOpt_TabGeneral.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.spOpt_Gen_TabStripRatio, Me.spOpt_Gen_TabStripRatioLabel, Me.spOpt_Gen_TabStrip_AsNeeded, Me.spOpt_Gen_TabStrip_Never, Me.spOpt_Gen_TabStrip_Always, Me.spOpt_Gen_TabStrip, Me.spOpt_Gen_Settings, Me.spOpt_Gen_AutoClipboard, Me.spOpt_Gen_AllowUserFormulas, Me.spOpt_Gen_AllowDragFill, Me.spOpt_Gen_AllowDragDrop})
        Me.spOpt_TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.spOpt_TabGeneral.Name = "spOpt_TabGeneral"
        Me.spOpt_TabGeneral.Size = New System.Drawing.Size(556, 330)
        Me.spOpt_TabGeneral.TabIndex = 3
        Me.spOpt_TabGeneral.Text = "General"
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.spOpt_Gen_RowHeaders, Me.spOpt_Gen_NoHeaders, Me.spOpt_Gen_ColumnHeaders, Me.spOpt_Gen_ClipOptions, Me.spOpt_Gen_AllHeaders})
        Me.Panel1.Location = New System.Drawing.Point(0, 96)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(548, 98)
        Me.Panel1.TabIndex = 5
        '
        'spOpt_Gen_RowHeaders
        '
        Me.spOpt_Gen_RowHeaders.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_RowHeaders.Location = New System.Drawing.Point(33, 63)
        Me.spOpt_Gen_RowHeaders.Name = "spOpt_Gen_RowHeaders"
        Me.spOpt_Gen_RowHeaders.Size = New System.Drawing.Size(251, 22)
        Me.spOpt_Gen_RowHeaders.TabIndex = 9
        Me.spOpt_Gen_RowHeaders.Text = "Copy/Paste &Row Headers"
        '
        'spOpt_Gen_NoHeaders
        '
        Me.spOpt_Gen_NoHeaders.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_NoHeaders.Location = New System.Drawing.Point(33, 33)
        Me.spOpt_Gen_NoHeaders.Name = "spOpt_Gen_NoHeaders"
        Me.spOpt_Gen_NoHeaders.Size = New System.Drawing.Size(251, 22)
        Me.spOpt_Gen_NoHeaders.TabIndex = 7
        Me.spOpt_Gen_NoHeaders.Text = "&None"
        '
        'spOpt_Gen_ColumnHeaders
        '
        Me.spOpt_Gen_ColumnHeaders.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_ColumnHeaders.Location = New System.Drawing.Point(290, 33)
        Me.spOpt_Gen_ColumnHeaders.Name = "spOpt_Gen_ColumnHeaders"
        Me.spOpt_Gen_ColumnHeaders.Size = New System.Drawing.Size(251, 22)
        Me.spOpt_Gen_ColumnHeaders.TabIndex = 8
        Me.spOpt_Gen_ColumnHeaders.Text = "Copy/Paste &Column Headers"
        '
        'spOpt_Gen_ClipOptions
        '
        Me.spOpt_Gen_ClipOptions.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_ClipOptions.Location = New System.Drawing.Point(11, 10)
        Me.spOpt_Gen_ClipOptions.Name = "spOpt_Gen_ClipOptions"
        Me.spOpt_Gen_ClipOptions.Size = New System.Drawing.Size(522, 22)
        Me.spOpt_Gen_ClipOptions.TabIndex = 6
        Me.spOpt_Gen_ClipOptions.Text = "Clipboard Options for Headers"
        '
        'spOpt_Gen_AllHeaders
        '
        Me.spOpt_Gen_AllHeaders.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_AllHeaders.Location = New System.Drawing.Point(290, 63)
        Me.spOpt_Gen_AllHeaders.Name = "spOpt_Gen_AllHeaders"
        Me.spOpt_Gen_AllHeaders.Size = New System.Drawing.Size(251, 22)
        Me.spOpt_Gen_AllHeaders.TabIndex = 10
        Me.spOpt_Gen_AllHeaders.Text = "Copy/Paste &All Headers"
        '
        'spOpt_Gen_TabStripRatio
        '
        Me.spOpt_Gen_TabStripRatio.Location = New System.Drawing.Point(248, 265)
        Me.spOpt_Gen_TabStripRatio.Name = "spOpt_Gen_TabStripRatio"
        Me.spOpt_Gen_TabStripRatio.Size = New System.Drawing.Size(65, 20)
        Me.spOpt_Gen_TabStripRatio.TabIndex = 16
        '
        'spOpt_Gen_TabStripRatioLabel
        '
        Me.spOpt_Gen_TabStripRatioLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_TabStripRatioLabel.Location = New System.Drawing.Point(29, 265)
        Me.spOpt_Gen_TabStripRatioLabel.Name = "spOpt_Gen_TabStripRatioLabel"
        Me.spOpt_Gen_TabStripRatioLabel.Size = New System.Drawing.Size(197, 23)
        Me.spOpt_Gen_TabStripRatioLabel.TabIndex = 15
        Me.spOpt_Gen_TabStripRatioLabel.Text = "Sheet Tab &Percentage"
        '
        'spOpt_Gen_TabStrip_AsNeeded
        '
        Me.spOpt_Gen_TabStrip_AsNeeded.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_TabStrip_AsNeeded.Location = New System.Drawing.Point(347, 220)
        Me.spOpt_Gen_TabStrip_AsNeeded.Name = "spOpt_Gen_TabStrip_AsNeeded"
        Me.spOpt_Gen_TabStrip_AsNeeded.Size = New System.Drawing.Size(189, 31)
        Me.spOpt_Gen_TabStrip_AsNeeded.TabIndex = 14
        Me.spOpt_Gen_TabStrip_AsNeeded.Text = "As N&eeded"
        '
        'spOpt_Gen_TabStrip_Never
        '
        Me.spOpt_Gen_TabStrip_Never.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_TabStrip_Never.Location = New System.Drawing.Point(201, 220)
        Me.spOpt_Gen_TabStrip_Never.Name = "spOpt_Gen_TabStrip_Never"
        Me.spOpt_Gen_TabStrip_Never.Size = New System.Drawing.Size(127, 31)
        Me.spOpt_Gen_TabStrip_Never.TabIndex = 13
        Me.spOpt_Gen_TabStrip_Never.Text = "Ne&ver"
        '
        'spOpt_Gen_TabStrip_Always
        '
        Me.spOpt_Gen_TabStrip_Always.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_TabStrip_Always.Location = New System.Drawing.Point(29, 220)
        Me.spOpt_Gen_TabStrip_Always.Name = "spOpt_Gen_TabStrip_Always"
        Me.spOpt_Gen_TabStrip_Always.Size = New System.Drawing.Size(143, 31)
        Me.spOpt_Gen_TabStrip_Always.TabIndex = 12
        Me.spOpt_Gen_TabStrip_Always.Text = "Al&ways"
        '
        'spOpt_Gen_TabStrip
        '
        Me.spOpt_Gen_TabStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_TabStrip.Location = New System.Drawing.Point(11, 197)
        Me.spOpt_Gen_TabStrip.Name = "spOpt_Gen_TabStrip"
        Me.spOpt_Gen_TabStrip.Size = New System.Drawing.Size(522, 23)
        Me.spOpt_Gen_TabStrip.TabIndex = 11
        Me.spOpt_Gen_TabStrip.Text = "Sheet Tab Display"
        '
        'spOpt_Gen_Settings
        '
        Me.spOpt_Gen_Settings.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_Settings.Location = New System.Drawing.Point(11, 10)
        Me.spOpt_Gen_Settings.Name = "spOpt_Gen_Settings"
        Me.spOpt_Gen_Settings.Size = New System.Drawing.Size(522, 23)
        Me.spOpt_Gen_Settings.TabIndex = 0
        Me.spOpt_Gen_Settings.Text = "Settings"
        '
        'spOpt_Gen_AutoClipboard
        '
        Me.spOpt_Gen_AutoClipboard.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_AutoClipboard.Location = New System.Drawing.Point(290, 65)
        Me.spOpt_Gen_AutoClipboard.Name = "spOpt_Gen_AutoClipboard"
        Me.spOpt_Gen_AutoClipboard.Size = New System.Drawing.Size(251, 22)
        Me.spOpt_Gen_AutoClipboard.TabIndex = 4
        Me.spOpt_Gen_AutoClipboard.Text = "&Handle Clipboard Keys (AutoClipboard)"
        '
        'spOpt_Gen_AllowUserFormulas
        '
        Me.spOpt_Gen_AllowUserFormulas.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_AllowUserFormulas.Location = New System.Drawing.Point(290, 33)
        Me.spOpt_Gen_AllowUserFormulas.Name = "spOpt_Gen_AllowUserFormulas"
        Me.spOpt_Gen_AllowUserFormulas.Size = New System.Drawing.Size(251, 22)
        Me.spOpt_Gen_AllowUserFormulas.TabIndex = 2
        Me.spOpt_Gen_AllowUserFormulas.Text = "Allow &Users to Enter Formulas"
        '
        'spOpt_Gen_AllowDragFill
        '
        Me.spOpt_Gen_AllowDragFill.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_AllowDragFill.Location = New System.Drawing.Point(30, 65)
        Me.spOpt_Gen_AllowDragFill.Name = "spOpt_Gen_AllowDragFill"
        Me.spOpt_Gen_AllowDragFill.Size = New System.Drawing.Size(251, 22)
        Me.spOpt_Gen_AllowDragFill.TabIndex = 3
        Me.spOpt_Gen_AllowDragFill.Text = "Allow Drag and &Fill"
        '
        'spOpt_Gen_AllowDragDrop
        '
        Me.spOpt_Gen_AllowDragDrop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Gen_AllowDragDrop.Location = New System.Drawing.Point(30, 33)
        Me.spOpt_Gen_AllowDragDrop.Name = "spOpt_Gen_AllowDragDrop"
        Me.spOpt_Gen_AllowDragDrop.Size = New System.Drawing.Size(251, 22)
        Me.spOpt_Gen_AllowDragDrop.TabIndex = 1
        Me.spOpt_Gen_AllowDragDrop.Text = "Allow &Drag and Drop"
        '
        'spOpt_TabSplitBox
        '
        Me.spOpt_TabSplitBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel7, Me.Panel6, Me.Panel5, Me.Panel4})
        Me.spOpt_TabSplitBox.Location = New System.Drawing.Point(4, 22)
        Me.spOpt_TabSplitBox.Name = "spOpt_TabSplitBox"
        Me.spOpt_TabSplitBox.Size = New System.Drawing.Size(556, 330)
        Me.spOpt_TabSplitBox.TabIndex = 4
        Me.spOpt_TabSplitBox.Text = "Split Box"
        '
        'Panel7
        '
        Me.Panel7.Controls.AddRange(New System.Windows.Forms.Control() {Me.spOpt_SplitBox_RowDisplay, Me.spOpt_SplitBox_Row_Always, Me.spOpt_SplitBox_Row_Never, Me.spOpt_SplitBox_Row_AsNeeded})
        Me.Panel7.Location = New System.Drawing.Point(0, 246)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(548, 65)
        Me.Panel7.TabIndex = 13
        '
        'spOpt_SplitBox_RowDisplay
        '
        Me.spOpt_SplitBox_RowDisplay.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_RowDisplay.Location = New System.Drawing.Point(5, 8)
        Me.spOpt_SplitBox_RowDisplay.Name = "spOpt_SplitBox_RowDisplay"
        Me.spOpt_SplitBox_RowDisplay.Size = New System.Drawing.Size(523, 21)
        Me.spOpt_SplitBox_RowDisplay.TabIndex = 14
        Me.spOpt_SplitBox_RowDisplay.Text = "Row Split Box Display"
        '
        'spOpt_SplitBox_Row_Always
        '
        Me.spOpt_SplitBox_Row_Always.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_Row_Always.Location = New System.Drawing.Point(21, 32)
        Me.spOpt_SplitBox_Row_Always.Name = "spOpt_SplitBox_Row_Always"
        Me.spOpt_SplitBox_Row_Always.Size = New System.Drawing.Size(143, 22)
        Me.spOpt_SplitBox_Row_Always.TabIndex = 15
        Me.spOpt_SplitBox_Row_Always.Text = "Al&ways"
        '
        'spOpt_SplitBox_Row_Never
        '
        Me.spOpt_SplitBox_Row_Never.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_Row_Never.Location = New System.Drawing.Point(200, 32)
        Me.spOpt_SplitBox_Row_Never.Name = "spOpt_SplitBox_Row_Never"
        Me.spOpt_SplitBox_Row_Never.Size = New System.Drawing.Size(144, 22)
        Me.spOpt_SplitBox_Row_Never.TabIndex = 16
        Me.spOpt_SplitBox_Row_Never.Text = "Ne&ver"
        '
        'spOpt_SplitBox_Row_AsNeeded
        '
        Me.spOpt_SplitBox_Row_AsNeeded.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_Row_AsNeeded.Location = New System.Drawing.Point(368, 32)
        Me.spOpt_SplitBox_Row_AsNeeded.Name = "spOpt_SplitBox_Row_AsNeeded"
        Me.spOpt_SplitBox_Row_AsNeeded.Size = New System.Drawing.Size(168, 22)
        Me.spOpt_SplitBox_Row_AsNeeded.TabIndex = 17
        Me.spOpt_SplitBox_Row_AsNeeded.Text = "As Nee&ded"
        '
        'Panel6
        '
        Me.Panel6.Controls.AddRange(New System.Windows.Forms.Control() {Me.spOpt_SplitBox_Row_Trailing, Me.spOpt_SplitBox_RowAlign, Me.spOpt_SplitBox_Row_Leading})
        Me.Panel6.Location = New System.Drawing.Point(0, 166)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(548, 65)
        Me.Panel6.TabIndex = 9
        '
        'spOpt_SplitBox_Row_Trailing
        '
        Me.spOpt_SplitBox_Row_Trailing.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_Row_Trailing.Location = New System.Drawing.Point(200, 32)
        Me.spOpt_SplitBox_Row_Trailing.Name = "spOpt_SplitBox_Row_Trailing"
        Me.spOpt_SplitBox_Row_Trailing.Size = New System.Drawing.Size(144, 22)
        Me.spOpt_SplitBox_Row_Trailing.TabIndex = 12
        Me.spOpt_SplitBox_Row_Trailing.Text = "T&railing"
        '
        'spOpt_SplitBox_RowAlign
        '
        Me.spOpt_SplitBox_RowAlign.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_RowAlign.Location = New System.Drawing.Point(5, 8)
        Me.spOpt_SplitBox_RowAlign.Name = "spOpt_SplitBox_RowAlign"
        Me.spOpt_SplitBox_RowAlign.Size = New System.Drawing.Size(523, 21)
        Me.spOpt_SplitBox_RowAlign.TabIndex = 10
        Me.spOpt_SplitBox_RowAlign.Text = "Row Split Box Alignment"
        '
        'spOpt_SplitBox_Row_Leading
        '
        Me.spOpt_SplitBox_Row_Leading.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_Row_Leading.Location = New System.Drawing.Point(21, 32)
        Me.spOpt_SplitBox_Row_Leading.Name = "spOpt_SplitBox_Row_Leading"
        Me.spOpt_SplitBox_Row_Leading.Size = New System.Drawing.Size(143, 22)
        Me.spOpt_SplitBox_Row_Leading.TabIndex = 11
        Me.spOpt_SplitBox_Row_Leading.Text = "L&eading"
        '
        'Panel5
        '
        Me.Panel5.Controls.AddRange(New System.Windows.Forms.Control() {Me.spOpt_SplitBox_ColDisplay, Me.spOpt_SplitBox_Col_Always, Me.spOpt_SplitBox_Col_Never, Me.spOpt_SplitBox_Col_AsNeeded})
        Me.Panel5.Location = New System.Drawing.Point(0, 87)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(548, 64)
        Me.Panel5.TabIndex = 4
        '
        'spOpt_SplitBox_ColDisplay
        '
        Me.spOpt_SplitBox_ColDisplay.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_ColDisplay.Location = New System.Drawing.Point(5, 9)
        Me.spOpt_SplitBox_ColDisplay.Name = "spOpt_SplitBox_ColDisplay"
        Me.spOpt_SplitBox_ColDisplay.Size = New System.Drawing.Size(523, 21)
        Me.spOpt_SplitBox_ColDisplay.TabIndex = 5
        Me.spOpt_SplitBox_ColDisplay.Text = "Column Split Box Display"
        '
        'spOpt_SplitBox_Col_Always
        '
        Me.spOpt_SplitBox_Col_Always.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_Col_Always.Location = New System.Drawing.Point(21, 31)
        Me.spOpt_SplitBox_Col_Always.Name = "spOpt_SplitBox_Col_Always"
        Me.spOpt_SplitBox_Col_Always.Size = New System.Drawing.Size(143, 22)
        Me.spOpt_SplitBox_Col_Always.TabIndex = 6
        Me.spOpt_SplitBox_Col_Always.Text = "&Always"
        '
        'spOpt_SplitBox_Col_Never
        '
        Me.spOpt_SplitBox_Col_Never.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_Col_Never.Location = New System.Drawing.Point(200, 31)
        Me.spOpt_SplitBox_Col_Never.Name = "spOpt_SplitBox_Col_Never"
        Me.spOpt_SplitBox_Col_Never.Size = New System.Drawing.Size(144, 22)
        Me.spOpt_SplitBox_Col_Never.TabIndex = 7
        Me.spOpt_SplitBox_Col_Never.Text = "&Never"
        '
        'spOpt_SplitBox_Col_AsNeeded
        '
        Me.spOpt_SplitBox_Col_AsNeeded.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_Col_AsNeeded.Location = New System.Drawing.Point(368, 32)
        Me.spOpt_SplitBox_Col_AsNeeded.Name = "spOpt_SplitBox_Col_AsNeeded"
        Me.spOpt_SplitBox_Col_AsNeeded.Size = New System.Drawing.Size(168, 22)
        Me.spOpt_SplitBox_Col_AsNeeded.TabIndex = 8
        Me.spOpt_SplitBox_Col_AsNeeded.Text = "A&s Needed"
        '
        'Panel4
        '
        Me.Panel4.Controls.AddRange(New System.Windows.Forms.Control() {Me.spOpt_SplitBox_ColAlign, Me.spOpt_SplitBox_Col_Leading, Me.spOpt_SplitBox_Col_Trailing})
        Me.Panel4.Location = New System.Drawing.Point(0, 10)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(548, 66)
        Me.Panel4.TabIndex = 0
        '
        'spOpt_SplitBox_ColAlign
        '
        Me.spOpt_SplitBox_ColAlign.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_ColAlign.Location = New System.Drawing.Point(5, 9)
        Me.spOpt_SplitBox_ColAlign.Name = "spOpt_SplitBox_ColAlign"
        Me.spOpt_SplitBox_ColAlign.Size = New System.Drawing.Size(523, 21)
        Me.spOpt_SplitBox_ColAlign.TabIndex = 1
        Me.spOpt_SplitBox_ColAlign.Text = "Column Split Box Alignment"
        '
        'spOpt_SplitBox_Col_Leading
        '
        Me.spOpt_SplitBox_Col_Leading.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_Col_Leading.Location = New System.Drawing.Point(21, 36)
        Me.spOpt_SplitBox_Col_Leading.Name = "spOpt_SplitBox_Col_Leading"
        Me.spOpt_SplitBox_Col_Leading.Size = New System.Drawing.Size(143, 22)
        Me.spOpt_SplitBox_Col_Leading.TabIndex = 2
        Me.spOpt_SplitBox_Col_Leading.Text = "&Leading"
        '
        'spOpt_SplitBox_Col_Trailing
        '
        Me.spOpt_SplitBox_Col_Trailing.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_SplitBox_Col_Trailing.Location = New System.Drawing.Point(200, 36)
        Me.spOpt_SplitBox_Col_Trailing.Name = "spOpt_SplitBox_Col_Trailing"
        Me.spOpt_SplitBox_Col_Trailing.Size = New System.Drawing.Size(144, 22)
        Me.spOpt_SplitBox_Col_Trailing.TabIndex = 3
        Me.spOpt_SplitBox_Col_Trailing.Text = "&Trailing"
        '
        'spOpt_TabView
        '
        Me.spOpt_TabView.Controls.AddRange(New System.Windows.Forms.Control() {Me.spOpt_View_GroupBox1, Me.spOpt_View_ButtonDrawMode_AlwaysSecondary, Me.spOpt_View_ButtonDrawMode_AlwaysPrimary, Me.spOpt_View_ButtonDrawMode_CurrentRow, Me.spOpt_View_ButtonDrawMode_CurrentColumn, Me.spOpt_View_ButtonDrawMode_CurrentCell, Me.spOpt_View_ButtonDrawMode_Always, Me.spOpt_View_BlockMode, Me.spOpt_View_CellButtons, Me.spOpt_View_RetainSelectionBlock, Me.spOpt_View_CellNoteIndicatorVisible, Me.spOpt_View_AllowCellOverflow, Me.spOpt_View_Settings})
        Me.spOpt_TabView.Location = New System.Drawing.Point(4, 22)
        Me.spOpt_TabView.Name = "spOpt_TabView"
        Me.spOpt_TabView.Size = New System.Drawing.Size(556, 330)
        Me.spOpt_TabView.TabIndex = 2
        Me.spOpt_TabView.Text = "View"
        '
        'spOpt_View_GroupBox1
        '
        Me.spOpt_View_GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.spOpt_View_SelectBlockOptions_Sheet, Me.spOpt_View_SelectBlockOptions_Columns, Me.spOpt_View_SelectBlockOptions_Rows, Me.spOpt_View_SelectBlockOptions_Cells})
        Me.spOpt_View_GroupBox1.Location = New System.Drawing.Point(21, 240)
        Me.spOpt_View_GroupBox1.Name = "spOpt_View_GroupBox1"
        Me.spOpt_View_GroupBox1.Size = New System.Drawing.Size(520, 63)
        Me.spOpt_View_GroupBox1.TabIndex = 12
        Me.spOpt_View_GroupBox1.TabStop = False
        Me.spOpt_View_GroupBox1.Text = "User Can Select"
        '
        'spOpt_View_SelectBlockOptions_Sheet
        '
        Me.spOpt_View_SelectBlockOptions_Sheet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_SelectBlockOptions_Sheet.Location = New System.Drawing.Point(390, 26)
        Me.spOpt_View_SelectBlockOptions_Sheet.Name = "spOpt_View_SelectBlockOptions_Sheet"
        Me.spOpt_View_SelectBlockOptions_Sheet.Size = New System.Drawing.Size(111, 21)
        Me.spOpt_View_SelectBlockOptions_Sheet.TabIndex = 16
        Me.spOpt_View_SelectBlockOptions_Sheet.Text = "Shee&t"
        '
        'spOpt_View_SelectBlockOptions_Columns
        '
        Me.spOpt_View_SelectBlockOptions_Columns.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_SelectBlockOptions_Columns.Location = New System.Drawing.Point(139, 26)
        Me.spOpt_View_SelectBlockOptions_Columns.Name = "spOpt_View_SelectBlockOptions_Columns"
        Me.spOpt_View_SelectBlockOptions_Columns.Size = New System.Drawing.Size(110, 21)
        Me.spOpt_View_SelectBlockOptions_Columns.TabIndex = 14
        Me.spOpt_View_SelectBlockOptions_Columns.Text = "Colu&mns"
        '
        'spOpt_View_SelectBlockOptions_Rows
        '
        Me.spOpt_View_SelectBlockOptions_Rows.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_SelectBlockOptions_Rows.Location = New System.Drawing.Point(265, 26)
        Me.spOpt_View_SelectBlockOptions_Rows.Name = "spOpt_View_SelectBlockOptions_Rows"
        Me.spOpt_View_SelectBlockOptions_Rows.Size = New System.Drawing.Size(110, 21)
        Me.spOpt_View_SelectBlockOptions_Rows.TabIndex = 15
        Me.spOpt_View_SelectBlockOptions_Rows.Text = "Ro&ws"
        '
        'spOpt_View_SelectBlockOptions_Cells
        '
        Me.spOpt_View_SelectBlockOptions_Cells.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_SelectBlockOptions_Cells.Location = New System.Drawing.Point(16, 26)
        Me.spOpt_View_SelectBlockOptions_Cells.Name = "spOpt_View_SelectBlockOptions_Cells"
        Me.spOpt_View_SelectBlockOptions_Cells.Size = New System.Drawing.Size(110, 21)
        Me.spOpt_View_SelectBlockOptions_Cells.TabIndex = 13
        Me.spOpt_View_SelectBlockOptions_Cells.Text = "Ce&lls"
        '
        'spOpt_View_ButtonDrawMode_AlwaysSecondary
        '
        Me.spOpt_View_ButtonDrawMode_AlwaysSecondary.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_ButtonDrawMode_AlwaysSecondary.Location = New System.Drawing.Point(292, 186)
        Me.spOpt_View_ButtonDrawMode_AlwaysSecondary.Name = "spOpt_View_ButtonDrawMode_AlwaysSecondary"
        Me.spOpt_View_ButtonDrawMode_AlwaysSecondary.Size = New System.Drawing.Size(239, 22)
        Me.spOpt_View_ButtonDrawMode_AlwaysSecondary.TabIndex = 10
        Me.spOpt_View_ButtonDrawMode_AlwaysSecondary.Text = "Always &Secondary Button"
        '
        'spOpt_View_ButtonDrawMode_AlwaysPrimary
        '
        Me.spOpt_View_ButtonDrawMode_AlwaysPrimary.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_ButtonDrawMode_AlwaysPrimary.Location = New System.Drawing.Point(292, 153)
        Me.spOpt_View_ButtonDrawMode_AlwaysPrimary.Name = "spOpt_View_ButtonDrawMode_AlwaysPrimary"
        Me.spOpt_View_ButtonDrawMode_AlwaysPrimary.Size = New System.Drawing.Size(239, 22)
        Me.spOpt_View_ButtonDrawMode_AlwaysPrimary.TabIndex = 8
        Me.spOpt_View_ButtonDrawMode_AlwaysPrimary.Text = "Always &Primary Button"
        '
        'spOpt_View_ButtonDrawMode_CurrentRow
        '
        Me.spOpt_View_ButtonDrawMode_CurrentRow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_ButtonDrawMode_CurrentRow.Location = New System.Drawing.Point(292, 124)
        Me.spOpt_View_ButtonDrawMode_CurrentRow.Name = "spOpt_View_ButtonDrawMode_CurrentRow"
        Me.spOpt_View_ButtonDrawMode_CurrentRow.Size = New System.Drawing.Size(239, 22)
        Me.spOpt_View_ButtonDrawMode_CurrentRow.TabIndex = 6
        Me.spOpt_View_ButtonDrawMode_CurrentRow.Text = "Current &Row"
        '
        'spOpt_View_ButtonDrawMode_CurrentColumn
        '
        Me.spOpt_View_ButtonDrawMode_CurrentColumn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_ButtonDrawMode_CurrentColumn.Location = New System.Drawing.Point(33, 186)
        Me.spOpt_View_ButtonDrawMode_CurrentColumn.Name = "spOpt_View_ButtonDrawMode_CurrentColumn"
        Me.spOpt_View_ButtonDrawMode_CurrentColumn.Size = New System.Drawing.Size(239, 22)
        Me.spOpt_View_ButtonDrawMode_CurrentColumn.TabIndex = 9
        Me.spOpt_View_ButtonDrawMode_CurrentColumn.Text = "Current &Column"
        '
        'spOpt_View_ButtonDrawMode_CurrentCell
        '
        Me.spOpt_View_ButtonDrawMode_CurrentCell.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_ButtonDrawMode_CurrentCell.Location = New System.Drawing.Point(33, 153)
        Me.spOpt_View_ButtonDrawMode_CurrentCell.Name = "spOpt_View_ButtonDrawMode_CurrentCell"
        Me.spOpt_View_ButtonDrawMode_CurrentCell.Size = New System.Drawing.Size(239, 22)
        Me.spOpt_View_ButtonDrawMode_CurrentCell.TabIndex = 7
        Me.spOpt_View_ButtonDrawMode_CurrentCell.Text = "Current C&ell"
        '
        'spOpt_View_ButtonDrawMode_Always
        '
        Me.spOpt_View_ButtonDrawMode_Always.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_ButtonDrawMode_Always.Location = New System.Drawing.Point(33, 124)
        Me.spOpt_View_ButtonDrawMode_Always.Name = "spOpt_View_ButtonDrawMode_Always"
        Me.spOpt_View_ButtonDrawMode_Always.Size = New System.Drawing.Size(239, 22)
        Me.spOpt_View_ButtonDrawMode_Always.TabIndex = 5
        Me.spOpt_View_ButtonDrawMode_Always.Text = "&Always"
        '
        'spOpt_View_BlockMode
        '
        Me.spOpt_View_BlockMode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_BlockMode.Location = New System.Drawing.Point(15, 218)
        Me.spOpt_View_BlockMode.Name = "spOpt_View_BlockMode"
        Me.spOpt_View_BlockMode.Size = New System.Drawing.Size(526, 22)
        Me.spOpt_View_BlockMode.TabIndex = 11
        Me.spOpt_View_BlockMode.Text = "Block Mode"
        '
        'spOpt_View_CellButtons
        '
        Me.spOpt_View_CellButtons.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_CellButtons.Location = New System.Drawing.Point(15, 98)
        Me.spOpt_View_CellButtons.Name = "spOpt_View_CellButtons"
        Me.spOpt_View_CellButtons.Size = New System.Drawing.Size(526, 22)
        Me.spOpt_View_CellButtons.TabIndex = 4
        Me.spOpt_View_CellButtons.Text = "Cell Buttons Display"
        '
        'spOpt_View_RetainSelectionBlock
        '
        Me.spOpt_View_RetainSelectionBlock.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_RetainSelectionBlock.Location = New System.Drawing.Point(304, 42)
        Me.spOpt_View_RetainSelectionBlock.Name = "spOpt_View_RetainSelectionBlock"
        Me.spOpt_View_RetainSelectionBlock.Size = New System.Drawing.Size(234, 21)
        Me.spOpt_View_RetainSelectionBlock.TabIndex = 2
        Me.spOpt_View_RetainSelectionBlock.Text = "Retain Selected &Block"
        '
        'spOpt_View_CellNoteIndicatorVisible
        '
        Me.spOpt_View_CellNoteIndicatorVisible.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_CellNoteIndicatorVisible.Location = New System.Drawing.Point(29, 69)
        Me.spOpt_View_CellNoteIndicatorVisible.Name = "spOpt_View_CellNoteIndicatorVisible"
        Me.spOpt_View_CellNoteIndicatorVisible.Size = New System.Drawing.Size(234, 22)
        Me.spOpt_View_CellNoteIndicatorVisible.TabIndex = 3
        Me.spOpt_View_CellNoteIndicatorVisible.Text = "Display &Note Indicator"
        '
        'spOpt_View_AllowCellOverflow
        '
        Me.spOpt_View_AllowCellOverflow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_AllowCellOverflow.Location = New System.Drawing.Point(29, 42)
        Me.spOpt_View_AllowCellOverflow.Name = "spOpt_View_AllowCellOverflow"
        Me.spOpt_View_AllowCellOverflow.Size = New System.Drawing.Size(234, 21)
        Me.spOpt_View_AllowCellOverflow.TabIndex = 1
        Me.spOpt_View_AllowCellOverflow.Text = "Cell Contents Can &Overflow"
        '
        'spOpt_View_Settings
        '
        Me.spOpt_View_Settings.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_View_Settings.Location = New System.Drawing.Point(15, 15)
        Me.spOpt_View_Settings.Name = "spOpt_View_Settings"
        Me.spOpt_View_Settings.Size = New System.Drawing.Size(526, 22)
        Me.spOpt_View_Settings.TabIndex = 0
        Me.spOpt_View_Settings.Text = "Settings"
        '
        'spOpt_Cancel
        '
        Me.spOpt_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.spOpt_Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Cancel.Location = New System.Drawing.Point(336, 371)
        Me.spOpt_Cancel.Name = "spOpt_Cancel"
        Me.spOpt_Cancel.Size = New System.Drawing.Size(112, 34)
        Me.spOpt_Cancel.TabIndex = 2
        Me.spOpt_Cancel.Text = "Cancel"
        '
        'spOpt_OK
        '
        Me.spOpt_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_OK.Location = New System.Drawing.Point(205, 371)
        Me.spOpt_OK.Name = "spOpt_OK"
        Me.spOpt_OK.Size = New System.Drawing.Size(112, 34)
        Me.spOpt_OK.TabIndex = 1
        Me.spOpt_OK.Text = "OK"
        '
        'spOpt_Help
        '
        Me.spOpt_Help.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spOpt_Help.Location = New System.Drawing.Point(460, 371)
        Me.spOpt_Help.Name = "spOpt_Help"
        Me.spOpt_Help.Size = New System.Drawing.Size(113, 34)
        Me.spOpt_Help.TabIndex = 3
        Me.spOpt_Help.Text = "Help"
        '
        'SpreadOptionsDlg
        '
        Me.AcceptButton = Me.spOpt_OK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.spOpt_Cancel
        Me.ClientSize = New System.Drawing.Size(579, 410)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.spOpt_Help, Me.spOpt_OK, Me.spOpt_Cancel, Me.TabControl1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SpreadOptionsDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Spread Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.spOpt_TabEdit.ResumeLayout(False)
        Me.spOpt_TabScrollBars.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.spOpt_TabGeneral.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.spOpt_Gen_TabStripRatio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spOpt_TabSplitBox.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.spOpt_TabView.ResumeLayout(False)
        Me.spOpt_View_GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
