Partial Public Class PrintOptionsDlg
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.prt_TabGeneral = New System.Windows.Forms.TabPage
        Me.prt_Gen_ZoomPctLabel = New System.Windows.Forms.Label
        Me.prt_Gen_BestFitRows = New System.Windows.Forms.CheckBox
        Me.prt_Gen_BestFitCols = New System.Windows.Forms.CheckBox
        Me.prt_Gen_ZoomFactor = New System.Windows.Forms.TextBox
        Me.prt_Gen_ZoomLabel = New System.Windows.Forms.Label
        Me.prt_Gen_UseMax = New System.Windows.Forms.CheckBox
        Me.prt_Gen_AbortMessage = New System.Windows.Forms.TextBox
        Me.prt_Gen_AbortMsgLabel = New System.Windows.Forms.Label
        Me.prt_Gen_JobName = New System.Windows.Forms.TextBox
        Me.prt_Gen_PrintJobLabel = New System.Windows.Forms.Label
        Me.prt_Gen_Printer = New System.Windows.Forms.TextBox
        Me.prt_Gen_PrinterNameLabel = New System.Windows.Forms.Label
        Me.prt_Gen_Preview = New System.Windows.Forms.CheckBox
        Me.prt_TabOutput = New System.Windows.Forms.TabPage
        Me.prt_Out_Orientation = New System.Windows.Forms.ComboBox
        Me.prt_Out_OrientationLabel = New System.Windows.Forms.Label
        Me.prt_Out_PrintType = New System.Windows.Forms.ComboBox
        Me.prt_Out_TypeLabel = New System.Windows.Forms.Label
        Me.prt_Out_ShowPrintDialog = New System.Windows.Forms.CheckBox
        Me.prt_Out_ShowShadows = New System.Windows.Forms.CheckBox
        Me.prt_Out_ShowGrid = New System.Windows.Forms.CheckBox
        Me.prt_Out_ShowRowHeaders = New System.Windows.Forms.CheckBox
        Me.prt_Out_ShowColumnHeaders = New System.Windows.Forms.CheckBox
        Me.prt_Out_ShowColor = New System.Windows.Forms.CheckBox
        Me.prt_Out_ShowBorder = New System.Windows.Forms.CheckBox
        Me.prt_TabHeadFoot = New System.Windows.Forms.TabPage
        Me.prt_HeadFoot_FooterText = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.prt_HeadFoot_Footer = New System.Windows.Forms.RadioButton
        Me.prt_HeadFoot_Header = New System.Windows.Forms.RadioButton
        Me.prt_HeadFoot_AddButton = New System.Windows.Forms.Button
        Me.prt_HeadFoot_ControlChars = New System.Windows.Forms.ComboBox
        Me.prt_HeadFoot_ControlCharsLabel = New System.Windows.Forms.Label
        Me.prt_HeadFoot_HeaderText = New System.Windows.Forms.TextBox
        Me.prt_TabSmartPrint = New System.Windows.Forms.TabPage
        Me.prt_SmartPrint_DeleteButton = New System.Windows.Forms.Button
        Me.prt_SmartPrint_RulesCollection = New System.Windows.Forms.ListBox
        Me.prt_SmartPrint_ScaleInterval = New System.Windows.Forms.TextBox
        Me.prt_SmartPrint_ScaleEndFactor = New System.Windows.Forms.TextBox
        Me.prt_SmartPrint_ScaleStartFactor = New System.Windows.Forms.TextBox
        Me.prt_SmartPrint_IntervalLabel = New System.Windows.Forms.Label
        Me.prt_SmartPrint_EndLabel = New System.Windows.Forms.Label
        Me.prt_SmartPrint_StartLabel = New System.Windows.Forms.Label
        Me.prt_SmartPrint_ResetOption = New System.Windows.Forms.ComboBox
        Me.prt_SmartPrint_ResetLabel = New System.Windows.Forms.Label
        Me.prt_SmartPrint_OptionsLabel = New System.Windows.Forms.Label
        Me.prt_SmartPrint_AddButton = New System.Windows.Forms.Button
        Me.prt_SmartPrint_Rule = New System.Windows.Forms.ComboBox
        Me.prt_SmartPrint_RuleLabel = New System.Windows.Forms.Label
        Me.prt_SmartPrint_UseSmartPrint = New System.Windows.Forms.CheckBox
        Me.prt_TabPagination = New System.Windows.Forms.TabPage
        Me.prt_Pag_PageOrder = New System.Windows.Forms.ComboBox
        Me.prt_Pag_RowEnd = New System.Windows.Forms.TextBox
        Me.prt_Pag_RowEndLabel = New System.Windows.Forms.Label
        Me.prt_Pag_RowStart = New System.Windows.Forms.TextBox
        Me.prt_Pag_RowStartLabel = New System.Windows.Forms.Label
        Me.prt_Pag_ColumnEnd = New System.Windows.Forms.TextBox
        Me.prt_Pag_ColEndLabel = New System.Windows.Forms.Label
        Me.prt_Pag_ColumnStart = New System.Windows.Forms.TextBox
        Me.prt_Pag_ColStartLabel = New System.Windows.Forms.Label
        Me.prt_Pag_PageEnd = New System.Windows.Forms.TextBox
        Me.prt_Pag_PageEndLabel = New System.Windows.Forms.Label
        Me.prt_Pag_PageStart = New System.Windows.Forms.TextBox
        Me.prt_Pag_PageStartLabel = New System.Windows.Forms.Label
        Me.prt_Pag_PageOrderLabel = New System.Windows.Forms.Label
        Me.prt_Pag_FirstPageNumber = New System.Windows.Forms.TextBox
        Me.prt_Pag_FirstPageLabel = New System.Windows.Forms.Label
        Me.prt_Pag_RowLabel = New System.Windows.Forms.Label
        Me.prt_Pag_ColumnLabel = New System.Windows.Forms.Label
        Me.prt_Pag_PageLabel = New System.Windows.Forms.Label
        Me.prt_Pag_SettingsLabel = New System.Windows.Forms.Label
        Me.prt_TabMargins = New System.Windows.Forms.TabPage
        Me.prt_Margin_SizingNote = New System.Windows.Forms.Label
        Me.prt_Margin_RegionsLabel = New System.Windows.Forms.Label
        Me.prt_Margin_Footer = New System.Windows.Forms.TextBox
        Me.prt_Margin_FooterLabel = New System.Windows.Forms.Label
        Me.prt_Margin_Header = New System.Windows.Forms.TextBox
        Me.prt_Margin_HeaderLabel = New System.Windows.Forms.Label
        Me.prt_Margin_Bottom = New System.Windows.Forms.TextBox
        Me.prt_Margin_BottomLabel = New System.Windows.Forms.Label
        Me.prt_Margin_Right = New System.Windows.Forms.TextBox
        Me.prt_Margin_RightLabel = New System.Windows.Forms.Label
        Me.prt_Margin_Left = New System.Windows.Forms.TextBox
        Me.prt_Margin_LeftLabel = New System.Windows.Forms.Label
        Me.prt_Margin_Top = New System.Windows.Forms.TextBox
        Me.prt_Margin_TopLabel = New System.Windows.Forms.Label
        Me.prt_CancelButton = New System.Windows.Forms.Button
        Me.prt_OKButton = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.prt_TabGeneral.SuspendLayout()
        Me.prt_TabOutput.SuspendLayout()
        Me.prt_TabHeadFoot.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.prt_TabSmartPrint.SuspendLayout()
        Me.prt_TabPagination.SuspendLayout()
        Me.prt_TabMargins.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.prt_TabGeneral, Me.prt_TabSmartPrint, Me.prt_TabOutput, Me.prt_TabHeadFoot, Me.prt_TabPagination, Me.prt_TabMargins})
        Me.TabControl1.ItemSize = New System.Drawing.Size(80, 18)
        Me.TabControl1.Location = New System.Drawing.Point(18, 19)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(534, 336)
        Me.TabControl1.TabIndex = 0
        '
        'prt_TabGeneral
        '
        Me.prt_TabGeneral.Controls.AddRange(New System.Windows.Forms.Control() {Me.prt_Gen_ZoomPctLabel, Me.prt_Gen_BestFitRows, Me.prt_Gen_BestFitCols, Me.prt_Gen_ZoomFactor, Me.prt_Gen_ZoomLabel, Me.prt_Gen_UseMax, Me.prt_Gen_AbortMessage, Me.prt_Gen_AbortMsgLabel, Me.prt_Gen_JobName, Me.prt_Gen_PrintJobLabel, Me.prt_Gen_Printer, Me.prt_Gen_PrinterNameLabel, Me.prt_Gen_Preview})
        Me.prt_TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.prt_TabGeneral.Name = "prt_TabGeneral"
        Me.prt_TabGeneral.Size = New System.Drawing.Size(526, 310)
        Me.prt_TabGeneral.TabIndex = 0
        Me.prt_TabGeneral.Text = "General"
        '
        'prt_Gen_ZoomPctLabel
        '
        Me.prt_Gen_ZoomPctLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Gen_ZoomPctLabel.Location = New System.Drawing.Point(178, 205)
        Me.prt_Gen_ZoomPctLabel.Name = "prt_Gen_ZoomPctLabel"
        Me.prt_Gen_ZoomPctLabel.Size = New System.Drawing.Size(130, 25)
        Me.prt_Gen_ZoomPctLabel.TabIndex = 4
        Me.prt_Gen_ZoomPctLabel.Text = "(percent)"
        Me.prt_Gen_ZoomPctLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Gen_BestFitRows
        '
        Me.prt_Gen_BestFitRows.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Gen_BestFitRows.Location = New System.Drawing.Point(280, 169)
        Me.prt_Gen_BestFitRows.Name = "prt_Gen_BestFitRows"
        Me.prt_Gen_BestFitRows.Size = New System.Drawing.Size(206, 27)
        Me.prt_Gen_BestFitRows.TabIndex = 12
        Me.prt_Gen_BestFitRows.Text = "Best Fit &Rows"
        '
        'prt_Gen_BestFitCols
        '
        Me.prt_Gen_BestFitCols.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Gen_BestFitCols.Location = New System.Drawing.Point(280, 131)
        Me.prt_Gen_BestFitCols.Name = "prt_Gen_BestFitCols"
        Me.prt_Gen_BestFitCols.Size = New System.Drawing.Size(206, 28)
        Me.prt_Gen_BestFitCols.TabIndex = 11
        Me.prt_Gen_BestFitCols.Text = "Best Fit &Columns"
        '
        'prt_Gen_ZoomFactor
        '
        Me.prt_Gen_ZoomFactor.Location = New System.Drawing.Point(112, 205)
        Me.prt_Gen_ZoomFactor.Name = "prt_Gen_ZoomFactor"
        Me.prt_Gen_ZoomFactor.Size = New System.Drawing.Size(56, 20)
        Me.prt_Gen_ZoomFactor.TabIndex = 3
        Me.prt_Gen_ZoomFactor.Text = ""
        '
        'prt_Gen_ZoomLabel
        '
        Me.prt_Gen_ZoomLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Gen_ZoomLabel.Location = New System.Drawing.Point(9, 205)
        Me.prt_Gen_ZoomLabel.Name = "prt_Gen_ZoomLabel"
        Me.prt_Gen_ZoomLabel.Size = New System.Drawing.Size(91, 29)
        Me.prt_Gen_ZoomLabel.TabIndex = 2
        Me.prt_Gen_ZoomLabel.Text = "&Zoom:"
        Me.prt_Gen_ZoomLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Gen_UseMax
        '
        Me.prt_Gen_UseMax.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Gen_UseMax.Location = New System.Drawing.Point(9, 150)
        Me.prt_Gen_UseMax.Name = "prt_Gen_UseMax"
        Me.prt_Gen_UseMax.Size = New System.Drawing.Size(262, 28)
        Me.prt_Gen_UseMax.TabIndex = 1
        Me.prt_Gen_UseMax.Text = "Print Only Rows With &Data"
        '
        'prt_Gen_AbortMessage
        '
        Me.prt_Gen_AbortMessage.Location = New System.Drawing.Point(280, 94)
        Me.prt_Gen_AbortMessage.Name = "prt_Gen_AbortMessage"
        Me.prt_Gen_AbortMessage.Size = New System.Drawing.Size(234, 20)
        Me.prt_Gen_AbortMessage.TabIndex = 10
        Me.prt_Gen_AbortMessage.Text = ""
        '
        'prt_Gen_AbortMsgLabel
        '
        Me.prt_Gen_AbortMsgLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Gen_AbortMsgLabel.Location = New System.Drawing.Point(168, 94)
        Me.prt_Gen_AbortMsgLabel.Name = "prt_Gen_AbortMsgLabel"
        Me.prt_Gen_AbortMsgLabel.Size = New System.Drawing.Size(103, 27)
        Me.prt_Gen_AbortMsgLabel.TabIndex = 9
        Me.prt_Gen_AbortMsgLabel.Text = "&Abort Message:"
        Me.prt_Gen_AbortMsgLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Gen_JobName
        '
        Me.prt_Gen_JobName.Location = New System.Drawing.Point(280, 56)
        Me.prt_Gen_JobName.Name = "prt_Gen_JobName"
        Me.prt_Gen_JobName.Size = New System.Drawing.Size(234, 20)
        Me.prt_Gen_JobName.TabIndex = 8
        Me.prt_Gen_JobName.Text = ""
        '
        'prt_Gen_PrintJobLabel
        '
        Me.prt_Gen_PrintJobLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Gen_PrintJobLabel.Location = New System.Drawing.Point(168, 56)
        Me.prt_Gen_PrintJobLabel.Name = "prt_Gen_PrintJobLabel"
        Me.prt_Gen_PrintJobLabel.Size = New System.Drawing.Size(103, 28)
        Me.prt_Gen_PrintJobLabel.TabIndex = 7
        Me.prt_Gen_PrintJobLabel.Text = "Print &Job Name:"
        Me.prt_Gen_PrintJobLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Gen_Printer
        '
        Me.prt_Gen_Printer.Location = New System.Drawing.Point(280, 19)
        Me.prt_Gen_Printer.Name = "prt_Gen_Printer"
        Me.prt_Gen_Printer.Size = New System.Drawing.Size(234, 20)
        Me.prt_Gen_Printer.TabIndex = 6
        Me.prt_Gen_Printer.Text = ""
        '
        'prt_Gen_PrinterNameLabel
        '
        Me.prt_Gen_PrinterNameLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Gen_PrinterNameLabel.Location = New System.Drawing.Point(168, 19)
        Me.prt_Gen_PrinterNameLabel.Name = "prt_Gen_PrinterNameLabel"
        Me.prt_Gen_PrinterNameLabel.Size = New System.Drawing.Size(103, 27)
        Me.prt_Gen_PrinterNameLabel.TabIndex = 5
        Me.prt_Gen_PrinterNameLabel.Text = "&Printer Name:"
        Me.prt_Gen_PrinterNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Gen_Preview
        '
        Me.prt_Gen_Preview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Gen_Preview.Location = New System.Drawing.Point(9, 19)
        Me.prt_Gen_Preview.Name = "prt_Gen_Preview"
        Me.prt_Gen_Preview.Size = New System.Drawing.Size(132, 27)
        Me.prt_Gen_Preview.TabIndex = 0
        Me.prt_Gen_Preview.Text = "Pre&view Only"
        '
        'prt_TabOutput
        '
        Me.prt_TabOutput.Controls.AddRange(New System.Windows.Forms.Control() {Me.prt_Out_Orientation, Me.prt_Out_OrientationLabel, Me.prt_Out_PrintType, Me.prt_Out_TypeLabel, Me.prt_Out_ShowPrintDialog, Me.prt_Out_ShowShadows, Me.prt_Out_ShowGrid, Me.prt_Out_ShowRowHeaders, Me.prt_Out_ShowColumnHeaders, Me.prt_Out_ShowColor, Me.prt_Out_ShowBorder})
        Me.prt_TabOutput.Location = New System.Drawing.Point(4, 22)
        Me.prt_TabOutput.Name = "prt_TabOutput"
        Me.prt_TabOutput.Size = New System.Drawing.Size(526, 310)
        Me.prt_TabOutput.TabIndex = 1
        Me.prt_TabOutput.Text = "Output"
        '
        'prt_Out_Orientation
        '
        Me.prt_Out_Orientation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.prt_Out_Orientation.ItemHeight = 13
        Me.prt_Out_Orientation.Items.AddRange(New Object() {"Auto", "Portrait", "Landscape"})
        Me.prt_Out_Orientation.Location = New System.Drawing.Point(243, 131)
        Me.prt_Out_Orientation.Name = "prt_Out_Orientation"
        Me.prt_Out_Orientation.Size = New System.Drawing.Size(234, 21)
        Me.prt_Out_Orientation.TabIndex = 10
        '
        'prt_Out_OrientationLabel
        '
        Me.prt_Out_OrientationLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Out_OrientationLabel.Location = New System.Drawing.Point(243, 94)
        Me.prt_Out_OrientationLabel.Name = "prt_Out_OrientationLabel"
        Me.prt_Out_OrientationLabel.Size = New System.Drawing.Size(234, 27)
        Me.prt_Out_OrientationLabel.TabIndex = 9
        Me.prt_Out_OrientationLabel.Text = "&Orientation:"
        '
        'prt_Out_PrintType
        '
        Me.prt_Out_PrintType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.prt_Out_PrintType.ItemHeight = 13
        Me.prt_Out_PrintType.Items.AddRange(New Object() {"All", "Cell Range", "Current Page", "Page Range"})
        Me.prt_Out_PrintType.Location = New System.Drawing.Point(243, 56)
        Me.prt_Out_PrintType.Name = "prt_Out_PrintType"
        Me.prt_Out_PrintType.Size = New System.Drawing.Size(234, 21)
        Me.prt_Out_PrintType.TabIndex = 8
        '
        'prt_Out_TypeLabel
        '
        Me.prt_Out_TypeLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Out_TypeLabel.Location = New System.Drawing.Point(243, 19)
        Me.prt_Out_TypeLabel.Name = "prt_Out_TypeLabel"
        Me.prt_Out_TypeLabel.Size = New System.Drawing.Size(234, 27)
        Me.prt_Out_TypeLabel.TabIndex = 7
        Me.prt_Out_TypeLabel.Text = "Output &Type:"
        '
        'prt_Out_ShowPrintDialog
        '
        Me.prt_Out_ShowPrintDialog.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Out_ShowPrintDialog.Location = New System.Drawing.Point(37, 234)
        Me.prt_Out_ShowPrintDialog.Name = "prt_Out_ShowPrintDialog"
        Me.prt_Out_ShowPrintDialog.Size = New System.Drawing.Size(197, 27)
        Me.prt_Out_ShowPrintDialog.TabIndex = 6
        Me.prt_Out_ShowPrintDialog.Text = "Show &Print Dialog"
        '
        'prt_Out_ShowShadows
        '
        Me.prt_Out_ShowShadows.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Out_ShowShadows.Location = New System.Drawing.Point(37, 159)
        Me.prt_Out_ShowShadows.Name = "prt_Out_ShowShadows"
        Me.prt_Out_ShowShadows.Size = New System.Drawing.Size(197, 27)
        Me.prt_Out_ShowShadows.TabIndex = 5
        Me.prt_Out_ShowShadows.Text = "Show &Shadows"
        '
        'prt_Out_ShowGrid
        '
        Me.prt_Out_ShowGrid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Out_ShowGrid.Location = New System.Drawing.Point(37, 131)
        Me.prt_Out_ShowGrid.Name = "prt_Out_ShowGrid"
        Me.prt_Out_ShowGrid.Size = New System.Drawing.Size(197, 28)
        Me.prt_Out_ShowGrid.TabIndex = 4
        Me.prt_Out_ShowGrid.Text = "Show &Grid"
        '
        'prt_Out_ShowRowHeaders
        '
        Me.prt_Out_ShowRowHeaders.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Out_ShowRowHeaders.Location = New System.Drawing.Point(37, 103)
        Me.prt_Out_ShowRowHeaders.Name = "prt_Out_ShowRowHeaders"
        Me.prt_Out_ShowRowHeaders.Size = New System.Drawing.Size(197, 28)
        Me.prt_Out_ShowRowHeaders.TabIndex = 3
        Me.prt_Out_ShowRowHeaders.Text = "Show &Row Headers"
        '
        'prt_Out_ShowColumnHeaders
        '
        Me.prt_Out_ShowColumnHeaders.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Out_ShowColumnHeaders.Location = New System.Drawing.Point(37, 75)
        Me.prt_Out_ShowColumnHeaders.Name = "prt_Out_ShowColumnHeaders"
        Me.prt_Out_ShowColumnHeaders.Size = New System.Drawing.Size(197, 28)
        Me.prt_Out_ShowColumnHeaders.TabIndex = 2
        Me.prt_Out_ShowColumnHeaders.Text = "Show &Column Headers"
        '
        'prt_Out_ShowColor
        '
        Me.prt_Out_ShowColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Out_ShowColor.Location = New System.Drawing.Point(37, 46)
        Me.prt_Out_ShowColor.Name = "prt_Out_ShowColor"
        Me.prt_Out_ShowColor.Size = New System.Drawing.Size(197, 29)
        Me.prt_Out_ShowColor.TabIndex = 1
        Me.prt_Out_ShowColor.Text = "Show Co&lor"
        '
        'prt_Out_ShowBorder
        '
        Me.prt_Out_ShowBorder.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Out_ShowBorder.Location = New System.Drawing.Point(37, 19)
        Me.prt_Out_ShowBorder.Name = "prt_Out_ShowBorder"
        Me.prt_Out_ShowBorder.Size = New System.Drawing.Size(197, 27)
        Me.prt_Out_ShowBorder.TabIndex = 0
        Me.prt_Out_ShowBorder.Text = "Show &Border"
        '
        'prt_TabHeadFoot
        '
        Me.prt_TabHeadFoot.Controls.AddRange(New System.Windows.Forms.Control() {Me.prt_HeadFoot_FooterText, Me.Panel1, Me.prt_HeadFoot_AddButton, Me.prt_HeadFoot_ControlChars, Me.prt_HeadFoot_ControlCharsLabel, Me.prt_HeadFoot_HeaderText})
        Me.prt_TabHeadFoot.Location = New System.Drawing.Point(4, 22)
        Me.prt_TabHeadFoot.Name = "prt_TabHeadFoot"
        Me.prt_TabHeadFoot.Size = New System.Drawing.Size(526, 310)
        Me.prt_TabHeadFoot.TabIndex = 3
        Me.prt_TabHeadFoot.Text = "Header/Footer"
        '
        'prt_HeadFoot_FooterText
        '
        Me.prt_HeadFoot_FooterText.AutoSize = False
        Me.prt_HeadFoot_FooterText.Location = New System.Drawing.Point(9, 46)
        Me.prt_HeadFoot_FooterText.Multiline = True
        Me.prt_HeadFoot_FooterText.Name = "prt_HeadFoot_FooterText"
        Me.prt_HeadFoot_FooterText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.prt_HeadFoot_FooterText.Size = New System.Drawing.Size(505, 207)
        Me.prt_HeadFoot_FooterText.TabIndex = 3
        Me.prt_HeadFoot_FooterText.Text = ""
        Me.prt_HeadFoot_FooterText.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.prt_HeadFoot_Footer, Me.prt_HeadFoot_Header})
        Me.Panel1.Location = New System.Drawing.Point(9, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(505, 46)
        Me.Panel1.TabIndex = 0
        '
        'prt_HeadFoot_Footer
        '
        Me.prt_HeadFoot_Footer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_HeadFoot_Footer.Location = New System.Drawing.Point(280, 14)
        Me.prt_HeadFoot_Footer.Name = "prt_HeadFoot_Footer"
        Me.prt_HeadFoot_Footer.Size = New System.Drawing.Size(206, 19)
        Me.prt_HeadFoot_Footer.TabIndex = 2
        Me.prt_HeadFoot_Footer.Text = "&Footer"
        '
        'prt_HeadFoot_Header
        '
        Me.prt_HeadFoot_Header.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_HeadFoot_Header.Location = New System.Drawing.Point(9, 14)
        Me.prt_HeadFoot_Header.Name = "prt_HeadFoot_Header"
        Me.prt_HeadFoot_Header.Size = New System.Drawing.Size(207, 19)
        Me.prt_HeadFoot_Header.TabIndex = 1
        Me.prt_HeadFoot_Header.Text = "&Header"
        '
        'prt_HeadFoot_AddButton
        '
        Me.prt_HeadFoot_AddButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_HeadFoot_AddButton.Location = New System.Drawing.Point(430, 261)
        Me.prt_HeadFoot_AddButton.Name = "prt_HeadFoot_AddButton"
        Me.prt_HeadFoot_AddButton.Size = New System.Drawing.Size(84, 29)
        Me.prt_HeadFoot_AddButton.TabIndex = 7
        Me.prt_HeadFoot_AddButton.Text = "&Add"
        '
        'prt_HeadFoot_ControlChars
        '
        Me.prt_HeadFoot_ControlChars.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.prt_HeadFoot_ControlChars.ItemHeight = 13
        Me.prt_HeadFoot_ControlChars.Items.AddRange(New Object() {"/n  New line  ", "/l  Left aligns text  ", "/r  Right aligns text  ", "/c  Centers text  ", "/p  Inserts page number  ", "/pc  Inserts page count  ", "//  Prints a slash character (/)  ", "/fn  Font name, must be enclosed in quotes  ", "/fz  Font size in points, must be enclosed in quotes  ", "/fb0  Font bold off  ", "/fb1  Font bold on  ", "/fi0  Font italics off  ", "/fi1  Font italics on  ", "/fu0  Font underline off  ", "/fu1  Font underline on  ", "/fk0  Font strikethrough off  ", "/fk1  Font strikethrough on"})
        Me.prt_HeadFoot_ControlChars.Location = New System.Drawing.Point(150, 261)
        Me.prt_HeadFoot_ControlChars.Name = "prt_HeadFoot_ControlChars"
        Me.prt_HeadFoot_ControlChars.Size = New System.Drawing.Size(262, 21)
        Me.prt_HeadFoot_ControlChars.TabIndex = 6
        '
        'prt_HeadFoot_ControlCharsLabel
        '
        Me.prt_HeadFoot_ControlCharsLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_HeadFoot_ControlCharsLabel.Location = New System.Drawing.Point(9, 261)
        Me.prt_HeadFoot_ControlCharsLabel.Name = "prt_HeadFoot_ControlCharsLabel"
        Me.prt_HeadFoot_ControlCharsLabel.Size = New System.Drawing.Size(142, 29)
        Me.prt_HeadFoot_ControlCharsLabel.TabIndex = 5
        Me.prt_HeadFoot_ControlCharsLabel.Text = "&Control Characters:"
        '
        'prt_HeadFoot_HeaderText
        '
        Me.prt_HeadFoot_HeaderText.AutoSize = False
        Me.prt_HeadFoot_HeaderText.Location = New System.Drawing.Point(9, 46)
        Me.prt_HeadFoot_HeaderText.Multiline = True
        Me.prt_HeadFoot_HeaderText.Name = "prt_HeadFoot_HeaderText"
        Me.prt_HeadFoot_HeaderText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.prt_HeadFoot_HeaderText.Size = New System.Drawing.Size(505, 207)
        Me.prt_HeadFoot_HeaderText.TabIndex = 4
        Me.prt_HeadFoot_HeaderText.Text = ""
        Me.prt_HeadFoot_HeaderText.Visible = False
        '
        'prt_TabSmartPrint
        '
        Me.prt_TabSmartPrint.Controls.AddRange(New System.Windows.Forms.Control() {Me.prt_SmartPrint_DeleteButton, Me.prt_SmartPrint_RulesCollection, Me.prt_SmartPrint_ScaleInterval, Me.prt_SmartPrint_ScaleEndFactor, Me.prt_SmartPrint_ScaleStartFactor, Me.prt_SmartPrint_IntervalLabel, Me.prt_SmartPrint_EndLabel, Me.prt_SmartPrint_StartLabel, Me.prt_SmartPrint_ResetOption, Me.prt_SmartPrint_ResetLabel, Me.prt_SmartPrint_OptionsLabel, Me.prt_SmartPrint_AddButton, Me.prt_SmartPrint_Rule, Me.prt_SmartPrint_RuleLabel, Me.prt_SmartPrint_UseSmartPrint})
        Me.prt_TabSmartPrint.Location = New System.Drawing.Point(4, 22)
        Me.prt_TabSmartPrint.Name = "prt_TabSmartPrint"
        Me.prt_TabSmartPrint.Size = New System.Drawing.Size(526, 310)
        Me.prt_TabSmartPrint.TabIndex = 4
        Me.prt_TabSmartPrint.Text = "SmartPrint"
        '
        'prt_SmartPrint_DeleteButton
        '
        Me.prt_SmartPrint_DeleteButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_SmartPrint_DeleteButton.Location = New System.Drawing.Point(427, 36)
        Me.prt_SmartPrint_DeleteButton.Name = "prt_SmartPrint_DeleteButton"
        Me.prt_SmartPrint_DeleteButton.Size = New System.Drawing.Size(86, 27)
        Me.prt_SmartPrint_DeleteButton.TabIndex = 2
        Me.prt_SmartPrint_DeleteButton.Text = "&Delete"
        '
        'prt_SmartPrint_RulesCollection
        '
        Me.prt_SmartPrint_RulesCollection.HorizontalScrollbar = True
        Me.prt_SmartPrint_RulesCollection.Location = New System.Drawing.Point(16, 35)
        Me.prt_SmartPrint_RulesCollection.Name = "prt_SmartPrint_RulesCollection"
        Me.prt_SmartPrint_RulesCollection.Size = New System.Drawing.Size(400, 95)
        Me.prt_SmartPrint_RulesCollection.TabIndex = 1
        '
        'prt_SmartPrint_ScaleInterval
        '
        Me.prt_SmartPrint_ScaleInterval.Location = New System.Drawing.Point(404, 253)
        Me.prt_SmartPrint_ScaleInterval.Name = "prt_SmartPrint_ScaleInterval"
        Me.prt_SmartPrint_ScaleInterval.Size = New System.Drawing.Size(75, 20)
        Me.prt_SmartPrint_ScaleInterval.TabIndex = 14
        Me.prt_SmartPrint_ScaleInterval.Text = ""
        '
        'prt_SmartPrint_ScaleEndFactor
        '
        Me.prt_SmartPrint_ScaleEndFactor.Location = New System.Drawing.Point(167, 268)
        Me.prt_SmartPrint_ScaleEndFactor.Name = "prt_SmartPrint_ScaleEndFactor"
        Me.prt_SmartPrint_ScaleEndFactor.Size = New System.Drawing.Size(76, 20)
        Me.prt_SmartPrint_ScaleEndFactor.TabIndex = 12
        Me.prt_SmartPrint_ScaleEndFactor.Text = ""
        '
        'prt_SmartPrint_ScaleStartFactor
        '
        Me.prt_SmartPrint_ScaleStartFactor.Location = New System.Drawing.Point(167, 236)
        Me.prt_SmartPrint_ScaleStartFactor.Name = "prt_SmartPrint_ScaleStartFactor"
        Me.prt_SmartPrint_ScaleStartFactor.Size = New System.Drawing.Size(76, 20)
        Me.prt_SmartPrint_ScaleStartFactor.TabIndex = 10
        Me.prt_SmartPrint_ScaleStartFactor.Text = ""
        '
        'prt_SmartPrint_IntervalLabel
        '
        Me.prt_SmartPrint_IntervalLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_SmartPrint_IntervalLabel.Location = New System.Drawing.Point(264, 253)
        Me.prt_SmartPrint_IntervalLabel.Name = "prt_SmartPrint_IntervalLabel"
        Me.prt_SmartPrint_IntervalLabel.Size = New System.Drawing.Size(131, 22)
        Me.prt_SmartPrint_IntervalLabel.TabIndex = 13
        Me.prt_SmartPrint_IntervalLabel.Text = "&Interval:"
        Me.prt_SmartPrint_IntervalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_SmartPrint_EndLabel
        '
        Me.prt_SmartPrint_EndLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_SmartPrint_EndLabel.Location = New System.Drawing.Point(16, 268)
        Me.prt_SmartPrint_EndLabel.Name = "prt_SmartPrint_EndLabel"
        Me.prt_SmartPrint_EndLabel.Size = New System.Drawing.Size(130, 23)
        Me.prt_SmartPrint_EndLabel.TabIndex = 11
        Me.prt_SmartPrint_EndLabel.Text = "&End Factor:"
        Me.prt_SmartPrint_EndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_SmartPrint_StartLabel
        '
        Me.prt_SmartPrint_StartLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_SmartPrint_StartLabel.Location = New System.Drawing.Point(16, 236)
        Me.prt_SmartPrint_StartLabel.Name = "prt_SmartPrint_StartLabel"
        Me.prt_SmartPrint_StartLabel.Size = New System.Drawing.Size(130, 23)
        Me.prt_SmartPrint_StartLabel.TabIndex = 9
        Me.prt_SmartPrint_StartLabel.Text = "&Start Factor:"
        Me.prt_SmartPrint_StartLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_SmartPrint_ResetOption
        '
        Me.prt_SmartPrint_ResetOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.prt_SmartPrint_ResetOption.ItemHeight = 13
        Me.prt_SmartPrint_ResetOption.Items.AddRange(New Object() {"None", "Current Rule", "All Rules"})
        Me.prt_SmartPrint_ResetOption.Location = New System.Drawing.Point(167, 204)
        Me.prt_SmartPrint_ResetOption.Name = "prt_SmartPrint_ResetOption"
        Me.prt_SmartPrint_ResetOption.Size = New System.Drawing.Size(247, 21)
        Me.prt_SmartPrint_ResetOption.TabIndex = 8
        '
        'prt_SmartPrint_ResetLabel
        '
        Me.prt_SmartPrint_ResetLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_SmartPrint_ResetLabel.Location = New System.Drawing.Point(16, 204)
        Me.prt_SmartPrint_ResetLabel.Name = "prt_SmartPrint_ResetLabel"
        Me.prt_SmartPrint_ResetLabel.Size = New System.Drawing.Size(148, 21)
        Me.prt_SmartPrint_ResetLabel.TabIndex = 7
        Me.prt_SmartPrint_ResetLabel.Text = "&Reset Option:"
        Me.prt_SmartPrint_ResetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_SmartPrint_OptionsLabel
        '
        Me.prt_SmartPrint_OptionsLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_SmartPrint_OptionsLabel.Location = New System.Drawing.Point(16, 175)
        Me.prt_SmartPrint_OptionsLabel.Name = "prt_SmartPrint_OptionsLabel"
        Me.prt_SmartPrint_OptionsLabel.Size = New System.Drawing.Size(506, 21)
        Me.prt_SmartPrint_OptionsLabel.TabIndex = 6
        Me.prt_SmartPrint_OptionsLabel.Text = "Rule &Options"
        '
        'prt_SmartPrint_AddButton
        '
        Me.prt_SmartPrint_AddButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_SmartPrint_AddButton.Location = New System.Drawing.Point(427, 136)
        Me.prt_SmartPrint_AddButton.Name = "prt_SmartPrint_AddButton"
        Me.prt_SmartPrint_AddButton.Size = New System.Drawing.Size(88, 29)
        Me.prt_SmartPrint_AddButton.TabIndex = 5
        Me.prt_SmartPrint_AddButton.Text = "&Add"
        '
        'prt_SmartPrint_Rule
        '
        Me.prt_SmartPrint_Rule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.prt_SmartPrint_Rule.ItemHeight = 13
        Me.prt_SmartPrint_Rule.Items.AddRange(New Object() {"Scale Rule", "Landscape Rule", "Best Fit Column Rule"})
        Me.prt_SmartPrint_Rule.Location = New System.Drawing.Point(168, 139)
        Me.prt_SmartPrint_Rule.Name = "prt_SmartPrint_Rule"
        Me.prt_SmartPrint_Rule.Size = New System.Drawing.Size(247, 21)
        Me.prt_SmartPrint_Rule.TabIndex = 4
        '
        'prt_SmartPrint_RuleLabel
        '
        Me.prt_SmartPrint_RuleLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_SmartPrint_RuleLabel.Location = New System.Drawing.Point(16, 138)
        Me.prt_SmartPrint_RuleLabel.Name = "prt_SmartPrint_RuleLabel"
        Me.prt_SmartPrint_RuleLabel.Size = New System.Drawing.Size(148, 22)
        Me.prt_SmartPrint_RuleLabel.TabIndex = 3
        Me.prt_SmartPrint_RuleLabel.Text = "Smart &Print Rule:"
        Me.prt_SmartPrint_RuleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_SmartPrint_UseSmartPrint
        '
        Me.prt_SmartPrint_UseSmartPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_SmartPrint_UseSmartPrint.Location = New System.Drawing.Point(9, 9)
        Me.prt_SmartPrint_UseSmartPrint.Name = "prt_SmartPrint_UseSmartPrint"
        Me.prt_SmartPrint_UseSmartPrint.Size = New System.Drawing.Size(281, 19)
        Me.prt_SmartPrint_UseSmartPrint.TabIndex = 0
        Me.prt_SmartPrint_UseSmartPrint.Text = "&Use SmartPrint"
        '
        'prt_TabPagination
        '
        Me.prt_TabPagination.Controls.AddRange(New System.Windows.Forms.Control() {Me.prt_Pag_PageOrder, Me.prt_Pag_RowEnd, Me.prt_Pag_RowEndLabel, Me.prt_Pag_RowStart, Me.prt_Pag_RowStartLabel, Me.prt_Pag_ColumnEnd, Me.prt_Pag_ColEndLabel, Me.prt_Pag_ColumnStart, Me.prt_Pag_ColStartLabel, Me.prt_Pag_PageEnd, Me.prt_Pag_PageEndLabel, Me.prt_Pag_PageStart, Me.prt_Pag_PageStartLabel, Me.prt_Pag_PageOrderLabel, Me.prt_Pag_FirstPageNumber, Me.prt_Pag_FirstPageLabel, Me.prt_Pag_RowLabel, Me.prt_Pag_ColumnLabel, Me.prt_Pag_PageLabel, Me.prt_Pag_SettingsLabel})
        Me.prt_TabPagination.Location = New System.Drawing.Point(4, 22)
        Me.prt_TabPagination.Name = "prt_TabPagination"
        Me.prt_TabPagination.Size = New System.Drawing.Size(526, 310)
        Me.prt_TabPagination.TabIndex = 2
        Me.prt_TabPagination.Text = "Pagination"
        '
        'prt_Pag_PageOrder
        '
        Me.prt_Pag_PageOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.prt_Pag_PageOrder.ItemHeight = 13
        Me.prt_Pag_PageOrder.Items.AddRange(New Object() {"Auto", "Down Then Over", "Over Then Down"})
        Me.prt_Pag_PageOrder.Location = New System.Drawing.Point(366, 44)
        Me.prt_Pag_PageOrder.Name = "prt_Pag_PageOrder"
        Me.prt_Pag_PageOrder.Size = New System.Drawing.Size(147, 21)
        Me.prt_Pag_PageOrder.TabIndex = 4
        '
        'prt_Pag_RowEnd
        '
        Me.prt_Pag_RowEnd.Location = New System.Drawing.Point(421, 271)
        Me.prt_Pag_RowEnd.Name = "prt_Pag_RowEnd"
        Me.prt_Pag_RowEnd.Size = New System.Drawing.Size(84, 20)
        Me.prt_Pag_RowEnd.TabIndex = 19
        Me.prt_Pag_RowEnd.Text = ""
        '
        'prt_Pag_RowEndLabel
        '
        Me.prt_Pag_RowEndLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Pag_RowEndLabel.Location = New System.Drawing.Point(271, 271)
        Me.prt_Pag_RowEndLabel.Name = "prt_Pag_RowEndLabel"
        Me.prt_Pag_RowEndLabel.Size = New System.Drawing.Size(123, 25)
        Me.prt_Pag_RowEndLabel.TabIndex = 18
        Me.prt_Pag_RowEndLabel.Text = "Row En&d:"
        Me.prt_Pag_RowEndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Pag_RowStart
        '
        Me.prt_Pag_RowStart.Location = New System.Drawing.Point(154, 271)
        Me.prt_Pag_RowStart.Name = "prt_Pag_RowStart"
        Me.prt_Pag_RowStart.Size = New System.Drawing.Size(84, 20)
        Me.prt_Pag_RowStart.TabIndex = 17
        Me.prt_Pag_RowStart.Text = ""
        '
        'prt_Pag_RowStartLabel
        '
        Me.prt_Pag_RowStartLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Pag_RowStartLabel.Location = New System.Drawing.Point(17, 271)
        Me.prt_Pag_RowStartLabel.Name = "prt_Pag_RowStartLabel"
        Me.prt_Pag_RowStartLabel.Size = New System.Drawing.Size(124, 25)
        Me.prt_Pag_RowStartLabel.TabIndex = 16
        Me.prt_Pag_RowStartLabel.Text = "&Row Start:"
        Me.prt_Pag_RowStartLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Pag_ColumnEnd
        '
        Me.prt_Pag_ColumnEnd.Location = New System.Drawing.Point(421, 196)
        Me.prt_Pag_ColumnEnd.Name = "prt_Pag_ColumnEnd"
        Me.prt_Pag_ColumnEnd.Size = New System.Drawing.Size(84, 20)
        Me.prt_Pag_ColumnEnd.TabIndex = 14
        Me.prt_Pag_ColumnEnd.Text = ""
        '
        'prt_Pag_ColEndLabel
        '
        Me.prt_Pag_ColEndLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Pag_ColEndLabel.Location = New System.Drawing.Point(271, 196)
        Me.prt_Pag_ColEndLabel.Name = "prt_Pag_ColEndLabel"
        Me.prt_Pag_ColEndLabel.Size = New System.Drawing.Size(123, 26)
        Me.prt_Pag_ColEndLabel.TabIndex = 13
        Me.prt_Pag_ColEndLabel.Text = "Column E&nd:"
        Me.prt_Pag_ColEndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Pag_ColumnStart
        '
        Me.prt_Pag_ColumnStart.Location = New System.Drawing.Point(154, 196)
        Me.prt_Pag_ColumnStart.Name = "prt_Pag_ColumnStart"
        Me.prt_Pag_ColumnStart.Size = New System.Drawing.Size(84, 20)
        Me.prt_Pag_ColumnStart.TabIndex = 12
        Me.prt_Pag_ColumnStart.Text = ""
        '
        'prt_Pag_ColStartLabel
        '
        Me.prt_Pag_ColStartLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Pag_ColStartLabel.Location = New System.Drawing.Point(17, 196)
        Me.prt_Pag_ColStartLabel.Name = "prt_Pag_ColStartLabel"
        Me.prt_Pag_ColStartLabel.Size = New System.Drawing.Size(124, 26)
        Me.prt_Pag_ColStartLabel.TabIndex = 11
        Me.prt_Pag_ColStartLabel.Text = "&Column Start:"
        Me.prt_Pag_ColStartLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Pag_PageEnd
        '
        Me.prt_Pag_PageEnd.Location = New System.Drawing.Point(421, 121)
        Me.prt_Pag_PageEnd.Name = "prt_Pag_PageEnd"
        Me.prt_Pag_PageEnd.Size = New System.Drawing.Size(84, 20)
        Me.prt_Pag_PageEnd.TabIndex = 9
        Me.prt_Pag_PageEnd.Text = ""
        '
        'prt_Pag_PageEndLabel
        '
        Me.prt_Pag_PageEndLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Pag_PageEndLabel.Location = New System.Drawing.Point(271, 121)
        Me.prt_Pag_PageEndLabel.Name = "prt_Pag_PageEndLabel"
        Me.prt_Pag_PageEndLabel.Size = New System.Drawing.Size(123, 26)
        Me.prt_Pag_PageEndLabel.TabIndex = 8
        Me.prt_Pag_PageEndLabel.Text = "Page &End:"
        Me.prt_Pag_PageEndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Pag_PageStart
        '
        Me.prt_Pag_PageStart.Location = New System.Drawing.Point(154, 121)
        Me.prt_Pag_PageStart.Name = "prt_Pag_PageStart"
        Me.prt_Pag_PageStart.Size = New System.Drawing.Size(84, 20)
        Me.prt_Pag_PageStart.TabIndex = 7
        Me.prt_Pag_PageStart.Text = ""
        '
        'prt_Pag_PageStartLabel
        '
        Me.prt_Pag_PageStartLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Pag_PageStartLabel.Location = New System.Drawing.Point(17, 121)
        Me.prt_Pag_PageStartLabel.Name = "prt_Pag_PageStartLabel"
        Me.prt_Pag_PageStartLabel.Size = New System.Drawing.Size(124, 26)
        Me.prt_Pag_PageStartLabel.TabIndex = 6
        Me.prt_Pag_PageStartLabel.Text = "Page &Start:"
        Me.prt_Pag_PageStartLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Pag_PageOrderLabel
        '
        Me.prt_Pag_PageOrderLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Pag_PageOrderLabel.Location = New System.Drawing.Point(271, 44)
        Me.prt_Pag_PageOrderLabel.Name = "prt_Pag_PageOrderLabel"
        Me.prt_Pag_PageOrderLabel.Size = New System.Drawing.Size(91, 25)
        Me.prt_Pag_PageOrderLabel.TabIndex = 3
        Me.prt_Pag_PageOrderLabel.Text = "Page &Order:"
        Me.prt_Pag_PageOrderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Pag_FirstPageNumber
        '
        Me.prt_Pag_FirstPageNumber.Location = New System.Drawing.Point(154, 44)
        Me.prt_Pag_FirstPageNumber.Name = "prt_Pag_FirstPageNumber"
        Me.prt_Pag_FirstPageNumber.Size = New System.Drawing.Size(84, 20)
        Me.prt_Pag_FirstPageNumber.TabIndex = 2
        Me.prt_Pag_FirstPageNumber.Text = ""
        '
        'prt_Pag_FirstPageLabel
        '
        Me.prt_Pag_FirstPageLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Pag_FirstPageLabel.Location = New System.Drawing.Point(17, 44)
        Me.prt_Pag_FirstPageLabel.Name = "prt_Pag_FirstPageLabel"
        Me.prt_Pag_FirstPageLabel.Size = New System.Drawing.Size(124, 25)
        Me.prt_Pag_FirstPageLabel.TabIndex = 1
        Me.prt_Pag_FirstPageLabel.Text = "&First Page Number:"
        Me.prt_Pag_FirstPageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Pag_RowLabel
        '
        Me.prt_Pag_RowLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Pag_RowLabel.Location = New System.Drawing.Point(9, 243)
        Me.prt_Pag_RowLabel.Name = "prt_Pag_RowLabel"
        Me.prt_Pag_RowLabel.Size = New System.Drawing.Size(505, 18)
        Me.prt_Pag_RowLabel.TabIndex = 15
        Me.prt_Pag_RowLabel.Text = "Row"
        '
        'prt_Pag_ColumnLabel
        '
        Me.prt_Pag_ColumnLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Pag_ColumnLabel.Location = New System.Drawing.Point(9, 169)
        Me.prt_Pag_ColumnLabel.Name = "prt_Pag_ColumnLabel"
        Me.prt_Pag_ColumnLabel.Size = New System.Drawing.Size(505, 17)
        Me.prt_Pag_ColumnLabel.TabIndex = 10
        Me.prt_Pag_ColumnLabel.Text = "Column"
        '
        'prt_Pag_PageLabel
        '
        Me.prt_Pag_PageLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Pag_PageLabel.Location = New System.Drawing.Point(9, 89)
        Me.prt_Pag_PageLabel.Name = "prt_Pag_PageLabel"
        Me.prt_Pag_PageLabel.Size = New System.Drawing.Size(505, 19)
        Me.prt_Pag_PageLabel.TabIndex = 5
        Me.prt_Pag_PageLabel.Text = "Page"
        '
        'prt_Pag_SettingsLabel
        '
        Me.prt_Pag_SettingsLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Pag_SettingsLabel.Location = New System.Drawing.Point(9, 19)
        Me.prt_Pag_SettingsLabel.Name = "prt_Pag_SettingsLabel"
        Me.prt_Pag_SettingsLabel.Size = New System.Drawing.Size(505, 18)
        Me.prt_Pag_SettingsLabel.TabIndex = 0
        Me.prt_Pag_SettingsLabel.Text = "Settings"
        '
        'prt_TabMargins
        '
        Me.prt_TabMargins.Controls.AddRange(New System.Windows.Forms.Control() {Me.prt_Margin_SizingNote, Me.prt_Margin_RegionsLabel, Me.prt_Margin_Footer, Me.prt_Margin_FooterLabel, Me.prt_Margin_Header, Me.prt_Margin_HeaderLabel, Me.prt_Margin_Bottom, Me.prt_Margin_BottomLabel, Me.prt_Margin_Right, Me.prt_Margin_RightLabel, Me.prt_Margin_Left, Me.prt_Margin_LeftLabel, Me.prt_Margin_Top, Me.prt_Margin_TopLabel})
        Me.prt_TabMargins.Location = New System.Drawing.Point(4, 22)
        Me.prt_TabMargins.Name = "prt_TabMargins"
        Me.prt_TabMargins.Size = New System.Drawing.Size(526, 310)
        Me.prt_TabMargins.TabIndex = 5
        Me.prt_TabMargins.Text = "Margins"
        '
        'prt_Margin_SizingNote
        '
        Me.prt_Margin_SizingNote.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Margin_SizingNote.Location = New System.Drawing.Point(263, 22)
        Me.prt_Margin_SizingNote.Name = "prt_Margin_SizingNote"
        Me.prt_Margin_SizingNote.Size = New System.Drawing.Size(242, 64)
        Me.prt_Margin_SizingNote.TabIndex = 13
        Me.prt_Margin_SizingNote.Text = "All values on this page are specified in inches or fractions of inches."
        '
        'prt_Margin_RegionsLabel
        '
        Me.prt_Margin_RegionsLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Margin_RegionsLabel.Location = New System.Drawing.Point(17, 178)
        Me.prt_Margin_RegionsLabel.Name = "prt_Margin_RegionsLabel"
        Me.prt_Margin_RegionsLabel.Size = New System.Drawing.Size(496, 27)
        Me.prt_Margin_RegionsLabel.TabIndex = 8
        Me.prt_Margin_RegionsLabel.Text = "Special Regions"
        '
        'prt_Margin_Footer
        '
        Me.prt_Margin_Footer.Location = New System.Drawing.Point(129, 261)
        Me.prt_Margin_Footer.Name = "prt_Margin_Footer"
        Me.prt_Margin_Footer.Size = New System.Drawing.Size(108, 20)
        Me.prt_Margin_Footer.TabIndex = 12
        Me.prt_Margin_Footer.Text = ""
        '
        'prt_Margin_FooterLabel
        '
        Me.prt_Margin_FooterLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Margin_FooterLabel.Location = New System.Drawing.Point(17, 261)
        Me.prt_Margin_FooterLabel.Name = "prt_Margin_FooterLabel"
        Me.prt_Margin_FooterLabel.Size = New System.Drawing.Size(107, 23)
        Me.prt_Margin_FooterLabel.TabIndex = 11
        Me.prt_Margin_FooterLabel.Text = "&Footer:"
        Me.prt_Margin_FooterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Margin_Header
        '
        Me.prt_Margin_Header.Location = New System.Drawing.Point(129, 224)
        Me.prt_Margin_Header.Name = "prt_Margin_Header"
        Me.prt_Margin_Header.Size = New System.Drawing.Size(108, 20)
        Me.prt_Margin_Header.TabIndex = 10
        Me.prt_Margin_Header.Text = ""
        '
        'prt_Margin_HeaderLabel
        '
        Me.prt_Margin_HeaderLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Margin_HeaderLabel.Location = New System.Drawing.Point(17, 224)
        Me.prt_Margin_HeaderLabel.Name = "prt_Margin_HeaderLabel"
        Me.prt_Margin_HeaderLabel.Size = New System.Drawing.Size(107, 22)
        Me.prt_Margin_HeaderLabel.TabIndex = 9
        Me.prt_Margin_HeaderLabel.Text = "&Header:"
        Me.prt_Margin_HeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Margin_Bottom
        '
        Me.prt_Margin_Bottom.Location = New System.Drawing.Point(129, 131)
        Me.prt_Margin_Bottom.Name = "prt_Margin_Bottom"
        Me.prt_Margin_Bottom.Size = New System.Drawing.Size(108, 20)
        Me.prt_Margin_Bottom.TabIndex = 7
        Me.prt_Margin_Bottom.Text = ""
        '
        'prt_Margin_BottomLabel
        '
        Me.prt_Margin_BottomLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Margin_BottomLabel.Location = New System.Drawing.Point(17, 131)
        Me.prt_Margin_BottomLabel.Name = "prt_Margin_BottomLabel"
        Me.prt_Margin_BottomLabel.Size = New System.Drawing.Size(107, 22)
        Me.prt_Margin_BottomLabel.TabIndex = 6
        Me.prt_Margin_BottomLabel.Text = "&Bottom:"
        Me.prt_Margin_BottomLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Margin_Right
        '
        Me.prt_Margin_Right.Location = New System.Drawing.Point(129, 94)
        Me.prt_Margin_Right.Name = "prt_Margin_Right"
        Me.prt_Margin_Right.Size = New System.Drawing.Size(108, 20)
        Me.prt_Margin_Right.TabIndex = 5
        Me.prt_Margin_Right.Text = ""
        '
        'prt_Margin_RightLabel
        '
        Me.prt_Margin_RightLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Margin_RightLabel.Location = New System.Drawing.Point(17, 94)
        Me.prt_Margin_RightLabel.Name = "prt_Margin_RightLabel"
        Me.prt_Margin_RightLabel.Size = New System.Drawing.Size(107, 21)
        Me.prt_Margin_RightLabel.TabIndex = 4
        Me.prt_Margin_RightLabel.Text = "&Right:"
        Me.prt_Margin_RightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Margin_Left
        '
        Me.prt_Margin_Left.Location = New System.Drawing.Point(129, 56)
        Me.prt_Margin_Left.Name = "prt_Margin_Left"
        Me.prt_Margin_Left.Size = New System.Drawing.Size(108, 20)
        Me.prt_Margin_Left.TabIndex = 3
        Me.prt_Margin_Left.Text = ""
        '
        'prt_Margin_LeftLabel
        '
        Me.prt_Margin_LeftLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Margin_LeftLabel.Location = New System.Drawing.Point(17, 56)
        Me.prt_Margin_LeftLabel.Name = "prt_Margin_LeftLabel"
        Me.prt_Margin_LeftLabel.Size = New System.Drawing.Size(107, 23)
        Me.prt_Margin_LeftLabel.TabIndex = 2
        Me.prt_Margin_LeftLabel.Text = "&Left:"
        Me.prt_Margin_LeftLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_Margin_Top
        '
        Me.prt_Margin_Top.Location = New System.Drawing.Point(129, 19)
        Me.prt_Margin_Top.Name = "prt_Margin_Top"
        Me.prt_Margin_Top.Size = New System.Drawing.Size(108, 20)
        Me.prt_Margin_Top.TabIndex = 1
        Me.prt_Margin_Top.Text = ""
        '
        'prt_Margin_TopLabel
        '
        Me.prt_Margin_TopLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_Margin_TopLabel.Location = New System.Drawing.Point(17, 19)
        Me.prt_Margin_TopLabel.Name = "prt_Margin_TopLabel"
        Me.prt_Margin_TopLabel.Size = New System.Drawing.Size(107, 22)
        Me.prt_Margin_TopLabel.TabIndex = 0
        Me.prt_Margin_TopLabel.Text = "&Top:"
        Me.prt_Margin_TopLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prt_CancelButton
        '
        Me.prt_CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.prt_CancelButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_CancelButton.Location = New System.Drawing.Point(446, 364)
        Me.prt_CancelButton.Name = "prt_CancelButton"
        Me.prt_CancelButton.Size = New System.Drawing.Size(103, 34)
        Me.prt_CancelButton.TabIndex = 2
        Me.prt_CancelButton.Text = "Cancel"
        '
        'prt_OKButton
        '
        Me.prt_OKButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prt_OKButton.Location = New System.Drawing.Point(336, 364)
        Me.prt_OKButton.Name = "prt_OKButton"
        Me.prt_OKButton.Size = New System.Drawing.Size(103, 34)
        Me.prt_OKButton.TabIndex = 1
        Me.prt_OKButton.Text = "OK"
        '
        'PrintOptionsDlg
        '
        Me.AcceptButton = Me.prt_OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.prt_CancelButton
        Me.ClientSize = New System.Drawing.Size(569, 408)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.prt_OKButton, Me.prt_CancelButton, Me.TabControl1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintOptionsDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sheet Print Options"
        Me.TabControl1.ResumeLayout(False)
        Me.prt_TabGeneral.ResumeLayout(False)
        Me.prt_TabOutput.ResumeLayout(False)
        Me.prt_TabHeadFoot.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.prt_TabSmartPrint.ResumeLayout(False)
        Me.prt_TabPagination.ResumeLayout(False)
        Me.prt_TabMargins.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
