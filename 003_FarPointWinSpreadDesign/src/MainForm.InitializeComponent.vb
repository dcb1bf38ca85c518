Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports FarPoint.SpreadWrapper
Partial Public Class MainForm
    Inherits Form
#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
        Me.mainMenu = New System.Windows.Forms.MainMenu()
        Me.MenuFile = New System.Windows.Forms.MenuItem()
        Me.MenuFileOpen = New System.Windows.Forms.MenuItem()
        Me.MenuFileSave = New System.Windows.Forms.MenuItem()
        Me.MenuFileApply = New System.Windows.Forms.MenuItem()
        Me.MenuFileApplyAll = New System.Windows.Forms.MenuItem()
        Me.MenuFileApplyData = New System.Windows.Forms.MenuItem()
        Me.MenuFileApplyExit = New System.Windows.Forms.MenuItem()
        Me.MenuSeparator1 = New System.Windows.Forms.MenuItem()
        Me.MenuFileReset = New System.Windows.Forms.MenuItem()
        Me.MenuFileRevert = New System.Windows.Forms.MenuItem()
        Me.MenuSeparator2 = New System.Windows.Forms.MenuItem()
        Me.MenuFilePreview = New System.Windows.Forms.MenuItem()
        Me.MenuSeparator6 = New System.Windows.Forms.MenuItem()
        Me.MenuFilePreferences = New System.Windows.Forms.MenuItem()
        Me.MenuPrefsApplySplits = New System.Windows.Forms.MenuItem()
        Me.MenuSeparator8 = New System.Windows.Forms.MenuItem()
        Me.MenuFileExit = New System.Windows.Forms.MenuItem()
        Me.MenuEdit = New System.Windows.Forms.MenuItem()
        Me.MenuEditCut = New System.Windows.Forms.MenuItem()
        Me.MenuEditCopy = New System.Windows.Forms.MenuItem()
        Me.MenuEditPaste = New System.Windows.Forms.MenuItem()
        Me.MenuEditPasteAll = New System.Windows.Forms.MenuItem()
        Me.MenuEditPasteData = New System.Windows.Forms.MenuItem()
        Me.MenuEditPasteFormat = New System.Windows.Forms.MenuItem()
        Me.MenuEditPasteFormulas = New System.Windows.Forms.MenuItem()
        Me.MenuEditPasteAsLink = New System.Windows.Forms.MenuItem()
        Me.MenuSeparator3 = New System.Windows.Forms.MenuItem()
        Me.MenuEditClear = New System.Windows.Forms.MenuItem()
        Me.MenuEditSelectAll = New System.Windows.Forms.MenuItem()
        Me.MenuEditSelectAllSheet = New System.Windows.Forms.MenuItem()
        Me.MenuEditSelectAllCells = New System.Windows.Forms.MenuItem()
        Me.MenuEditSelectAllData = New System.Windows.Forms.MenuItem()
        Me.MenuFormat = New System.Windows.Forms.MenuItem()
        Me.MenuFormatSpreadOptions = New System.Windows.Forms.MenuItem()
        Me.MenuSheets = New System.Windows.Forms.MenuItem()
        Me.MenuSheetsAdd = New System.Windows.Forms.MenuItem()
        Me.MenuSheetsDelete = New System.Windows.Forms.MenuItem()
        Me.MenuSheetsActivateSheet = New System.Windows.Forms.MenuItem()
        Me.MenuSheetsRename = New System.Windows.Forms.MenuItem()
        Me.MenuSeparator7 = New System.Windows.Forms.MenuItem()
        Me.MenuSheetsPrintOptions = New System.Windows.Forms.MenuItem()
        Me.MenuSeparator12 = New System.Windows.Forms.MenuItem()
        Me.MenuFormatSheetSkin = New System.Windows.Forms.MenuItem()
        Me.MenuFormatRows = New System.Windows.Forms.MenuItem()
        Me.MenuFormatRowsInsert = New System.Windows.Forms.MenuItem()
        Me.MenuFormatRowsDelete = New System.Windows.Forms.MenuItem()
        Me.MenuSeparator4 = New System.Windows.Forms.MenuItem()
        Me.MenuFormatRowsHeight = New System.Windows.Forms.MenuItem()
        Me.MenuFormatRowsAutoFit = New System.Windows.Forms.MenuItem()
        Me.MenuFormatRowsHide = New System.Windows.Forms.MenuItem()
        Me.MenuFormatRowsUnhide = New System.Windows.Forms.MenuItem()
        Me.MenuRowsUnhideLast = New System.Windows.Forms.MenuItem()
        Me.MenuRowsUnhideAll = New System.Windows.Forms.MenuItem()
        Me.MenuRowsUnhideSpecific = New System.Windows.Forms.MenuItem()
        Me.MenuSeparator10 = New System.Windows.Forms.MenuItem()
        Me.MenuFormatRowsHeaders = New System.Windows.Forms.MenuItem()
        Me.MenuFormatColumns = New System.Windows.Forms.MenuItem()
        Me.MenuFormatColumnsInsert = New System.Windows.Forms.MenuItem()
        Me.MenuFormatColumnsDelete = New System.Windows.Forms.MenuItem()
        Me.MenuSeparator5 = New System.Windows.Forms.MenuItem()
        Me.MenuFormatColumnsWidth = New System.Windows.Forms.MenuItem()
        Me.MenuFormatColumnsAutoFit = New System.Windows.Forms.MenuItem()
        Me.MenuFormatColumnsHide = New System.Windows.Forms.MenuItem()
        Me.MenuFormatColumnsUnhide = New System.Windows.Forms.MenuItem()
        Me.MenuColumnsUnhideLast = New System.Windows.Forms.MenuItem()
        Me.MenuColumnsUnhideAll = New System.Windows.Forms.MenuItem()
        Me.MenuColumnsUnhideSpecific = New System.Windows.Forms.MenuItem()
        Me.MenuSeparator11 = New System.Windows.Forms.MenuItem()
        Me.MenuFormatColumnsHeaders = New System.Windows.Forms.MenuItem()
        Me.MenuSeparator9 = New System.Windows.Forms.MenuItem()
        Me.MenuFormatSortDlg = New System.Windows.Forms.MenuItem()
        Me.MenuHelp = New System.Windows.Forms.MenuItem()
        Me.MenuHelpAbout = New System.Windows.Forms.MenuItem()
        Me.MenuHelpFile = New System.Windows.Forms.MenuItem()
        Me.statusBar = New System.Windows.Forms.StatusBar()
        Me.ObjectPanel = New System.Windows.Forms.StatusBarPanel()
        Me.SelectionPanel = New System.Windows.Forms.StatusBarPanel()
        Me.toolBar = New System.Windows.Forms.ToolBar()
        Me.tbReset = New System.Windows.Forms.ToolBarButton()
        Me.tbOpen = New System.Windows.Forms.ToolBarButton()
        Me.tbSave = New System.Windows.Forms.ToolBarButton()
        Me.tbApply = New System.Windows.Forms.ToolBarButton()
        Me.Separator1 = New System.Windows.Forms.ToolBarButton()
        Me.tbPreview = New System.Windows.Forms.ToolBarButton()
        Me.Separator2 = New System.Windows.Forms.ToolBarButton()
        Me.tbFont = New System.Windows.Forms.ToolBarButton()
        Me.tbBackColor = New System.Windows.Forms.ToolBarButton()
        Me.tbForeColor = New System.Windows.Forms.ToolBarButton()
        Me.tbImage = New System.Windows.Forms.ToolBarButton()
        Me.Separator3 = New System.Windows.Forms.ToolBarButton()
        Me.tbLeft = New System.Windows.Forms.ToolBarButton()
        Me.tbCenter = New System.Windows.Forms.ToolBarButton()
        Me.tbRight = New System.Windows.Forms.ToolBarButton()
        Me.tbSpan = New System.Windows.Forms.ToolBarButton()
        Me.Separator4 = New System.Windows.Forms.ToolBarButton()
        Me.tbSortAscending = New System.Windows.Forms.ToolBarButton()
        Me.tbSortDescending = New System.Windows.Forms.ToolBarButton()
        Me.Separator5 = New System.Windows.Forms.ToolBarButton()
        Me.tbSkins = New System.Windows.Forms.ToolBarButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SpreadWrapper1 = New FarPoint.SpreadWrapper.SpreadWrapper()
        Me.SpreadWrapper1_Sheet1 = New SheetView()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.propGrid = New System.Windows.Forms.PropertyGrid()
        Me.PropGridContextMenu = New System.Windows.Forms.ContextMenu()
        Me.PGContextReset = New System.Windows.Forms.MenuItem()
        Me.SelectedObject = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RenameTextBox = New System.Windows.Forms.TextBox()
        Me.SpreadContextMenu = New System.Windows.Forms.ContextMenu()
        Me.ContextCut = New System.Windows.Forms.MenuItem()
        Me.ContextCopy = New System.Windows.Forms.MenuItem()
        Me.ContextPaste = New System.Windows.Forms.MenuItem()
        Me.ContextPasteAll = New System.Windows.Forms.MenuItem()
        Me.ContextPasteData = New System.Windows.Forms.MenuItem()
        Me.ContextPasteFormat = New System.Windows.Forms.MenuItem()
        Me.ContextPasteFormulas = New System.Windows.Forms.MenuItem()
        Me.ContextPasteAsLink = New System.Windows.Forms.MenuItem()
        Me.ContextSeparator1 = New System.Windows.Forms.MenuItem()
        Me.ContextInsert = New System.Windows.Forms.MenuItem()
        Me.ContextDelete = New System.Windows.Forms.MenuItem()
        Me.ContextClear = New System.Windows.Forms.MenuItem()
        Me.ContextSelectAll = New System.Windows.Forms.MenuItem()
        Me.ContextSelectAllSheet = New System.Windows.Forms.MenuItem()
        Me.ContextSelectAllCells = New System.Windows.Forms.MenuItem()
        Me.ContextSelectAllData = New System.Windows.Forms.MenuItem()
        Me.ContextSeparator2 = New System.Windows.Forms.MenuItem()
        Me.ContextColumnWidth = New System.Windows.Forms.MenuItem()
        Me.ContextRowHeight = New System.Windows.Forms.MenuItem()
        Me.ContextHide = New System.Windows.Forms.MenuItem()
        Me.ContextUnHide = New System.Windows.Forms.MenuItem()
        Me.ContextUnhideLast = New System.Windows.Forms.MenuItem()
        Me.ContextUnhideAll = New System.Windows.Forms.MenuItem()
        Me.ContextUnhideSpecific = New System.Windows.Forms.MenuItem()
        Me.ContextHeaders = New System.Windows.Forms.MenuItem()
        Me.MenuFormatSort = New System.Windows.Forms.MenuItem()
        CType(Me.ObjectPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectionPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.SpreadWrapper1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpreadWrapper1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu
        '
        Me.mainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFile, Me.MenuEdit, Me.MenuFormat, Me.MenuHelp})
        '
        'MenuFile
        '
        Me.MenuFile.Index = 0
        Me.MenuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFileOpen, Me.MenuFileSave, Me.MenuFileApply, Me.MenuFileApplyExit, Me.MenuSeparator1, Me.MenuFileReset, Me.MenuFileRevert, Me.MenuSeparator2, Me.MenuFilePreview, Me.MenuSeparator6, Me.MenuFilePreferences, Me.MenuSeparator8, Me.MenuFileExit})
        Me.MenuFile.Text = "&File"
        '
        'MenuFileOpen
        '
        Me.MenuFileOpen.Index = 0
        Me.MenuFileOpen.Text = "&Open..."
        '
        'MenuFileSave
        '
        Me.MenuFileSave.Index = 1
        Me.MenuFileSave.Text = "&Save..."
        '
        'MenuFileApply
        '
        Me.MenuFileApply.Enabled = False
        Me.MenuFileApply.Index = 2
        Me.MenuFileApply.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFileApplyAll, Me.MenuFileApplyData})
        Me.MenuFileApply.Text = "&Apply..."
        '
        'MenuFileApplyAll
        '
        Me.MenuFileApplyAll.Index = 0
        Me.MenuFileApplyAll.Text = "&All Changes"
        '
        'MenuFileApplyData
        '
        Me.MenuFileApplyData.Index = 1
        Me.MenuFileApplyData.Text = "&Data Only Changes"
        '
        'MenuFileApplyExit
        '
        Me.MenuFileApplyExit.Enabled = False
        Me.MenuFileApplyExit.Index = 3
        Me.MenuFileApplyExit.Text = "Apply and &Exit"
        '
        'MenuSeparator1
        '
        Me.MenuSeparator1.Index = 4
        Me.MenuSeparator1.Text = "-"
        '
        'MenuFileReset
        '
        Me.MenuFileReset.Index = 5
        Me.MenuFileReset.Text = "&Reset"
        '
        'MenuFileRevert
        '
        Me.MenuFileRevert.Enabled = False
        Me.MenuFileRevert.Index = 6
        Me.MenuFileRevert.Text = "Re&vert"
        '
        'MenuSeparator2
        '
        Me.MenuSeparator2.Index = 7
        Me.MenuSeparator2.Text = "-"
        '
        'MenuFilePreview
        '
        Me.MenuFilePreview.Index = 8
        Me.MenuFilePreview.Text = "&Preview"
        '
        'MenuSeparator6
        '
        Me.MenuSeparator6.Index = 9
        Me.MenuSeparator6.Text = "-"
        '
        'MenuFilePreferences
        '
        Me.MenuFilePreferences.Index = 10
        Me.MenuFilePreferences.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuPrefsApplySplits})
        Me.MenuFilePreferences.Text = "Prefere&nces"
        '
        'MenuPrefsApplySplits
        '
        Me.MenuPrefsApplySplits.Enabled = False
        Me.MenuPrefsApplySplits.Index = 0
        Me.MenuPrefsApplySplits.Text = "Save Split &Bars on Apply"
        '
        'MenuSeparator8
        '
        Me.MenuSeparator8.Index = 11
        Me.MenuSeparator8.Text = "-"
        '
        'MenuFileExit
        '
        Me.MenuFileExit.Index = 12
        Me.MenuFileExit.Text = "E&xit Spread Designer"
        '
        'MenuEdit
        '
        Me.MenuEdit.Index = 1
        Me.MenuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEditCut, Me.MenuEditCopy, Me.MenuEditPaste, Me.MenuSeparator3, Me.MenuEditClear, Me.MenuEditSelectAll})
        Me.MenuEdit.Text = "&Edit"
        '
        'MenuEditCut
        '
        Me.MenuEditCut.Index = 0
        Me.MenuEditCut.Text = "Cu&t"
        '
        'MenuEditCopy
        '
        Me.MenuEditCopy.Index = 1
        Me.MenuEditCopy.Text = "&Copy"
        '
        'MenuEditPaste
        '
        Me.MenuEditPaste.Index = 2
        Me.MenuEditPaste.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEditPasteAll, Me.MenuEditPasteData, Me.MenuEditPasteFormat, Me.MenuEditPasteFormulas, Me.MenuEditPasteAsLink})
        Me.MenuEditPaste.Text = "&Paste"
        '
        'MenuEditPasteAll
        '
        Me.MenuEditPasteAll.Index = 0
        Me.MenuEditPasteAll.Text = "&All"
        '
        'MenuEditPasteData
        '
        Me.MenuEditPasteData.Index = 1
        Me.MenuEditPasteData.Text = "&Data"
        '
        'MenuEditPasteFormat
        '
        Me.MenuEditPasteFormat.Index = 2
        Me.MenuEditPasteFormat.Text = "F&ormatting"
        '
        'MenuEditPasteFormulas
        '
        Me.MenuEditPasteFormulas.Index = 3
        Me.MenuEditPasteFormulas.Text = "&Formulas"
        '
        'MenuEditPasteAsLink
        '
        Me.MenuEditPasteAsLink.Index = 4
        Me.MenuEditPasteAsLink.Text = "As &Link"
        '
        'MenuSeparator3
        '
        Me.MenuSeparator3.Index = 3
        Me.MenuSeparator3.Text = "-"
        '
        'MenuEditClear
        '
        Me.MenuEditClear.Index = 4
        Me.MenuEditClear.Text = "Cle&ar"
        '
        'MenuEditSelectAll
        '
        Me.MenuEditSelectAll.Index = 5
        Me.MenuEditSelectAll.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEditSelectAllSheet, Me.MenuEditSelectAllCells, Me.MenuEditSelectAllData})
        Me.MenuEditSelectAll.Text = "&Select All"
        '
        'MenuEditSelectAllSheet
        '
        Me.MenuEditSelectAllSheet.Index = 0
        Me.MenuEditSelectAllSheet.Text = "&Sheet"
        '
        'MenuEditSelectAllCells
        '
        Me.MenuEditSelectAllCells.Index = 1
        Me.MenuEditSelectAllCells.Text = "&Cells"
        '
        'MenuEditSelectAllData
        '
        Me.MenuEditSelectAllData.Index = 2
        Me.MenuEditSelectAllData.Text = "&Data"
        '
        'MenuFormat
        '
        Me.MenuFormat.Index = 2
        Me.MenuFormat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFormatSpreadOptions, Me.MenuSheets, Me.MenuFormatRows, Me.MenuFormatColumns, Me.MenuSeparator9, Me.MenuFormatSortDlg})
        Me.MenuFormat.Text = "F&ormat"
        '
        'MenuFormatSpreadOptions
        '
        Me.MenuFormatSpreadOptions.Index = 0
        Me.MenuFormatSpreadOptions.Text = "Spread &Options..."
        '
        'MenuSheets
        '
        Me.MenuSheets.Index = 1
        Me.MenuSheets.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuSheetsAdd, Me.MenuSheetsDelete, Me.MenuSheetsActivateSheet, Me.MenuSheetsRename, Me.MenuSeparator7, Me.MenuSheetsPrintOptions, Me.MenuSeparator12, Me.MenuFormatSheetSkin})
        Me.MenuSheets.Text = "&Sheets"
        '
        'MenuSheetsAdd
        '
        Me.MenuSheetsAdd.Index = 0
        Me.MenuSheetsAdd.Text = "&Add"
        '
        'MenuSheetsDelete
        '
        Me.MenuSheetsDelete.Index = 1
        Me.MenuSheetsDelete.Text = "&Delete"
        '
        'MenuSheetsActivateSheet
        '
        Me.MenuSheetsActivateSheet.Index = 2
        Me.MenuSheetsActivateSheet.Text = "Activate &Sheet"
        '
        'MenuSheetsRename
        '
        Me.MenuSheetsRename.Index = 3
        Me.MenuSheetsRename.Text = "&Rename..."
        '
        'MenuSeparator7
        '
        Me.MenuSeparator7.Index = 4
        Me.MenuSeparator7.Text = "-"
        '
        'MenuSheetsPrintOptions
        '
        Me.MenuSheetsPrintOptions.Index = 5
        Me.MenuSheetsPrintOptions.Text = "Print &Options..."
        '
        'MenuSeparator12
        '
        Me.MenuSeparator12.Index = 6
        Me.MenuSeparator12.Text = "-"
        '
        'MenuFormatSheetSkin
        '
        Me.MenuFormatSheetSkin.Index = 7
        Me.MenuFormatSheetSkin.Text = "Sheet S&kin Designer..."
        '
        'MenuFormatRows
        '
        Me.MenuFormatRows.Index = 2
        Me.MenuFormatRows.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFormatRowsInsert, Me.MenuFormatRowsDelete, Me.MenuSeparator4, Me.MenuFormatRowsHeight, Me.MenuFormatRowsAutoFit, Me.MenuFormatRowsHide, Me.MenuFormatRowsUnhide, Me.MenuSeparator10, Me.MenuFormatRowsHeaders})
        Me.MenuFormatRows.Text = "&Rows"
        '
        'MenuFormatRowsInsert
        '
        Me.MenuFormatRowsInsert.Index = 0
        Me.MenuFormatRowsInsert.Text = "&Insert"
        '
        'MenuFormatRowsDelete
        '
        Me.MenuFormatRowsDelete.Index = 1
        Me.MenuFormatRowsDelete.Text = "&Delete"
        '
        'MenuSeparator4
        '
        Me.MenuSeparator4.Index = 2
        Me.MenuSeparator4.Text = "-"
        '
        'MenuFormatRowsHeight
        '
        Me.MenuFormatRowsHeight.Index = 3
        Me.MenuFormatRowsHeight.Text = "H&eight..."
        '
        'MenuFormatRowsAutoFit
        '
        Me.MenuFormatRowsAutoFit.Index = 4
        Me.MenuFormatRowsAutoFit.Text = "&AutoFit"
        '
        'MenuFormatRowsHide
        '
        Me.MenuFormatRowsHide.Index = 5
        Me.MenuFormatRowsHide.Text = "&Hide"
        '
        'MenuFormatRowsUnhide
        '
        Me.MenuFormatRowsUnhide.Index = 6
        Me.MenuFormatRowsUnhide.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuRowsUnhideLast, Me.MenuRowsUnhideAll, Me.MenuRowsUnhideSpecific})
        Me.MenuFormatRowsUnhide.Text = "&Unhide"
        '
        'MenuRowsUnhideLast
        '
        Me.MenuRowsUnhideLast.Index = 0
        Me.MenuRowsUnhideLast.Text = "&Selection"
        '
        'MenuRowsUnhideAll
        '
        Me.MenuRowsUnhideAll.Index = 1
        Me.MenuRowsUnhideAll.Text = "&All Hidden"
        '
        'MenuRowsUnhideSpecific
        '
        Me.MenuRowsUnhideSpecific.Index = 2
        Me.MenuRowsUnhideSpecific.Text = "S&pecific..."
        '
        'MenuSeparator10
        '
        Me.MenuSeparator10.Index = 7
        Me.MenuSeparator10.Text = "-"
        '
        'MenuFormatRowsHeaders
        '
        Me.MenuFormatRowsHeaders.Index = 8
        Me.MenuFormatRowsHeaders.Text = "Header&s..."
        '
        'MenuFormatColumns
        '
        Me.MenuFormatColumns.Index = 3
        Me.MenuFormatColumns.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFormatColumnsInsert, Me.MenuFormatColumnsDelete, Me.MenuSeparator5, Me.MenuFormatColumnsWidth, Me.MenuFormatColumnsAutoFit, Me.MenuFormatColumnsHide, Me.MenuFormatColumnsUnhide, Me.MenuSeparator11, Me.MenuFormatColumnsHeaders})
        Me.MenuFormatColumns.Text = "&Columns"
        '
        'MenuFormatColumnsInsert
        '
        Me.MenuFormatColumnsInsert.Index = 0
        Me.MenuFormatColumnsInsert.Text = "&Insert"
        '
        'MenuFormatColumnsDelete
        '
        Me.MenuFormatColumnsDelete.Index = 1
        Me.MenuFormatColumnsDelete.Text = "&Delete"
        '
        'MenuSeparator5
        '
        Me.MenuSeparator5.Index = 2
        Me.MenuSeparator5.Text = "-"
        '
        'MenuFormatColumnsWidth
        '
        Me.MenuFormatColumnsWidth.Index = 3
        Me.MenuFormatColumnsWidth.Text = "&Width..."
        '
        'MenuFormatColumnsAutoFit
        '
        Me.MenuFormatColumnsAutoFit.Index = 4
        Me.MenuFormatColumnsAutoFit.Text = "&AutoFit"
        '
        'MenuFormatColumnsHide
        '
        Me.MenuFormatColumnsHide.Index = 5
        Me.MenuFormatColumnsHide.Text = "&Hide"
        '
        'MenuFormatColumnsUnhide
        '
        Me.MenuFormatColumnsUnhide.Index = 6
        Me.MenuFormatColumnsUnhide.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuColumnsUnhideLast, Me.MenuColumnsUnhideAll, Me.MenuColumnsUnhideSpecific})
        Me.MenuFormatColumnsUnhide.Text = "&Unhide"
        '
        'MenuColumnsUnhideLast
        '
        Me.MenuColumnsUnhideLast.Index = 0
        Me.MenuColumnsUnhideLast.Text = "&Selection"
        '
        'MenuColumnsUnhideAll
        '
        Me.MenuColumnsUnhideAll.Index = 1
        Me.MenuColumnsUnhideAll.Text = "&All Hidden"
        '
        'MenuColumnsUnhideSpecific
        '
        Me.MenuColumnsUnhideSpecific.Index = 2
        Me.MenuColumnsUnhideSpecific.Text = "S&pecific..."
        '
        'MenuSeparator11
        '
        Me.MenuSeparator11.Index = 7
        Me.MenuSeparator11.Text = "-"
        '
        'MenuFormatColumnsHeaders
        '
        Me.MenuFormatColumnsHeaders.Index = 8
        Me.MenuFormatColumnsHeaders.Text = "Header&s..."
        '
        'MenuSeparator9
        '
        Me.MenuSeparator9.Index = 4
        Me.MenuSeparator9.Text = "-"
        '
        'MenuFormatSortDlg
        '
        Me.MenuFormatSortDlg.Index = 5
        Me.MenuFormatSortDlg.Text = "Sor&t..."
        '
        'MenuHelp
        '
        Me.MenuHelp.Index = 3
        Me.MenuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuHelpAbout, Me.MenuHelpFile})
        Me.MenuHelp.Text = "&Help"
        '
        'MenuHelpAbout
        '
        Me.MenuHelpAbout.Index = 0
        Me.MenuHelpAbout.Text = "&About Spread Designer"
        '
        'MenuHelpFile
        '
        Me.MenuHelpFile.Index = 1
        Me.MenuHelpFile.Text = "Get &Help"
        '
        'statusBar
        '
        Me.statusBar.Location = New Point(0, 483)
        Me.statusBar.Name = "statusBar"
        Me.statusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.ObjectPanel, Me.SelectionPanel})
        Me.statusBar.ShowPanels = True
        Me.statusBar.Size = New Size(931, 22)
        Me.statusBar.TabIndex = 4
        Me.statusBar.Text = "statusBar1"
        '
        'ObjectPanel
        '
        Me.ObjectPanel.MinWidth = 25
        Me.ObjectPanel.Text = "Spreadsheet"
        '
        'SelectionPanel
        '
        Me.SelectionPanel.MinWidth = 25
        '
        'toolBar
        '
        Me.toolBar.Appearance = ToolBarAppearance.Flat
        Me.toolBar.AutoSize = False
        Me.toolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbReset, Me.tbOpen, Me.tbSave, Me.tbApply, Me.Separator1, Me.tbPreview, Me.Separator2, Me.tbFont, Me.tbBackColor, Me.tbForeColor, Me.tbImage, Me.Separator3, Me.tbLeft, Me.tbCenter, Me.tbRight, Me.tbSpan, Me.Separator4, Me.tbSortAscending, Me.tbSortDescending, Me.Separator5, Me.tbSkins})
        Me.toolBar.ButtonSize = New System.Drawing.Size(23, 22)
        Me.toolBar.DropDownArrows = True
        Me.toolBar.Name = "toolBar"
        Me.toolBar.ShowToolTips = True
        Me.toolBar.Size = New Size(931, 35)
        Me.toolBar.TabIndex = 3
        '
        'tbReset
        '
        Me.tbReset.ImageIndex = 0
        Me.tbReset.Tag = "tbReset"
        Me.tbReset.ToolTipText = "Reset"
        '
        'tbOpen
        '
        Me.tbOpen.ImageIndex = 1
        Me.tbOpen.Tag = "tbOpen"
        Me.tbOpen.ToolTipText = "Open External File"
        '
        'tbSave
        '
        Me.tbSave.ImageIndex = 2
        Me.tbSave.Tag = "tbSave"
        Me.tbSave.ToolTipText = "Save to External File"
        '
        'tbApply
        '
        Me.tbApply.ImageIndex = 3
        Me.tbApply.Tag = "tbApply"
        Me.tbApply.ToolTipText = "Apply Changes"
        '
        'Separator1
        '
        Me.Separator1.Style = ToolBarButtonStyle.Separator
        '
        'tbPreview
        '
        Me.tbPreview.ImageIndex = 4
        Me.tbPreview.Tag = "tbPreview"
        Me.tbPreview.ToolTipText = "Preview"
        '
        'Separator2
        '
        Me.Separator2.Style = ToolBarButtonStyle.Separator
        '
        'tbFont
        '
        Me.tbFont.ImageIndex = 5
        Me.tbFont.Tag = "tbFont"
        Me.tbFont.ToolTipText = "Font Selector"
        '
        'tbBackColor
        '
        Me.tbBackColor.ImageIndex = 6
        Me.tbBackColor.Tag = "tbBackColor"
        Me.tbBackColor.ToolTipText = "Back Color"
        '
        'tbForeColor
        '
        Me.tbForeColor.ImageIndex = 7
        Me.tbForeColor.Tag = "tbForeColor"
        Me.tbForeColor.ToolTipText = "Fore Color"
        '
        'tbImage
        '
        Me.tbImage.Enabled = False
        Me.tbImage.ImageIndex = 8
        Me.tbImage.Tag = "tbImage"
        Me.tbImage.ToolTipText = "Image Selector"
        '
        'Separator3
        '
        Me.Separator3.Style = ToolBarButtonStyle.Separator
        '
        'tbLeft
        '
        Me.tbLeft.ImageIndex = 9
        Me.tbLeft.Style = ToolBarButtonStyle.ToggleButton
        Me.tbLeft.Tag = "tbLeft"
        Me.tbLeft.ToolTipText = "Left Align"
        '
        'tbCenter
        '
        Me.tbCenter.ImageIndex = 10
        Me.tbCenter.Style = ToolBarButtonStyle.ToggleButton
        Me.tbCenter.Tag = "tbCenter"
        Me.tbCenter.ToolTipText = "Center"
        '
        'tbRight
        '
        Me.tbRight.ImageIndex = 11
        Me.tbRight.Style = ToolBarButtonStyle.ToggleButton
        Me.tbRight.Tag = "tbRight"
        Me.tbRight.ToolTipText = "Right Align"
        '
        'tbSpan
        '
        Me.tbSpan.ImageIndex = 12
        Me.tbSpan.Style = ToolBarButtonStyle.ToggleButton
        Me.tbSpan.Tag = "tbSpan"
        Me.tbSpan.ToolTipText = "Span Cells"
        '
        'Separator4
        '
        Me.Separator4.Style = ToolBarButtonStyle.Separator
        '
        'tbSortAscending
        '
        Me.tbSortAscending.ImageIndex = 13
        Me.tbSortAscending.Tag = "tbSortAscending"
        Me.tbSortAscending.ToolTipText = "Sort Ascending"
        '
        'tbSortDescending
        '
        Me.tbSortDescending.ImageIndex = 14
        Me.tbSortDescending.Tag = "tbSortDescending"
        Me.tbSortDescending.ToolTipText = "Sort Descending"
        '
        'Separator5
        '
        Me.Separator5.Style = ToolBarButtonStyle.Separator
        '
        'tbSkins
        '
        Me.tbSkins.ImageIndex = 15
        Me.tbSkins.Tag = "tbSkins"
        Me.tbSkins.ToolTipText = "Sheet Skin Designer"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((AnchorStyles.Top Or AnchorStyles.Bottom) _
                    Or AnchorStyles.Left) _
                    Or AnchorStyles.Right), AnchorStyles)
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.SpreadWrapper1, Me.Splitter1, Me.Panel2})
        Me.Panel1.Location = New Point(0, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New Size(932, 426)
        Me.Panel1.TabIndex = 7
        '
        'SpreadWrapper1
        '
        Me.SpreadWrapper1.AutoClipboard = False
        Me.SpreadWrapper1.Dock = DockStyle.Fill
        Me.SpreadWrapper1.IgnoreSheetChangedEvent = True
        Me.SpreadWrapper1.Name = "SpreadWrapper1"
        Me.SpreadWrapper1.Sheets.Add(Me.SpreadWrapper1_Sheet1)
        Me.SpreadWrapper1.Size = New Size(677, 426)
        Me.SpreadWrapper1.TabIndex = 1
        Me.SpreadWrapper1.TabStripPolicy = TabStripPolicy.Always
        '
        'SpreadWrapper1_Sheet1
        '
        Me.SpreadWrapper1_Sheet1.SheetName = "Sheet1"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = DockStyle.Right
        Me.Splitter1.Location = New Point(677, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New Size(4, 426)
        Me.Splitter1.TabIndex = 0
        Me.Splitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.propGrid, Me.SelectedObject})
        Me.Panel2.Dock = DockStyle.Right
        Me.Panel2.Location = New Point(681, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New Size(251, 426)
        Me.Panel2.TabIndex = 8
        '
        'propGrid
        '
        Me.propGrid.BackColor = SystemColors.Control
        Me.propGrid.CommandsVisibleIfAvailable = True
        Me.propGrid.ContextMenu = Me.PropGridContextMenu
        Me.propGrid.Dock = DockStyle.Fill
        Me.propGrid.LargeButtons = False
        Me.propGrid.LineColor = SystemColors.ScrollBar
        Me.propGrid.Location = New Point(0, 24)
        Me.propGrid.Name = "propGrid"
        Me.propGrid.Size = New Size(251, 402)
        Me.propGrid.TabIndex = 7
        Me.propGrid.Text = "PropertyGrid"
        Me.propGrid.ViewBackColor = SystemColors.Window
        Me.propGrid.ViewForeColor = SystemColors.WindowText
        '
        'PropGridContextMenu
        '
        Me.PropGridContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.PGContextReset})
        '
        'PGContextReset
        '
        Me.PGContextReset.Index = 0
        Me.PGContextReset.Text = "Reset Selected Property"
        '
        'SelectedObject
        '
        Me.SelectedObject.Dock = DockStyle.Top
        Me.SelectedObject.Items.AddRange(New Object() {"Spread", "Sheet", "Selected Item"})
        Me.SelectedObject.Name = "SelectedObject"
        Me.SelectedObject.Size = New System.Drawing.Size(251, 24)
        Me.SelectedObject.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Dock = DockStyle.Fill
        Me.Label1.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = SystemColors.GrayText
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(931, 505)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Spreadsheet unavailable during preview"
        Me.Label1.TextAlign = ContentAlignment.MiddleCenter
        '
        'RenameTextBox
        '
        Me.RenameTextBox.Name = "RenameTextBox"
        Me.RenameTextBox.Size = New System.Drawing.Size(150, 22)
        Me.RenameTextBox.TabIndex = 8
        Me.RenameTextBox.Text = ""
        '
        'SpreadContextMenu
        '
        Me.SpreadContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ContextCut, Me.ContextCopy, Me.ContextPaste, Me.ContextSeparator1, Me.ContextInsert, Me.ContextDelete, Me.ContextClear, Me.ContextSelectAll, Me.ContextSeparator2, Me.ContextColumnWidth, Me.ContextRowHeight, Me.ContextHide, Me.ContextUnHide, Me.ContextHeaders})
        '
        'ContextCut
        '
        Me.ContextCut.Index = 0
        Me.ContextCut.Text = "Cu&t"
        '
        'ContextCopy
        '
        Me.ContextCopy.Index = 1
        Me.ContextCopy.Text = "&Copy"
        '
        'ContextPaste
        '
        Me.ContextPaste.Index = 2
        Me.ContextPaste.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ContextPasteAll, Me.ContextPasteData, Me.ContextPasteFormat, Me.ContextPasteFormulas, Me.ContextPasteAsLink})
        Me.ContextPaste.Text = "&Paste"
        '
        'ContextPasteAll
        '
        Me.ContextPasteAll.Index = 0
        Me.ContextPasteAll.Text = "&All"
        '
        'ContextPasteData
        '
        Me.ContextPasteData.Index = 1
        Me.ContextPasteData.Text = "&Data"
        '
        'ContextPasteFormat
        '
        Me.ContextPasteFormat.Index = 2
        Me.ContextPasteFormat.Text = "F&ormatting"
        '
        'ContextPasteFormulas
        '
        Me.ContextPasteFormulas.Index = 3
        Me.ContextPasteFormulas.Text = "&Formulas"
        '
        'ContextPasteAsLink
        '
        Me.ContextPasteAsLink.Index = 4
        Me.ContextPasteAsLink.Text = "As &Link"
        '
        'ContextSeparator1
        '
        Me.ContextSeparator1.Index = 3
        Me.ContextSeparator1.Text = "-"
        '
        'ContextInsert
        '
        Me.ContextInsert.Index = 4
        Me.ContextInsert.Text = "&Insert"
        '
        'ContextDelete
        '
        Me.ContextDelete.Index = 5
        Me.ContextDelete.Text = "&Delete"
        '
        'ContextClear
        '
        Me.ContextClear.Index = 6
        Me.ContextClear.Text = "Cle&ar"
        '
        'ContextSelectAll
        '
        Me.ContextSelectAll.Index = 7
        Me.ContextSelectAll.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ContextSelectAllSheet, Me.ContextSelectAllCells, Me.ContextSelectAllData})
        Me.ContextSelectAll.Text = "&Select All"
        '
        'ContextSelectAllSheet
        '
        Me.ContextSelectAllSheet.Index = 0
        Me.ContextSelectAllSheet.Text = "&Sheet"
        '
        'ContextSelectAllCells
        '
        Me.ContextSelectAllCells.Index = 1
        Me.ContextSelectAllCells.Text = "&Cells"
        '
        'ContextSelectAllData
        '
        Me.ContextSelectAllData.Index = 2
        Me.ContextSelectAllData.Text = "&Data"
        '
        'ContextSeparator2
        '
        Me.ContextSeparator2.Index = 8
        Me.ContextSeparator2.Text = "-"
        '
        'ContextColumnWidth
        '
        Me.ContextColumnWidth.Index = 9
        Me.ContextColumnWidth.Text = "Column &Width..."
        '
        'ContextRowHeight
        '
        Me.ContextRowHeight.Index = 10
        Me.ContextRowHeight.Text = "&Row Height..."
        '
        'ContextHide
        '
        Me.ContextHide.Index = 11
        Me.ContextHide.Text = "&Hide"
        '
        'ContextUnHide
        '
        Me.ContextUnHide.Index = 12
        Me.ContextUnHide.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ContextUnhideLast, Me.ContextUnhideAll, Me.ContextUnhideSpecific})
        Me.ContextUnHide.Text = "&UnHide"
        '
        'ContextUnhideLast
        '
        Me.ContextUnhideLast.Index = 0
        Me.ContextUnhideLast.Text = "Selection"
        '
        'ContextUnhideAll
        '
        Me.ContextUnhideAll.Index = 1
        Me.ContextUnhideAll.Text = "All Hidden"
        '
        'ContextUnhideSpecific
        '
        Me.ContextUnhideSpecific.Index = 2
        Me.ContextUnhideSpecific.Text = "Specific..."
        '
        'ContextHeaders
        '
        Me.ContextHeaders.Index = 13
        Me.ContextHeaders.Text = "Headers..."
        '
        'MenuFormatSort
        '
        Me.MenuFormatSort.Index = -1
        Me.MenuFormatSort.Text = "Sor&t..."
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New Size(6, 15)
        Me.ClientSize = New Size(931, 505)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.toolBar, Me.statusBar, Me.RenameTextBox, Me.Label1})
        Me.Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Me.Menu = Me.mainMenu
        Me.Name = "MainForm"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "MainForm"
        CType(Me.ObjectPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectionPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.SpreadWrapper1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpreadWrapper1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
