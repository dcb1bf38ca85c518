Imports System
Imports System.Diagnostics
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Drawing

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class DesignerMain
	Inherits System.Windows.Forms.Form
       Implements FarPoint.Win.Spread.Design.IApplyEvents

       ''' <summary>
       ''' SpreadWrapperParent is first in the form's Controls list, so WinForms docks it last. Its
       ''' Fill then takes only the space left by the toolbars, formula bar, status bar, splitter
       ''' and property panel. Moving it later in that list would let it cover them.
       ''' </summary>
       Private WithEvents SpreadWrapperParent As System.Windows.Forms.Panel
       ''' <summary>
       ''' Fills SpreadWrapperParent and shows the one sheet, SpreadWrapper1_Sheet1, which is added
       ''' after that sheet's Reset. It uses contextMenu1 as its right-click menu and lets users
       ''' type formulas.
       ''' </summary>
       Friend WithEvents SpreadWrapper1 As FarPoint.SpreadWrapper.SpreadWrapper
       ''' <summary>
       ''' This is the spread's ContextMenu. Its Cell Types submenu lists the same 16 types, in the
       ''' same order, as menu_Celltypes and tbCellType.
       ''' </summary>
       Private WithEvents contextMenu1 As System.Windows.Forms.ContextMenu
       ''' <summary>
       ''' InitializeComponent only creates this dialog and sets none of its properties, so it opens
       ''' with the FontDialog defaults.
       ''' </summary>
       Private WithEvents fontDialog1 As System.Windows.Forms.FontDialog
       ''' <summary>
       ''' Holds Properties, separator, Cut, Copy, Paste, separator, Locked and Delete in the
       ''' AddRange order. Each item's Index, 0 to 7, matches that order.
       ''' </summary>
       Private WithEvents shapeContextMenu As System.Windows.Forms.ContextMenu

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DesignerMain))
		Me.colorDialog1 = New System.Windows.Forms.ColorDialog()
		Me.tbnBackColor = New System.Windows.Forms.ToolBarButton()
		Me.tbnFont = New System.Windows.Forms.ToolBarButton()
		Me.tbnImgSelect = New System.Windows.Forms.ToolBarButton()
		Me.menuEdit_SelectAllData = New System.Windows.Forms.MenuItem()
		Me.tbnForeColor = New System.Windows.Forms.ToolBarButton()
		Me.menuEdit_SelectAllSheet = New System.Windows.Forms.MenuItem()
		Me.menuEdit_Sep1 = New System.Windows.Forms.MenuItem()
		Me.menuEdit_PasteAsLink = New System.Windows.Forms.MenuItem()
		Me.menuEdit_PasteFormulas = New System.Windows.Forms.MenuItem()
		Me.tbFormat = New System.Windows.Forms.ToolBar()
		Me.tbnSep7 = New System.Windows.Forms.ToolBarButton()
		Me.tbnBold = New System.Windows.Forms.ToolBarButton()
		Me.tbnItalic = New System.Windows.Forms.ToolBarButton()
		Me.tbnUdrLine = New System.Windows.Forms.ToolBarButton()
		Me.tbnSep8 = New System.Windows.Forms.ToolBarButton()
		Me.tbnLeft = New System.Windows.Forms.ToolBarButton()
		Me.tbnCenter = New System.Windows.Forms.ToolBarButton()
		Me.tbnRight = New System.Windows.Forms.ToolBarButton()
		Me.tbnSep9 = New System.Windows.Forms.ToolBarButton()
		Me.tbnSpan = New System.Windows.Forms.ToolBarButton()
		Me.tbnLock = New System.Windows.Forms.ToolBarButton()
		Me.tbnSep10 = New System.Windows.Forms.ToolBarButton()
		Me.tbnBorder = New System.Windows.Forms.ToolBarButton()
		Me.imageList2 = New System.Windows.Forms.ImageList(Me.components)
		Me.menuEdit_SelectAll = New System.Windows.Forms.MenuItem()
		Me.menuEdit_SelectAllCells = New System.Windows.Forms.MenuItem()
		Me.menuEdit_Clear = New System.Windows.Forms.MenuItem()
		Me.menuFormat_SheetDelete = New System.Windows.Forms.MenuItem()
		Me.menuFormat_SheetAdd = New System.Windows.Forms.MenuItem()
		Me.saveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
		Me.menuFile_Sep4 = New System.Windows.Forms.MenuItem()
		Me.menuFile_PrintPreview = New System.Windows.Forms.MenuItem()
		Me.menuView = New System.Windows.Forms.MenuItem()
		Me.menuView_Toolbars = New System.Windows.Forms.MenuItem()
		Me.menuView_ToolbarsGeneral = New System.Windows.Forms.MenuItem()
		Me.menuView_ToolbarsCelltypes = New System.Windows.Forms.MenuItem()
		Me.menuView_ToolbarsFormatting = New System.Windows.Forms.MenuItem()
		Me.menuView_FormulaBar = New System.Windows.Forms.MenuItem()
		Me.menuView_StatusBar = New System.Windows.Forms.MenuItem()
		Me.menuView_Sep1 = New System.Windows.Forms.MenuItem()
		Me.menuView_Zoom = New System.Windows.Forms.MenuItem()
		Me.menuFile_PrefApplySplits = New System.Windows.Forms.MenuItem()
		Me.menuFile_Pref = New System.Windows.Forms.MenuItem()
		Me.menuFile_Print = New System.Windows.Forms.MenuItem()
		Me.tbnEdit = New System.Windows.Forms.ToolBarButton()
		Me.menuFile_Reset = New System.Windows.Forms.MenuItem()
		Me.menuFile_Sep1 = New System.Windows.Forms.MenuItem()
		Me.menuFile_Sep3 = New System.Windows.Forms.MenuItem()
		Me.menuFile_Preview = New System.Windows.Forms.MenuItem()
		Me.menuFile_Sep2 = New System.Windows.Forms.MenuItem()
		Me.menuEdit_PasteAll = New System.Windows.Forms.MenuItem()
		Me.SpreadWrapperParent = New System.Windows.Forms.Panel()
		Me.SpreadWrapper1 = New FarPoint.SpreadWrapper.SpreadWrapper()
		Me.contextMenu1 = New System.Windows.Forms.ContextMenu()
		Me.menuContext_Celltypes = New System.Windows.Forms.MenuItem()
		Me.menuContext_Button = New System.Windows.Forms.MenuItem()
		Me.menuContext_Checkbox = New System.Windows.Forms.MenuItem()
		Me.menuContext_Combobox = New System.Windows.Forms.MenuItem()
		Me.menuContext_Currency = New System.Windows.Forms.MenuItem()
		Me.menuContext_DateTime = New System.Windows.Forms.MenuItem()
		Me.menuContext_General = New System.Windows.Forms.MenuItem()
		Me.menuContext_Hyperlink = New System.Windows.Forms.MenuItem()
		Me.menuContext_Image = New System.Windows.Forms.MenuItem()
		Me.menuContext_Label = New System.Windows.Forms.MenuItem()
		Me.menuContext_Mask = New System.Windows.Forms.MenuItem()
		Me.menuContext_MultiOption = New System.Windows.Forms.MenuItem()
		Me.menuContext_Number = New System.Windows.Forms.MenuItem()
		Me.menuContext_Percent = New System.Windows.Forms.MenuItem()
		Me.menuContext_Progress = New System.Windows.Forms.MenuItem()
		Me.menuContext_Slider = New System.Windows.Forms.MenuItem()
		Me.menuContext_Text = New System.Windows.Forms.MenuItem()
		Me.menuContext_Sep10 = New System.Windows.Forms.MenuItem()
		Me.menuContext_ClearCellType = New System.Windows.Forms.MenuItem()
		Me.menuContext_Sep1 = New System.Windows.Forms.MenuItem()
		Me.menuContext_Cut = New System.Windows.Forms.MenuItem()
		Me.menuContext_Copy = New System.Windows.Forms.MenuItem()
		Me.menuContext_Paste = New System.Windows.Forms.MenuItem()
		Me.menuContext_PasteAll = New System.Windows.Forms.MenuItem()
		Me.menuContext_PasteData = New System.Windows.Forms.MenuItem()
		Me.menuContext_PasteFormatting = New System.Windows.Forms.MenuItem()
		Me.menuContext_PasteFormulas = New System.Windows.Forms.MenuItem()
		Me.menuContext_PasteAsLink = New System.Windows.Forms.MenuItem()
		Me.menuContext_Sep2 = New System.Windows.Forms.MenuItem()
		Me.menuContext_Insert = New System.Windows.Forms.MenuItem()
		Me.menuContext_Delete = New System.Windows.Forms.MenuItem()
		Me.menuContext_Clear = New System.Windows.Forms.MenuItem()
		Me.menuContext_SelectAll = New System.Windows.Forms.MenuItem()
		Me.menuContext_SelectAllSheet = New System.Windows.Forms.MenuItem()
		Me.menuContext_SelectAllCells = New System.Windows.Forms.MenuItem()
		Me.menuContext_SelectAllData = New System.Windows.Forms.MenuItem()
		Me.menuContext_Sep3 = New System.Windows.Forms.MenuItem()
		Me.menuContext_ColumnWidth = New System.Windows.Forms.MenuItem()
		Me.menuContext_RowHeight = New System.Windows.Forms.MenuItem()
		Me.menuContext_AutoFit = New System.Windows.Forms.MenuItem()
		Me.menuContext_Hide = New System.Windows.Forms.MenuItem()
		Me.menuContext_UnHide = New System.Windows.Forms.MenuItem()
		Me.menuContext_UnHideSelection = New System.Windows.Forms.MenuItem()
		Me.menuContext_UnHideAllHidden = New System.Windows.Forms.MenuItem()
		Me.menuContext_UnHideSpecific = New System.Windows.Forms.MenuItem()
		Me.menuContext_Span = New System.Windows.Forms.MenuItem()
		Me.menuContext_Lock = New System.Windows.Forms.MenuItem()
		Me.menuContext_Borders = New System.Windows.Forms.MenuItem()
		Me.menuContext_Headers = New System.Windows.Forms.MenuItem()
		Me.SpreadWrapper1_Sheet1 = New FarPoint.SpreadWrapper.SheetViewWrapper()
		Me.menuEdit_Paste = New System.Windows.Forms.MenuItem()
		Me.menuEdit_PasteData = New System.Windows.Forms.MenuItem()
		Me.menuEdit_PasteFormatting = New System.Windows.Forms.MenuItem()
		Me.openFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.menuFile_Exit = New System.Windows.Forms.MenuItem()
		Me.menuFile_Sep5 = New System.Windows.Forms.MenuItem()
		Me.menuEdit_Copy = New System.Windows.Forms.MenuItem()
		Me.menuEdit_Cut = New System.Windows.Forms.MenuItem()
		Me.menuEdit = New System.Windows.Forms.MenuItem()
		Me.tbnCellOption = New System.Windows.Forms.ToolBarButton()
		Me.tbnCellPercent = New System.Windows.Forms.ToolBarButton()
		Me.sbpSelect = New System.Windows.Forms.StatusBarPanel()
		Me.tbnCellSlider = New System.Windows.Forms.ToolBarButton()
		Me.tbnCellProg = New System.Windows.Forms.ToolBarButton()
		Me.sbpRange = New System.Windows.Forms.StatusBarPanel()
		Me.menuFormat_SheetSettings = New System.Windows.Forms.MenuItem()
		Me.statusBar1 = New System.Windows.Forms.StatusBar()
		Me.sbpDesc = New System.Windows.Forms.StatusBarPanel()
		Me.tbnCellLabel = New System.Windows.Forms.ToolBarButton()
		Me.menuFormat_SpreadOptions = New System.Windows.Forms.MenuItem()
		Me.tbnCellNumber = New System.Windows.Forms.ToolBarButton()
		Me.menuFormat_Sheet = New System.Windows.Forms.MenuItem()
		Me.menuFormat_Sheet_Sep1 = New System.Windows.Forms.MenuItem()
		Me.menuFormat_SheetActivate = New System.Windows.Forms.MenuItem()
		Me.menuFormat_SheetRename = New System.Windows.Forms.MenuItem()
		Me.menuFormat_Sheet_Sep2 = New System.Windows.Forms.MenuItem()
		Me.menuFormat_SheetPrintOptions = New System.Windows.Forms.MenuItem()
		Me.menuFormat_Sheet_Sep3 = New System.Windows.Forms.MenuItem()
		Me.menuFormat_SheetSkinDesigner = New System.Windows.Forms.MenuItem()
		Me.menuFormat_Columns = New System.Windows.Forms.MenuItem()
		Me.menuFormat_ColumnsInsert = New System.Windows.Forms.MenuItem()
		Me.menuFormat_ColumnsDelete = New System.Windows.Forms.MenuItem()
		Me.menuFormat_Columns_Sep1 = New System.Windows.Forms.MenuItem()
		Me.menuFormat_ColumnsWidth = New System.Windows.Forms.MenuItem()
		Me.menuFormat_ColumnsAutoFit = New System.Windows.Forms.MenuItem()
		Me.menuFormat_ColumnsHide = New System.Windows.Forms.MenuItem()
		Me.menuFormat_ColumnsUnHide = New System.Windows.Forms.MenuItem()
		Me.menuFormat_ColumnsUnHideSelection = New System.Windows.Forms.MenuItem()
		Me.menuFormat_ColumnsUnHideAllHidden = New System.Windows.Forms.MenuItem()
		Me.menuFormat_ColumnsUnHideSpecific = New System.Windows.Forms.MenuItem()
		Me.menuFormat_Columns_Sep2 = New System.Windows.Forms.MenuItem()
		Me.menuFormat_ColumnsHeaders = New System.Windows.Forms.MenuItem()
		Me.menuFormat_Rows = New System.Windows.Forms.MenuItem()
		Me.menuFormat_RowsInsert = New System.Windows.Forms.MenuItem()
		Me.menuFormat_RowsDelete = New System.Windows.Forms.MenuItem()
		Me.menuFormat_Rows_Sep1 = New System.Windows.Forms.MenuItem()
		Me.menuFormat_RowsHeight = New System.Windows.Forms.MenuItem()
		Me.menuFormat_RowsAutoFit = New System.Windows.Forms.MenuItem()
		Me.menuFormat_RowsHide = New System.Windows.Forms.MenuItem()
		Me.menuFormat_RowsUnHide = New System.Windows.Forms.MenuItem()
		Me.menuFormat_RowsUnHideSelection = New System.Windows.Forms.MenuItem()
		Me.menuFormat_RowsUnHideAllHidden = New System.Windows.Forms.MenuItem()
		Me.menuFormat_RowsUnHideSpecific = New System.Windows.Forms.MenuItem()
		Me.menuFormat_Rows_Sep2 = New System.Windows.Forms.MenuItem()
		Me.menuFormat_RowsHeaders = New System.Windows.Forms.MenuItem()
		Me.menuFormat_FrozenFrame = New System.Windows.Forms.MenuItem()
		Me.menuFormat_UnfrozenFrame = New System.Windows.Forms.MenuItem()
		Me.tbnCellMask = New System.Windows.Forms.ToolBarButton()
		Me.tbnCellImage = New System.Windows.Forms.ToolBarButton()
		Me.imageList3 = New System.Windows.Forms.ImageList(Me.components)
		Me.tbnCellGeneral = New System.Windows.Forms.ToolBarButton()
		Me.pnlProperty = New System.Windows.Forms.Panel()
		Me.propGrid = New System.Windows.Forms.PropertyGrid()
		Me.cboSelect = New System.Windows.Forms.ComboBox()
		Me.menuFormat = New System.Windows.Forms.MenuItem()
		Me.menuFormat_Cells = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Button = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Checkbox = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Combobox = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Currency = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Datetime = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_General = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Hyperlink = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Image = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Label = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Mask = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Multioption = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Number = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Percent = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Progress = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Slider = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Text = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Sep1 = New System.Windows.Forms.MenuItem()
		Me.menu_Celltypes_Clear = New System.Windows.Forms.MenuItem()
		Me.menu_Cells_Sep1 = New System.Windows.Forms.MenuItem()
		Me.menu_CellsSpan = New System.Windows.Forms.MenuItem()
		Me.menu_CellsLock = New System.Windows.Forms.MenuItem()
		Me.menu_CellsBorders = New System.Windows.Forms.MenuItem()
		Me.menuFormat_Sep1 = New System.Windows.Forms.MenuItem()
		Me.menuFormat_Sort = New System.Windows.Forms.MenuItem()
		Me.tbCellType = New System.Windows.Forms.ToolBar()
		Me.tbnCellButton = New System.Windows.Forms.ToolBarButton()
		Me.tbnCellCheck = New System.Windows.Forms.ToolBarButton()
		Me.tbnCellCombo = New System.Windows.Forms.ToolBarButton()
		Me.tbnCellCurrency = New System.Windows.Forms.ToolBarButton()
		Me.tbnCellDateTime = New System.Windows.Forms.ToolBarButton()
		Me.tbnCellHypLink = New System.Windows.Forms.ToolBarButton()
		Me.tbnCellText = New System.Windows.Forms.ToolBarButton()
		Me.tbnGeneral_Sep1 = New System.Windows.Forms.ToolBarButton()
		Me.tbnCellClear = New System.Windows.Forms.ToolBarButton()
		Me.mainMenu1 = New System.Windows.Forms.MainMenu()
		Me.menuFile = New System.Windows.Forms.MenuItem()
		Me.menuFile_Open = New System.Windows.Forms.MenuItem()
		Me.menuFile_Save = New System.Windows.Forms.MenuItem()
		Me.menuFile_SaveAs = New System.Windows.Forms.MenuItem()
		Me.menuFile_Apply = New System.Windows.Forms.MenuItem()
		Me.menuFile_ApplyAll = New System.Windows.Forms.MenuItem()
		Me.menuFile_ApplyData = New System.Windows.Forms.MenuItem()
		Me.menuFile_ApplyExit = New System.Windows.Forms.MenuItem()
		Me.menuFile_Revert = New System.Windows.Forms.MenuItem()
		Me.menuFile_PrintWithSetup = New System.Windows.Forms.MenuItem()
		Me.menuHelp = New System.Windows.Forms.MenuItem()
		Me.menuHelp_About = New System.Windows.Forms.MenuItem()
		Me.menuHelp_GetHelp = New System.Windows.Forms.MenuItem()
		Me.tbGeneral = New System.Windows.Forms.ToolBar()
		Me.tbnReset = New System.Windows.Forms.ToolBarButton()
		Me.tbnOpen = New System.Windows.Forms.ToolBarButton()
		Me.tbnSave = New System.Windows.Forms.ToolBarButton()
		Me.tbnApply = New System.Windows.Forms.ToolBarButton()
		Me.tbnSep1 = New System.Windows.Forms.ToolBarButton()
		Me.tbnPreview = New System.Windows.Forms.ToolBarButton()
		Me.tbnSep2 = New System.Windows.Forms.ToolBarButton()
		Me.tbnPrint = New System.Windows.Forms.ToolBarButton()
		Me.tbnPrintPreview = New System.Windows.Forms.ToolBarButton()
		Me.tbnSep3 = New System.Windows.Forms.ToolBarButton()
		Me.tbnCut = New System.Windows.Forms.ToolBarButton()
		Me.tbnCopy = New System.Windows.Forms.ToolBarButton()
		Me.tbnPaste = New System.Windows.Forms.ToolBarButton()
		Me.tbnSep4 = New System.Windows.Forms.ToolBarButton()
		Me.tbnSortAsc = New System.Windows.Forms.ToolBarButton()
		Me.tbnSortDec = New System.Windows.Forms.ToolBarButton()
		Me.tbnSep5 = New System.Windows.Forms.ToolBarButton()
		Me.tbnDataBind = New System.Windows.Forms.ToolBarButton()
		Me.tbnSep6 = New System.Windows.Forms.ToolBarButton()
		Me.tbnSkin = New System.Windows.Forms.ToolBarButton()
		Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.pnlFormulaBar = New System.Windows.Forms.Panel()
		Me.pnlEdit = New System.Windows.Forms.Panel()
		Me.txtEdit = New System.Windows.Forms.TextBox()
		Me.pnlButton = New System.Windows.Forms.Panel()
		Me.tbFormula = New System.Windows.Forms.ToolBar()
		Me.tbnSet = New System.Windows.Forms.ToolBarButton()
		Me.tbnCancel = New System.Windows.Forms.ToolBarButton()
		Me.imageList4 = New System.Windows.Forms.ImageList(Me.components)
		Me.lblCap = New System.Windows.Forms.Label()
		Me.pnlCellPos = New System.Windows.Forms.Panel()
		Me.lblCellPos = New System.Windows.Forms.Label()
		Me.fontDialog1 = New System.Windows.Forms.FontDialog()
		Me.splitter1 = New System.Windows.Forms.Splitter()
		Me.PropGridContextMenu = New System.Windows.Forms.ContextMenu()
		Me.PGContextReset = New System.Windows.Forms.MenuItem()
		Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
		Me.RenameTextBox = New System.Windows.Forms.TextBox()
		Me.shapeContextMenu = New System.Windows.Forms.ContextMenu()
		Me.shapeContextProperties = New System.Windows.Forms.MenuItem()
		Me.shapeContextSep1 = New System.Windows.Forms.MenuItem()
		Me.shapeContextLocked = New System.Windows.Forms.MenuItem()
		Me.shapeContextDelete = New System.Windows.Forms.MenuItem()
		Me.shapeContextSep2 = New System.Windows.Forms.MenuItem()
		Me.shapeContextCut = New System.Windows.Forms.MenuItem()
		Me.shapeContextCopy = New System.Windows.Forms.MenuItem()
		Me.shapeContextPaste = New System.Windows.Forms.MenuItem()
		Me.SpreadWrapperParent.SuspendLayout()
		CType(Me.SpreadWrapper1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SpreadWrapper1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sbpSelect, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sbpRange, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sbpDesc, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlProperty.SuspendLayout()
		Me.pnlFormulaBar.SuspendLayout()
		Me.pnlEdit.SuspendLayout()
		Me.pnlButton.SuspendLayout()
		Me.pnlCellPos.SuspendLayout()
		Me.SuspendLayout()
		'
		'tbnBackColor
		'
		Me.tbnBackColor.ImageIndex = 1
		Me.tbnBackColor.Tag = "tbnBackColor"
		Me.tbnBackColor.ToolTipText = "BackColor"
		'
		'tbnFont
		'
		Me.tbnFont.ImageIndex = 0
		Me.tbnFont.Tag = "tbnFont"
		Me.tbnFont.ToolTipText = "Font"
		'
		'tbnImgSelect
		'
		Me.tbnImgSelect.ImageIndex = 3
		Me.tbnImgSelect.Tag = "tbnImgSelect"
		Me.tbnImgSelect.ToolTipText = "ImageSelector"
		Me.tbnImgSelect.Visible = False
		'
		'menuEdit_SelectAllData
		'
		Me.menuEdit_SelectAllData.Index = 2
		Me.menuEdit_SelectAllData.Text = "&Data"
		'
		'tbnForeColor
		'
		Me.tbnForeColor.ImageIndex = 2
		Me.tbnForeColor.Tag = "tbnForeColor"
		Me.tbnForeColor.ToolTipText = "ForeColor"
		'
		'menuEdit_SelectAllSheet
		'
		Me.menuEdit_SelectAllSheet.Index = 0
		Me.menuEdit_SelectAllSheet.Text = "&Sheet"
		'
		'menuEdit_Sep1
		'
		Me.menuEdit_Sep1.Index = 3
		Me.menuEdit_Sep1.Text = "-"
		'
		'menuEdit_PasteAsLink
		'
		Me.menuEdit_PasteAsLink.Index = 4
		Me.menuEdit_PasteAsLink.Text = "As &Link"
		'
		'menuEdit_PasteFormulas
		'
		Me.menuEdit_PasteFormulas.Index = 3
		Me.menuEdit_PasteFormulas.Text = "&Formulas"
		'
		'tbFormat
		'
		Me.tbFormat.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
		Me.tbFormat.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbnFont, Me.tbnBackColor, Me.tbnForeColor, Me.tbnImgSelect, Me.tbnSep7, Me.tbnBold, Me.tbnItalic, Me.tbnUdrLine, Me.tbnSep8, Me.tbnLeft, Me.tbnCenter, Me.tbnRight, Me.tbnSep9, Me.tbnSpan, Me.tbnLock, Me.tbnSep10, Me.tbnBorder})
		Me.tbFormat.ButtonSize = New System.Drawing.Size(23, 22)
		Me.tbFormat.DropDownArrows = True
		Me.tbFormat.ImageList = Me.imageList2
		Me.tbFormat.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.tbFormat.Location = New System.Drawing.Point(0, 50)
		Me.tbFormat.Name = "tbFormat"
		Me.tbFormat.ShowToolTips = True
		Me.tbFormat.Size = New System.Drawing.Size(1172, 25)
		Me.tbFormat.TabIndex = 9
		'
		'tbnSep7
		'
		Me.tbnSep7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbnBold
		'
		Me.tbnBold.ImageIndex = 4
		Me.tbnBold.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.tbnBold.Tag = "tbnBold"
		Me.tbnBold.ToolTipText = "Bold"
		'
		'tbnItalic
		'
		Me.tbnItalic.ImageIndex = 5
		Me.tbnItalic.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.tbnItalic.Tag = "tbnItalic"
		Me.tbnItalic.ToolTipText = "Italic"
		'
		'tbnUdrLine
		'
		Me.tbnUdrLine.ImageIndex = 6
		Me.tbnUdrLine.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.tbnUdrLine.Tag = "tbnUdrLine"
		Me.tbnUdrLine.ToolTipText = "Underline"
		'
		'tbnSep8
		'
		Me.tbnSep8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbnLeft
		'
		Me.tbnLeft.ImageIndex = 7
		Me.tbnLeft.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.tbnLeft.Tag = "tbnLeft"
		Me.tbnLeft.ToolTipText = "Left"
		'
		'tbnCenter
		'
		Me.tbnCenter.ImageIndex = 8
		Me.tbnCenter.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.tbnCenter.Tag = "tbnCenter"
		Me.tbnCenter.ToolTipText = "Center"
		'
		'tbnRight
		'
		Me.tbnRight.ImageIndex = 9
		Me.tbnRight.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.tbnRight.Tag = "tbnRight"
		Me.tbnRight.ToolTipText = "Right"
		'
		'tbnSep9
		'
		Me.tbnSep9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbnSpan
		'
		Me.tbnSpan.ImageIndex = 10
		Me.tbnSpan.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.tbnSpan.Tag = "tbnSpan"
		Me.tbnSpan.ToolTipText = "Span"
		'
		'tbnLock
		'
		Me.tbnLock.ImageIndex = 11
		Me.tbnLock.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.tbnLock.Tag = "tbnLock"
		Me.tbnLock.ToolTipText = "Lock"
		'
		'tbnSep10
		'
		Me.tbnSep10.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbnBorder
		'
		Me.tbnBorder.ImageIndex = 12
		Me.tbnBorder.Tag = "tbnBorder"
		Me.tbnBorder.ToolTipText = "Border"
		'
		'imageList2
		'
		Me.imageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
		Me.imageList2.ImageSize = New System.Drawing.Size(16, 16)
		Me.imageList2.ImageStream = CType(resources.GetObject("imageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imageList2.TransparentColor = System.Drawing.Color.Magenta
		'
		'menuEdit_SelectAll
		'
		Me.menuEdit_SelectAll.Index = 5
		Me.menuEdit_SelectAll.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuEdit_SelectAllSheet, Me.menuEdit_SelectAllCells, Me.menuEdit_SelectAllData})
		Me.menuEdit_SelectAll.Text = "&Select All"
		'
		'menuEdit_SelectAllCells
		'
		Me.menuEdit_SelectAllCells.Index = 1
		Me.menuEdit_SelectAllCells.Text = "&Cells"
		'
		'menuEdit_Clear
		'
		Me.menuEdit_Clear.Index = 4
		Me.menuEdit_Clear.Text = "Cle&ar"
		'
		'menuFormat_SheetDelete
		'
		Me.menuFormat_SheetDelete.Index = 3
		Me.menuFormat_SheetDelete.Text = "&Delete Sheet"
		'
		'menuFormat_SheetAdd
		'
		Me.menuFormat_SheetAdd.Index = 2
		Me.menuFormat_SheetAdd.Text = "&Add Sheet"
		'
		'saveFileDialog1
		'
		Me.saveFileDialog1.FileName = "doc1"
		'
		'menuFile_Sep4
		'
		Me.menuFile_Sep4.Index = 14
		Me.menuFile_Sep4.Text = "-"
		'
		'menuFile_PrintPreview
		'
		Me.menuFile_PrintPreview.Index = 12
		Me.menuFile_PrintPreview.Text = "Print Previe&w"
		'
		'menuView
		'
		Me.menuView.Index = 2
		Me.menuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuView_Toolbars, Me.menuView_FormulaBar, Me.menuView_StatusBar, Me.menuView_Sep1, Me.menuView_Zoom})
		Me.menuView.Text = "&View"
		'
		'menuView_Toolbars
		'
		Me.menuView_Toolbars.Index = 0
		Me.menuView_Toolbars.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuView_ToolbarsGeneral, Me.menuView_ToolbarsCelltypes, Me.menuView_ToolbarsFormatting})
		Me.menuView_Toolbars.Text = "&Toolbars"
		'
		'menuView_ToolbarsGeneral
		'
		Me.menuView_ToolbarsGeneral.Index = 0
		Me.menuView_ToolbarsGeneral.Text = "&General"
		'
		'menuView_ToolbarsCelltypes
		'
		Me.menuView_ToolbarsCelltypes.Index = 1
		Me.menuView_ToolbarsCelltypes.Text = "&Cell Types"
		'
		'menuView_ToolbarsFormatting
		'
		Me.menuView_ToolbarsFormatting.Index = 2
		Me.menuView_ToolbarsFormatting.Text = "&Formatting"
		'
		'menuView_FormulaBar
		'
		Me.menuView_FormulaBar.Index = 1
		Me.menuView_FormulaBar.Text = "&Formula Bar"
		'
		'menuView_StatusBar
		'
		Me.menuView_StatusBar.Index = 2
		Me.menuView_StatusBar.Text = "&Status Bar"
		'
		'menuView_Sep1
		'
		Me.menuView_Sep1.Index = 3
		Me.menuView_Sep1.Text = "-"
		'
		'menuView_Zoom
		'
		Me.menuView_Zoom.Index = 4
		Me.menuView_Zoom.Text = "&Zoom"
		'
		'menuFile_PrefApplySplits
		'
		Me.menuFile_PrefApplySplits.Index = 0
		Me.menuFile_PrefApplySplits.Text = "Save Split &Bars on Apply"
		'
		'menuFile_Pref
		'
		Me.menuFile_Pref.Index = 15
		Me.menuFile_Pref.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFile_PrefApplySplits})
		Me.menuFile_Pref.Text = "Pre&ferences"
		'
		'menuFile_Print
		'
		Me.menuFile_Print.Index = 13
		Me.menuFile_Print.Text = "Prin&t "
		'
		'tbnEdit
		'
		Me.tbnEdit.ImageIndex = 2
		Me.tbnEdit.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.tbnEdit.Tag = "tbnEdit"
		'
		'menuFile_Reset
		'
		Me.menuFile_Reset.Index = 6
		Me.menuFile_Reset.Text = "&Reset"
		'
		'menuFile_Sep1
		'
		Me.menuFile_Sep1.Index = 5
		Me.menuFile_Sep1.Text = "-"
		'
		'menuFile_Sep3
		'
		Me.menuFile_Sep3.Index = 10
		Me.menuFile_Sep3.Text = "-"
		'
		'menuFile_Preview
		'
		Me.menuFile_Preview.Index = 9
		Me.menuFile_Preview.Text = "&Preview"
		'
		'menuFile_Sep2
		'
		Me.menuFile_Sep2.Index = 8
		Me.menuFile_Sep2.Text = "-"
		'
		'menuEdit_PasteAll
		'
		Me.menuEdit_PasteAll.Index = 0
		Me.menuEdit_PasteAll.Text = "&All"
		'
		'SpreadWrapperParent
		'
		Me.SpreadWrapperParent.Controls.AddRange(New System.Windows.Forms.Control() {Me.SpreadWrapper1})
		Me.SpreadWrapperParent.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SpreadWrapperParent.Location = New System.Drawing.Point(0, 116)
		Me.SpreadWrapperParent.Name = "SpreadWrapperParent"
		Me.SpreadWrapperParent.Size = New System.Drawing.Size(848, 781)
		Me.SpreadWrapperParent.TabIndex = 15
		'
		'SpreadWrapper1
		'
		Me.SpreadWrapper1.AllowUserFormulas = True
		Me.SpreadWrapper1.ContextMenu = Me.contextMenu1
		Me.SpreadWrapper1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SpreadWrapper1.IgnoreSheetChangedEvent = True
		Me.SpreadWrapper1.Name = "SpreadWrapper1"
		Me.SpreadWrapper1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SpreadWrapper1_Sheet1})
		Me.SpreadWrapper1.Size = New System.Drawing.Size(848, 781)
		Me.SpreadWrapper1.TabIndex = 16
		'
		'contextMenu1
		'
		Me.contextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuContext_Celltypes, Me.menuContext_Sep1, Me.menuContext_Cut, Me.menuContext_Copy, Me.menuContext_Paste, Me.menuContext_Sep2, Me.menuContext_Insert, Me.menuContext_Delete, Me.menuContext_Clear, Me.menuContext_SelectAll, Me.menuContext_Sep3, Me.menuContext_ColumnWidth, Me.menuContext_RowHeight, Me.menuContext_AutoFit, Me.menuContext_Hide, Me.menuContext_UnHide, Me.menuContext_Span, Me.menuContext_Lock, Me.menuContext_Borders, Me.menuContext_Headers})
		Me.contextMenu1.RightToLeft = System.Windows.Forms.RightToLeft.No
		'
		'menuContext_Celltypes
		'
		Me.menuContext_Celltypes.Index = 0
		Me.menuContext_Celltypes.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuContext_Button, Me.menuContext_Checkbox, Me.menuContext_Combobox, Me.menuContext_Currency, Me.menuContext_DateTime, Me.menuContext_General, Me.menuContext_Hyperlink, Me.menuContext_Image, Me.menuContext_Label, Me.menuContext_Mask, Me.menuContext_MultiOption, Me.menuContext_Number, Me.menuContext_Percent, Me.menuContext_Progress, Me.menuContext_Slider, Me.menuContext_Text, Me.menuContext_Sep10, Me.menuContext_ClearCellType})
		Me.menuContext_Celltypes.Text = "Cell T&ypes"
		'
		'menuContext_Button
		'
		Me.menuContext_Button.Index = 0
		Me.menuContext_Button.Text = "&Button"
		'
		'menuContext_Checkbox
		'
		Me.menuContext_Checkbox.Index = 1
		Me.menuContext_Checkbox.Text = "C&heckBox"
		'
		'menuContext_Combobox
		'
		Me.menuContext_Combobox.Index = 2
		Me.menuContext_Combobox.Text = "C&omboBox"
		'
		'menuContext_Currency
		'
		Me.menuContext_Currency.Index = 3
		Me.menuContext_Currency.Text = "&Currency"
		'
		'menuContext_DateTime
		'
		Me.menuContext_DateTime.Index = 4
		Me.menuContext_DateTime.Text = "&DateTime"
		'
		'menuContext_General
		'
		Me.menuContext_General.Index = 5
		Me.menuContext_General.Text = "&General"
		'
		'menuContext_Hyperlink
		'
		Me.menuContext_Hyperlink.Index = 6
		Me.menuContext_Hyperlink.Text = "&Hyperlink"
		'
		'menuContext_Image
		'
		Me.menuContext_Image.Index = 7
		Me.menuContext_Image.Text = "&Image"
		'
		'menuContext_Label
		'
		Me.menuContext_Label.Index = 8
		Me.menuContext_Label.Text = "&Label"
		'
		'menuContext_Mask
		'
		Me.menuContext_Mask.Index = 9
		Me.menuContext_Mask.Text = "&Mask"
		'
		'menuContext_MultiOption
		'
		Me.menuContext_MultiOption.Index = 10
		Me.menuContext_MultiOption.Text = "M&ultiOption"
		'
		'menuContext_Number
		'
		Me.menuContext_Number.Index = 11
		Me.menuContext_Number.Text = "&Number"
		'
		'menuContext_Percent
		'
		Me.menuContext_Percent.Index = 12
		Me.menuContext_Percent.Text = "&Percent"
		'
		'menuContext_Progress
		'
		Me.menuContext_Progress.Index = 13
		Me.menuContext_Progress.Text = "Progr&ess"
		'
		'menuContext_Slider
		'
		Me.menuContext_Slider.Index = 14
		Me.menuContext_Slider.Text = "&Slider"
		'
		'menuContext_Text
		'
		Me.menuContext_Text.Index = 15
		Me.menuContext_Text.Text = "&Text"
		'
		'menuContext_Sep10
		'
		Me.menuContext_Sep10.Index = 16
		Me.menuContext_Sep10.Text = "-"
		'
		'menuContext_ClearCellType
		'
		Me.menuContext_ClearCellType.Index = 17
		Me.menuContext_ClearCellType.Text = "Clear Cell T&ype"
		'
		'menuContext_Sep1
		'
		Me.menuContext_Sep1.Index = 1
		Me.menuContext_Sep1.Text = "-"
		'
		'menuContext_Cut
		'
		Me.menuContext_Cut.Index = 2
		Me.menuContext_Cut.Text = "Cu&t"
		'
		'menuContext_Copy
		'
		Me.menuContext_Copy.Index = 3
		Me.menuContext_Copy.Text = "&Copy"
		'
		'menuContext_Paste
		'
		Me.menuContext_Paste.Index = 4
		Me.menuContext_Paste.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuContext_PasteAll, Me.menuContext_PasteData, Me.menuContext_PasteFormatting, Me.menuContext_PasteFormulas, Me.menuContext_PasteAsLink})
		Me.menuContext_Paste.Text = "&Paste"
		'
		'menuContext_PasteAll
		'
		Me.menuContext_PasteAll.Index = 0
		Me.menuContext_PasteAll.Text = "&All"
		'
		'menuContext_PasteData
		'
		Me.menuContext_PasteData.Index = 1
		Me.menuContext_PasteData.Text = "&Data"
		'
		'menuContext_PasteFormatting
		'
		Me.menuContext_PasteFormatting.Index = 2
		Me.menuContext_PasteFormatting.Text = "F&ormatting"
		'
		'menuContext_PasteFormulas
		'
		Me.menuContext_PasteFormulas.Index = 3
		Me.menuContext_PasteFormulas.Text = "&Formulas"
		'
		'menuContext_PasteAsLink
		'
		Me.menuContext_PasteAsLink.Index = 4
		Me.menuContext_PasteAsLink.Text = "As &Link"
		'
		'menuContext_Sep2
		'
		Me.menuContext_Sep2.Index = 5
		Me.menuContext_Sep2.Text = "-"
		'
		'menuContext_Insert
		'
		Me.menuContext_Insert.Index = 6
		Me.menuContext_Insert.Text = "&Insert"
		'
		'menuContext_Delete
		'
		Me.menuContext_Delete.Index = 7
		Me.menuContext_Delete.Text = "&Delete"
		'
		'menuContext_Clear
		'
		Me.menuContext_Clear.Index = 8
		Me.menuContext_Clear.Text = "Cle&ar"
		'
		'menuContext_SelectAll
		'
		Me.menuContext_SelectAll.Index = 9
		Me.menuContext_SelectAll.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuContext_SelectAllSheet, Me.menuContext_SelectAllCells, Me.menuContext_SelectAllData})
		Me.menuContext_SelectAll.Text = "&Select All"
		'
		'menuContext_SelectAllSheet
		'
		Me.menuContext_SelectAllSheet.Index = 0
		Me.menuContext_SelectAllSheet.Text = "&Sheet"
		'
		'menuContext_SelectAllCells
		'
		Me.menuContext_SelectAllCells.Index = 1
		Me.menuContext_SelectAllCells.Text = "&Cells"
		'
		'menuContext_SelectAllData
		'
		Me.menuContext_SelectAllData.Index = 2
		Me.menuContext_SelectAllData.Text = "&Data"
		'
		'menuContext_Sep3
		'
		Me.menuContext_Sep3.Index = 10
		Me.menuContext_Sep3.Text = "-"
		'
		'menuContext_ColumnWidth
		'
		Me.menuContext_ColumnWidth.Index = 11
		Me.menuContext_ColumnWidth.Text = "Column &Width..."
		'
		'menuContext_RowHeight
		'
		Me.menuContext_RowHeight.Index = 12
		Me.menuContext_RowHeight.Text = "&Row Height..."
		'
		'menuContext_AutoFit
		'
		Me.menuContext_AutoFit.Index = 13
		Me.menuContext_AutoFit.Text = "&AutoFit"
		'
		'menuContext_Hide
		'
		Me.menuContext_Hide.Index = 14
		Me.menuContext_Hide.Text = "&Hide"
		'
		'menuContext_UnHide
		'
		Me.menuContext_UnHide.Index = 15
		Me.menuContext_UnHide.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuContext_UnHideSelection, Me.menuContext_UnHideAllHidden, Me.menuContext_UnHideSpecific})
		Me.menuContext_UnHide.Text = "&Unhide"
		'
		'menuContext_UnHideSelection
		'
		Me.menuContext_UnHideSelection.Index = 0
		Me.menuContext_UnHideSelection.Text = "Selection"
		'
		'menuContext_UnHideAllHidden
		'
		Me.menuContext_UnHideAllHidden.Index = 1
		Me.menuContext_UnHideAllHidden.Text = "All Hidden"
		'
		'menuContext_UnHideSpecific
		'
		Me.menuContext_UnHideSpecific.Index = 2
		Me.menuContext_UnHideSpecific.Text = "Specific..."
		'
		'menuContext_Span
		'
		Me.menuContext_Span.Index = 16
		Me.menuContext_Span.Text = "Spa&n"
		'
		'menuContext_Lock
		'
		Me.menuContext_Lock.Index = 17
		Me.menuContext_Lock.Text = "&Lock"
		'
		'menuContext_Borders
		'
		Me.menuContext_Borders.Index = 18
		Me.menuContext_Borders.Text = "&Borders..."
		'
		'menuContext_Headers
		'
		Me.menuContext_Headers.Index = 19
		Me.menuContext_Headers.Text = "Headers..."
		'
		'SpreadWrapper1_Sheet1
		'
		Me.SpreadWrapper1_Sheet1.Reset()
		Me.SpreadWrapper1_Sheet1.SheetName = "Sheet1"
		'
		'menuEdit_Paste
		'
		Me.menuEdit_Paste.Index = 2
		Me.menuEdit_Paste.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuEdit_PasteAll, Me.menuEdit_PasteData, Me.menuEdit_PasteFormatting, Me.menuEdit_PasteFormulas, Me.menuEdit_PasteAsLink})
		Me.menuEdit_Paste.Text = "&Paste"
		'
		'menuEdit_PasteData
		'
		Me.menuEdit_PasteData.Index = 1
		Me.menuEdit_PasteData.Text = "&Data"
		'
		'menuEdit_PasteFormatting
		'
		Me.menuEdit_PasteFormatting.Index = 2
		Me.menuEdit_PasteFormatting.Text = "F&ormatting"
		'
		'menuFile_Exit
		'
		Me.menuFile_Exit.Index = 17
		Me.menuFile_Exit.Text = "E&xit Spread Designer"
		'
		'menuFile_Sep5
		'
		Me.menuFile_Sep5.Index = 16
		Me.menuFile_Sep5.Text = "-"
		'
		'menuEdit_Copy
		'
		Me.menuEdit_Copy.Index = 1
		Me.menuEdit_Copy.Text = "&Copy"
		'
		'menuEdit_Cut
		'
		Me.menuEdit_Cut.Index = 0
		Me.menuEdit_Cut.Text = "Cu&t"
		'
		'menuEdit
		'
		Me.menuEdit.Index = 1
		Me.menuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuEdit_Cut, Me.menuEdit_Copy, Me.menuEdit_Paste, Me.menuEdit_Sep1, Me.menuEdit_Clear, Me.menuEdit_SelectAll})
		Me.menuEdit.Text = "&Edit"
		'
		'tbnCellOption
		'
		Me.tbnCellOption.ImageIndex = 10
		Me.tbnCellOption.Tag = "tbnCellOption"
		Me.tbnCellOption.ToolTipText = "MultiOption"
		'
		'tbnCellPercent
		'
		Me.tbnCellPercent.ImageIndex = 12
		Me.tbnCellPercent.Tag = "tbnCellPercent"
		Me.tbnCellPercent.ToolTipText = "Percent"
		'
		'sbpSelect
		'
		Me.sbpSelect.MinWidth = maxItems
		'
		'tbnCellSlider
		'
		Me.tbnCellSlider.ImageIndex = 14
		Me.tbnCellSlider.Tag = "tbnCellSlider"
		Me.tbnCellSlider.ToolTipText = "Slider"
		'
		'tbnCellProg
		'
		Me.tbnCellProg.ImageIndex = 13
		Me.tbnCellProg.Tag = "tbnCellProg"
		Me.tbnCellProg.ToolTipText = "Progress"
		'
		'sbpRange
		'
		Me.sbpRange.MinWidth = 150
		Me.sbpRange.Width = 150
		'
		'menuFormat_SheetSettings
		'
		Me.menuFormat_SheetSettings.Index = 0
		Me.menuFormat_SheetSettings.Text = "&Settings..."
		'
		'statusBar1
		'
		Me.statusBar1.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.statusBar1.Location = New System.Drawing.Point(0, 897)
		Me.statusBar1.Name = "statusBar1"
		Me.statusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpSelect, Me.sbpRange, Me.sbpDesc})
		Me.statusBar1.ShowPanels = True
		Me.statusBar1.Size = New System.Drawing.Size(848, 39)
		Me.statusBar1.SizingGrip = False
		Me.statusBar1.TabIndex = 12
		Me.statusBar1.Text = "statusBar1"
		'
		'sbpDesc
		'
		Me.sbpDesc.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.sbpDesc.Width = 598
		'
		'tbnCellLabel
		'
		Me.tbnCellLabel.ImageIndex = 8
		Me.tbnCellLabel.Tag = "tbnCellLabel"
		Me.tbnCellLabel.ToolTipText = "Label"
		'
		'menuFormat_SpreadOptions
		'
		Me.menuFormat_SpreadOptions.Index = 4
		Me.menuFormat_SpreadOptions.Text = "S&pread Settings..."
		'
		'tbnCellNumber
		'
		Me.tbnCellNumber.ImageIndex = 11
		Me.tbnCellNumber.Tag = "tbnCellNumber"
		Me.tbnCellNumber.ToolTipText = "Number"
		'
		'menuFormat_Sheet
		'
		Me.menuFormat_Sheet.Index = 3
		Me.menuFormat_Sheet.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFormat_SheetSettings, Me.menuFormat_Sheet_Sep1, Me.menuFormat_SheetAdd, Me.menuFormat_SheetDelete, Me.menuFormat_SheetActivate, Me.menuFormat_SheetRename, Me.menuFormat_Sheet_Sep2, Me.menuFormat_SheetPrintOptions, Me.menuFormat_Sheet_Sep3, Me.menuFormat_SheetSkinDesigner})
		Me.menuFormat_Sheet.Text = "Shee&t"
		'
		'menuFormat_Sheet_Sep1
		'
		Me.menuFormat_Sheet_Sep1.Index = 1
		Me.menuFormat_Sheet_Sep1.Text = "-"
		'
		'menuFormat_SheetActivate
		'
		Me.menuFormat_SheetActivate.Index = 4
		Me.menuFormat_SheetActivate.Text = "Activate &Sheet"
		'
		'menuFormat_SheetRename
		'
		Me.menuFormat_SheetRename.Index = 5
		Me.menuFormat_SheetRename.Text = "Re&name"
		'
		'menuFormat_Sheet_Sep2
		'
		Me.menuFormat_Sheet_Sep2.Index = 6
		Me.menuFormat_Sheet_Sep2.Text = "-"
		'
		'menuFormat_SheetPrintOptions
		'
		Me.menuFormat_SheetPrintOptions.Index = 7
		Me.menuFormat_SheetPrintOptions.Text = "&Print Settings..."
		'
		'menuFormat_Sheet_Sep3
		'
		Me.menuFormat_Sheet_Sep3.Index = 8
		Me.menuFormat_Sheet_Sep3.Text = "-"
		'
		'menuFormat_SheetSkinDesigner
		'
		Me.menuFormat_SheetSkinDesigner.Index = 9
		Me.menuFormat_SheetSkinDesigner.Text = "Sheet S&kin Designer..."
		'
		'menuFormat_Columns
		'
		Me.menuFormat_Columns.Index = 2
		Me.menuFormat_Columns.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFormat_ColumnsInsert, Me.menuFormat_ColumnsDelete, Me.menuFormat_Columns_Sep1, Me.menuFormat_ColumnsWidth, Me.menuFormat_ColumnsAutoFit, Me.menuFormat_ColumnsHide, Me.menuFormat_ColumnsUnHide, Me.menuFormat_Columns_Sep2, Me.menuFormat_ColumnsHeaders})
		Me.menuFormat_Columns.Text = "&Columns"
		'
		'menuFormat_ColumnsInsert
		'
		Me.menuFormat_ColumnsInsert.Index = 0
		Me.menuFormat_ColumnsInsert.Text = "&Insert"
		'
		'menuFormat_ColumnsDelete
		'
		Me.menuFormat_ColumnsDelete.Index = 1
		Me.menuFormat_ColumnsDelete.Text = "&Delete"
		'
		'menuFormat_Columns_Sep1
		'
		Me.menuFormat_Columns_Sep1.Index = 2
		Me.menuFormat_Columns_Sep1.Text = "-"
		'
		'menuFormat_ColumnsWidth
		'
		Me.menuFormat_ColumnsWidth.Index = 3
		Me.menuFormat_ColumnsWidth.Text = "&Width..."
		'
		'menuFormat_ColumnsAutoFit
		'
		Me.menuFormat_ColumnsAutoFit.Index = 4
		Me.menuFormat_ColumnsAutoFit.Text = "&AutoFit"
		'
		'menuFormat_ColumnsHide
		'
		Me.menuFormat_ColumnsHide.Index = 5
		Me.menuFormat_ColumnsHide.Text = "&Hide"
		'
		'menuFormat_ColumnsUnHide
		'
		Me.menuFormat_ColumnsUnHide.Index = 6
		Me.menuFormat_ColumnsUnHide.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFormat_ColumnsUnHideSelection, Me.menuFormat_ColumnsUnHideAllHidden, Me.menuFormat_ColumnsUnHideSpecific})
		Me.menuFormat_ColumnsUnHide.Text = "&Unhide"
		'
		'menuFormat_ColumnsUnHideSelection
		'
		Me.menuFormat_ColumnsUnHideSelection.Index = 0
		Me.menuFormat_ColumnsUnHideSelection.Text = "&Selection"
		'
		'menuFormat_ColumnsUnHideAllHidden
		'
		Me.menuFormat_ColumnsUnHideAllHidden.Index = 1
		Me.menuFormat_ColumnsUnHideAllHidden.Text = "&All Hidden"
		'
		'menuFormat_ColumnsUnHideSpecific
		'
		Me.menuFormat_ColumnsUnHideSpecific.Index = 2
		Me.menuFormat_ColumnsUnHideSpecific.Text = "S&pecific..."
		'
		'menuFormat_Columns_Sep2
		'
		Me.menuFormat_Columns_Sep2.Index = 7
		Me.menuFormat_Columns_Sep2.Text = "-"
		'
		'menuFormat_ColumnsHeaders
		'
		Me.menuFormat_ColumnsHeaders.Index = 8
		Me.menuFormat_ColumnsHeaders.Text = "Header&s..."
		'
		'menuFormat_Rows
		'
		Me.menuFormat_Rows.Index = 1
		Me.menuFormat_Rows.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFormat_RowsInsert, Me.menuFormat_RowsDelete, Me.menuFormat_Rows_Sep1, Me.menuFormat_RowsHeight, Me.menuFormat_RowsAutoFit, Me.menuFormat_RowsHide, Me.menuFormat_RowsUnHide, Me.menuFormat_Rows_Sep2, Me.menuFormat_RowsHeaders})
		Me.menuFormat_Rows.Text = "&Rows"
		'
		'menuFormat_RowsInsert
		'
		Me.menuFormat_RowsInsert.Index = 0
		Me.menuFormat_RowsInsert.Text = "&Insert"
		'
		'menuFormat_RowsDelete
		'
		Me.menuFormat_RowsDelete.Index = 1
		Me.menuFormat_RowsDelete.Text = "&Delete"
		'
		'menuFormat_Rows_Sep1
		'
		Me.menuFormat_Rows_Sep1.Index = 2
		Me.menuFormat_Rows_Sep1.Text = "-"
		'
		'menuFormat_RowsHeight
		'
		Me.menuFormat_RowsHeight.Index = 3
		Me.menuFormat_RowsHeight.Text = "&Height..."
		'
		'menuFormat_RowsAutoFit
		'
		Me.menuFormat_RowsAutoFit.Index = 4
		Me.menuFormat_RowsAutoFit.Text = "&AutoFit"
		'
		'menuFormat_RowsHide
		'
		Me.menuFormat_RowsHide.Index = 5
		Me.menuFormat_RowsHide.Text = "&Hide"
		'
		'menuFormat_RowsUnHide
		'
		Me.menuFormat_RowsUnHide.Index = 6
		Me.menuFormat_RowsUnHide.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFormat_RowsUnHideSelection, Me.menuFormat_RowsUnHideAllHidden, Me.menuFormat_RowsUnHideSpecific})
		Me.menuFormat_RowsUnHide.Text = "&Unhide"
		'
		'menuFormat_RowsUnHideSelection
		'
		Me.menuFormat_RowsUnHideSelection.Index = 0
		Me.menuFormat_RowsUnHideSelection.Text = "&Selection"
		'
		'menuFormat_RowsUnHideAllHidden
		'
		Me.menuFormat_RowsUnHideAllHidden.Index = 1
		Me.menuFormat_RowsUnHideAllHidden.Text = "&All Hidden"
		'
		'menuFormat_RowsUnHideSpecific
		'
		Me.menuFormat_RowsUnHideSpecific.Index = 2
		Me.menuFormat_RowsUnHideSpecific.Text = "S&pecific..."
		'
		'menuFormat_Rows_Sep2
		'
		Me.menuFormat_Rows_Sep2.Index = 7
		Me.menuFormat_Rows_Sep2.Text = "-"
		'
		'menuFormat_RowsHeaders
		'
		Me.menuFormat_RowsHeaders.Index = 8
		Me.menuFormat_RowsHeaders.Text = "Header&s..."
		'
		'menuFormat_FrozenFrame
		'
		Me.menuFormat_FrozenFrame.Index = 6
		Me.menuFormat_FrozenFrame.Text = "&Freeze Frame"
		'
		'menuFormat_UnfrozenFrame
		'
		Me.menuFormat_UnfrozenFrame.Index = 7
		Me.menuFormat_UnfrozenFrame.Text = "&Unfreeze Frame"
		'
		'tbnCellMask
		'
		Me.tbnCellMask.ImageIndex = 9
		Me.tbnCellMask.Tag = "tbnCellMask"
		Me.tbnCellMask.ToolTipText = "Mask"
		'
		'tbnCellImage
		'
		Me.tbnCellImage.ImageIndex = 7
		Me.tbnCellImage.Tag = "tbnCellImage"
		Me.tbnCellImage.ToolTipText = "Image"
		'
		'imageList3
		'
		Me.imageList3.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
		Me.imageList3.ImageSize = New System.Drawing.Size(16, 16)
		Me.imageList3.ImageStream = CType(resources.GetObject("imageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imageList3.TransparentColor = System.Drawing.Color.Magenta
		'
		'tbnCellGeneral
		'
		Me.tbnCellGeneral.ImageIndex = 5
		Me.tbnCellGeneral.Tag = "tbnCellGeneral"
		Me.tbnCellGeneral.ToolTipText = "General"
		'
		'pnlProperty
		'
		Me.pnlProperty.Controls.AddRange(New System.Windows.Forms.Control() {Me.propGrid, Me.cboSelect})
		Me.pnlProperty.Dock = System.Windows.Forms.DockStyle.Right
		Me.pnlProperty.Location = New System.Drawing.Point(851, 116)
		Me.pnlProperty.Name = "pnlProperty"
		Me.pnlProperty.Size = New System.Drawing.Size(321, 820)
		Me.pnlProperty.TabIndex = 13
		'
		'propGrid
		'
		Me.propGrid.CommandsVisibleIfAvailable = True
		Me.propGrid.Dock = System.Windows.Forms.DockStyle.Fill
		Me.propGrid.LargeButtons = False
		Me.propGrid.LineColor = System.Drawing.SystemColors.ScrollBar
		Me.propGrid.Location = New System.Drawing.Point(0, 21)
		Me.propGrid.Name = "propGrid"
		Me.propGrid.Size = New System.Drawing.Size(321, 799)
		Me.propGrid.TabIndex = 1
		Me.propGrid.Text = "propGrid"
		Me.propGrid.ViewBackColor = System.Drawing.SystemColors.Window
		Me.propGrid.ViewForeColor = System.Drawing.SystemColors.WindowText
		'
		'cboSelect
		'
		Me.cboSelect.Dock = System.Windows.Forms.DockStyle.Top
		Me.cboSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSelect.ItemHeight = 13
		Me.cboSelect.Items.AddRange(New Object() {"Spread", "Sheet", "Selected Item"})
		Me.cboSelect.Name = "cboSelect"
		Me.cboSelect.Size = New System.Drawing.Size(321, 21)
		Me.cboSelect.TabIndex = 0
		'
		'menuFormat
		'
		Me.menuFormat.Index = 3
		Me.menuFormat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFormat_Cells, Me.menuFormat_Rows, Me.menuFormat_Columns, Me.menuFormat_Sheet, Me.menuFormat_SpreadOptions, Me.menuFormat_Sep1, Me.menuFormat_FrozenFrame, Me.menuFormat_UnfrozenFrame, Me.menuFormat_Sort})
		Me.menuFormat.Text = "&Format"
		'
		'menuFormat_Cells
		'
		Me.menuFormat_Cells.Index = 0
		Me.menuFormat_Cells.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menu_Celltypes, Me.menu_Cells_Sep1, Me.menu_CellsSpan, Me.menu_CellsLock, Me.menu_CellsBorders})
		Me.menuFormat_Cells.Text = "C&ells"
		'
		'menu_Celltypes
		'
		Me.menu_Celltypes.Index = 0
		Me.menu_Celltypes.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menu_Celltypes_Button, Me.menu_Celltypes_Checkbox, Me.menu_Celltypes_Combobox, Me.menu_Celltypes_Currency, Me.menu_Celltypes_Datetime, Me.menu_Celltypes_General, Me.menu_Celltypes_Hyperlink, Me.menu_Celltypes_Image, Me.menu_Celltypes_Label, Me.menu_Celltypes_Mask, Me.menu_Celltypes_Multioption, Me.menu_Celltypes_Number, Me.menu_Celltypes_Percent, Me.menu_Celltypes_Progress, Me.menu_Celltypes_Slider, Me.menu_Celltypes_Text, Me.menu_Celltypes_Sep1, Me.menu_Celltypes_Clear})
		Me.menu_Celltypes.Text = "Cell T&ypes"
		'
		'menu_Celltypes_Button
		'
		Me.menu_Celltypes_Button.Index = 0
		Me.menu_Celltypes_Button.Text = "&Button"
		'
		'menu_Celltypes_Checkbox
		'
		Me.menu_Celltypes_Checkbox.Index = 1
		Me.menu_Celltypes_Checkbox.Text = "C&heckBox"
		'
		'menu_Celltypes_Combobox
		'
		Me.menu_Celltypes_Combobox.Index = 2
		Me.menu_Celltypes_Combobox.Text = "C&omboBox"
		'
		'menu_Celltypes_Currency
		'
		Me.menu_Celltypes_Currency.Index = 3
		Me.menu_Celltypes_Currency.Text = "&Currency"
		'
		'menu_Celltypes_Datetime
		'
		Me.menu_Celltypes_Datetime.Index = 4
		Me.menu_Celltypes_Datetime.Text = "&DateTime"
		'
		'menu_Celltypes_General
		'
		Me.menu_Celltypes_General.Index = 5
		Me.menu_Celltypes_General.Text = "&General"
		'
		'menu_Celltypes_Hyperlink
		'
		Me.menu_Celltypes_Hyperlink.Index = 6
		Me.menu_Celltypes_Hyperlink.Text = "&Hyperlink"
		'
		'menu_Celltypes_Image
		'
		Me.menu_Celltypes_Image.Index = 7
		Me.menu_Celltypes_Image.Text = "&Image"
		'
		'menu_Celltypes_Label
		'
		Me.menu_Celltypes_Label.Index = 8
		Me.menu_Celltypes_Label.Text = "&Label"
		'
		'menu_Celltypes_Mask
		'
		Me.menu_Celltypes_Mask.Index = 9
		Me.menu_Celltypes_Mask.Text = "&Mask"
		'
		'menu_Celltypes_Multioption
		'
		Me.menu_Celltypes_Multioption.Index = 10
		Me.menu_Celltypes_Multioption.Text = "M&ultiOption"
		'
		'menu_Celltypes_Number
		'
		Me.menu_Celltypes_Number.Index = 11
		Me.menu_Celltypes_Number.Text = "&Number"
		'
		'menu_Celltypes_Percent
		'
		Me.menu_Celltypes_Percent.Index = 12
		Me.menu_Celltypes_Percent.Text = "&Percent"
		'
		'menu_Celltypes_Progress
		'
		Me.menu_Celltypes_Progress.Index = 13
		Me.menu_Celltypes_Progress.Text = "Progr&ess"
		'
		'menu_Celltypes_Slider
		'
		Me.menu_Celltypes_Slider.Index = 14
		Me.menu_Celltypes_Slider.Text = "&Slider"
		'
		'menu_Celltypes_Text
		'
		Me.menu_Celltypes_Text.Index = 15
		Me.menu_Celltypes_Text.Text = "&Text"
		'
		'menu_Celltypes_Sep1
		'
		Me.menu_Celltypes_Sep1.Index = 16
		Me.menu_Celltypes_Sep1.Text = "-"
		'
		'menu_Celltypes_Clear
		'
		Me.menu_Celltypes_Clear.Index = 17
		Me.menu_Celltypes_Clear.Text = "Clear Cell T&ype"
		'
		'menu_Cells_Sep1
		'
		Me.menu_Cells_Sep1.Index = 1
		Me.menu_Cells_Sep1.Text = "-"
		'
		'menu_CellsSpan
		'
		Me.menu_CellsSpan.Index = 2
		Me.menu_CellsSpan.Text = "Spa&n"
		'
		'menu_CellsLock
		'
		Me.menu_CellsLock.Index = 3
		Me.menu_CellsLock.Text = "&Lock"
		'
		'menu_CellsBorders
		'
		Me.menu_CellsBorders.Index = 4
		Me.menu_CellsBorders.Text = "&Borders..."
		'
		'menuFormat_Sep1
		'
		Me.menuFormat_Sep1.Index = 5
		Me.menuFormat_Sep1.Text = "-"
		'
		'menuFormat_Sort
		'
		Me.menuFormat_Sort.Index = 8
		Me.menuFormat_Sort.Text = "S&ort..."
		'
		'tbCellType
		'
		Me.tbCellType.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
		Me.tbCellType.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbnCellButton, Me.tbnCellCheck, Me.tbnCellCombo, Me.tbnCellCurrency, Me.tbnCellDateTime, Me.tbnCellGeneral, Me.tbnCellHypLink, Me.tbnCellImage, Me.tbnCellLabel, Me.tbnCellMask, Me.tbnCellOption, Me.tbnCellNumber, Me.tbnCellPercent, Me.tbnCellProg, Me.tbnCellSlider, Me.tbnCellText, Me.tbnGeneral_Sep1, Me.tbnCellClear})
		Me.tbCellType.ButtonSize = New System.Drawing.Size(23, 22)
		Me.tbCellType.DropDownArrows = True
		Me.tbCellType.ImageList = Me.imageList3
		Me.tbCellType.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.tbCellType.Location = New System.Drawing.Point(0, 25)
		Me.tbCellType.Name = "tbCellType"
		Me.tbCellType.ShowToolTips = True
		Me.tbCellType.Size = New System.Drawing.Size(1172, 25)
		Me.tbCellType.TabIndex = 10
		'
		'tbnCellButton
		'
		Me.tbnCellButton.ImageIndex = 0
		Me.tbnCellButton.Tag = "tbnCellButton"
		Me.tbnCellButton.ToolTipText = "Button"
		'
		'tbnCellCheck
		'
		Me.tbnCellCheck.ImageIndex = 1
		Me.tbnCellCheck.Tag = "tbnCellCheck"
		Me.tbnCellCheck.ToolTipText = "CheckBox"
		'
		'tbnCellCombo
		'
		Me.tbnCellCombo.ImageIndex = 2
		Me.tbnCellCombo.Tag = "tbnCellCombo"
		Me.tbnCellCombo.ToolTipText = "ComboBox"
		'
		'tbnCellCurrency
		'
		Me.tbnCellCurrency.ImageIndex = 3
		Me.tbnCellCurrency.Tag = "tbnCellCurrency"
		Me.tbnCellCurrency.ToolTipText = "Currency"
		'
		'tbnCellDateTime
		'
		Me.tbnCellDateTime.ImageIndex = 4
		Me.tbnCellDateTime.Tag = "tbnCellDateTime"
		Me.tbnCellDateTime.ToolTipText = "DateTime"
		'
		'tbnCellHypLink
		'
		Me.tbnCellHypLink.ImageIndex = 6
		Me.tbnCellHypLink.Tag = "tbnCellHypLink"
		Me.tbnCellHypLink.ToolTipText = "Hyperlink"
		'
		'tbnCellText
		'
		Me.tbnCellText.ImageIndex = 15
		Me.tbnCellText.Tag = "tbnCellText"
		Me.tbnCellText.ToolTipText = "Text"
		'
		'tbnGeneral_Sep1
		'
		Me.tbnGeneral_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbnCellClear
		'
		Me.tbnCellClear.ImageIndex = 16
		Me.tbnCellClear.Tag = "tbnCellClear"
		Me.tbnCellClear.ToolTipText = "Clear Cell Type"
		'
		'mainMenu1
		'
		Me.mainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFile, Me.menuEdit, Me.menuView, Me.menuFormat, Me.menuHelp})
		'
		'menuFile
		'
		Me.menuFile.Index = 0
		Me.menuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFile_Open, Me.menuFile_Save, Me.menuFile_SaveAs, Me.menuFile_Apply, Me.menuFile_ApplyExit, Me.menuFile_Sep1, Me.menuFile_Reset, Me.menuFile_Revert, Me.menuFile_Sep2, Me.menuFile_Preview, Me.menuFile_Sep3, Me.menuFile_PrintWithSetup, Me.menuFile_PrintPreview, Me.menuFile_Print, Me.menuFile_Sep4, Me.menuFile_Pref, Me.menuFile_Sep5, Me.menuFile_Exit})
		Me.menuFile.Text = "&File"
		'
		'menuFile_Open
		'
		Me.menuFile_Open.Index = 0
		Me.menuFile_Open.Text = "&Open"
		'
		'menuFile_Save
		'
		Me.menuFile_Save.Index = 1
		Me.menuFile_Save.Text = "&Save"
		'
		'menuFile_SaveAs
		'
		Me.menuFile_SaveAs.Index = 2
		Me.menuFile_SaveAs.Text = "Save with &New Name"
		'
		'menuFile_Apply
		'
		Me.menuFile_Apply.Index = 3
		Me.menuFile_Apply.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFile_ApplyAll, Me.menuFile_ApplyData})
		Me.menuFile_Apply.Text = "&Apply"
		'
		'menuFile_ApplyAll
		'
		Me.menuFile_ApplyAll.Index = 0
		Me.menuFile_ApplyAll.Text = "&All Changes"
		'
		'menuFile_ApplyData
		'
		Me.menuFile_ApplyData.Index = 1
		Me.menuFile_ApplyData.Text = "&Data Only Changes"
		'
		'menuFile_ApplyExit
		'
		Me.menuFile_ApplyExit.Index = 4
		Me.menuFile_ApplyExit.Text = "Apply and &Exit"
		'
		'menuFile_Revert
		'
		Me.menuFile_Revert.Index = 7
		Me.menuFile_Revert.Text = "Re&vert"
		'
		'menuFile_PrintWithSetup
		'
		Me.menuFile_PrintWithSetup.Index = 11
		Me.menuFile_PrintWithSetup.Text = "Print With Set&up..."
		'
		'menuHelp
		'
		Me.menuHelp.Index = 4
		Me.menuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuHelp_About, Me.menuHelp_GetHelp})
		Me.menuHelp.Text = "&Help"
		'
		'menuHelp_About
		'
		Me.menuHelp_About.Index = 0
		Me.menuHelp_About.Text = "&About Spread Designer"
		'
		'menuHelp_GetHelp
		'
		Me.menuHelp_GetHelp.Index = 1
		Me.menuHelp_GetHelp.Text = "Get &Help"
		'
		'tbGeneral
		'
		Me.tbGeneral.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
		Me.tbGeneral.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbnReset, Me.tbnOpen, Me.tbnSave, Me.tbnApply, Me.tbnSep1, Me.tbnPreview, Me.tbnSep2, Me.tbnPrint, Me.tbnPrintPreview, Me.tbnSep3, Me.tbnCut, Me.tbnCopy, Me.tbnPaste, Me.tbnSep4, Me.tbnSortAsc, Me.tbnSortDec, Me.tbnSep5, Me.tbnDataBind, Me.tbnSep6, Me.tbnSkin})
		Me.tbGeneral.ButtonSize = New System.Drawing.Size(23, 22)
		Me.tbGeneral.DropDownArrows = True
		Me.tbGeneral.ImageList = Me.imageList1
		Me.tbGeneral.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.tbGeneral.Name = "tbGeneral"
		Me.tbGeneral.ShowToolTips = True
		Me.tbGeneral.Size = New System.Drawing.Size(1172, 25)
		Me.tbGeneral.TabIndex = 8
		'
		'tbnReset
		'
		Me.tbnReset.ImageIndex = 0
		Me.tbnReset.Tag = "tbnReset"
		Me.tbnReset.ToolTipText = "Reset"
		'
		'tbnOpen
		'
		Me.tbnOpen.ImageIndex = 1
		Me.tbnOpen.Tag = "tbnOpen"
		Me.tbnOpen.ToolTipText = "Open"
		'
		'tbnSave
		'
		Me.tbnSave.ImageIndex = 2
		Me.tbnSave.Tag = "tbnSave"
		Me.tbnSave.ToolTipText = "Save"
		'
		'tbnApply
		'
		Me.tbnApply.ImageIndex = 3
		Me.tbnApply.Tag = "tbnApply"
		Me.tbnApply.ToolTipText = "Apply"
		'
		'tbnSep1
		'
		Me.tbnSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbnPreview
		'
		Me.tbnPreview.ImageIndex = 4
		Me.tbnPreview.Tag = "tbnPreview"
		Me.tbnPreview.ToolTipText = "Preview"
		'
		'tbnSep2
		'
		Me.tbnSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbnPrint
		'
		Me.tbnPrint.ImageIndex = 5
		Me.tbnPrint.Tag = "tbnPrint"
		Me.tbnPrint.ToolTipText = "Print"
		'
		'tbnPrintPreview
		'
		Me.tbnPrintPreview.ImageIndex = 6
		Me.tbnPrintPreview.Tag = "tbnPrintPreview"
		Me.tbnPrintPreview.ToolTipText = "Print Preview"
		'
		'tbnSep3
		'
		Me.tbnSep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbnCut
		'
		Me.tbnCut.ImageIndex = 7
		Me.tbnCut.Tag = "tbnCut"
		Me.tbnCut.ToolTipText = "Cut"
		'
		'tbnCopy
		'
		Me.tbnCopy.ImageIndex = 8
		Me.tbnCopy.Tag = "tbnCopy"
		Me.tbnCopy.ToolTipText = "Copy"
		'
		'tbnPaste
		'
		Me.tbnPaste.ImageIndex = 9
		Me.tbnPaste.Tag = "tbnPaste"
		Me.tbnPaste.ToolTipText = "Paste"
		'
		'tbnSep4
		'
		Me.tbnSep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbnSortAsc
		'
		Me.tbnSortAsc.ImageIndex = 10
		Me.tbnSortAsc.Tag = "tbnSortAsc"
		Me.tbnSortAsc.ToolTipText = "Sort Ascending"
		'
		'tbnSortDec
		'
		Me.tbnSortDec.ImageIndex = 11
		Me.tbnSortDec.Tag = "tbnSortDec"
		Me.tbnSortDec.ToolTipText = "Sort Descending"
		'
		'tbnSep5
		'
		Me.tbnSep5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbnDataBind
		'
		Me.tbnDataBind.ImageIndex = 12
		Me.tbnDataBind.Tag = "tbnDataBind"
		Me.tbnDataBind.ToolTipText = "DataBinding"
		Me.tbnDataBind.Visible = False
		'
		'tbnSep6
		'
		Me.tbnSep6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		Me.tbnSep6.Visible = False
		'
		'tbnSkin
		'
		Me.tbnSkin.ImageIndex = 13
		Me.tbnSkin.Tag = "tbnSkin"
		Me.tbnSkin.ToolTipText = "Sheet Skin Designer"
		'
		'imageList1
		'
		Me.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
		Me.imageList1.ImageSize = New System.Drawing.Size(16, 16)
		Me.imageList1.ImageStream = CType(resources.GetObject("imageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imageList1.TransparentColor = System.Drawing.Color.Magenta
		'
		'pnlFormulaBar
		'
		Me.pnlFormulaBar.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlEdit, Me.pnlButton, Me.pnlCellPos})
		Me.pnlFormulaBar.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnlFormulaBar.Location = New System.Drawing.Point(0, 75)
		Me.pnlFormulaBar.Name = "pnlFormulaBar"
		Me.pnlFormulaBar.Size = New System.Drawing.Size(1172, 35)
		Me.pnlFormulaBar.TabIndex = 11
		'
		'pnlEdit
		'
		Me.pnlEdit.BackColor = System.Drawing.Color.White
		Me.pnlEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlEdit.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtEdit})
		Me.pnlEdit.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlEdit.Location = New System.Drawing.Point(397, 0)
		Me.pnlEdit.Name = "pnlEdit"
		Me.pnlEdit.Size = New System.Drawing.Size(775, 35)
		Me.pnlEdit.TabIndex = 2
		'
		'txtEdit
		'
		Me.txtEdit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtEdit.BackColor = System.Drawing.Color.White
		Me.txtEdit.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
		Me.txtEdit.Location = New System.Drawing.Point(5, 7)
		Me.txtEdit.Name = "txtEdit"
		Me.txtEdit.Size = New System.Drawing.Size(764, 17)
		Me.txtEdit.TabIndex = 0
		Me.txtEdit.Text = ""
		'
		'pnlButton
		'
		Me.pnlButton.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlButton.Controls.AddRange(New System.Windows.Forms.Control() {Me.tbFormula, Me.lblCap})
		Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Left
		Me.pnlButton.Location = New System.Drawing.Point(239, 0)
		Me.pnlButton.Name = "pnlButton"
		Me.pnlButton.Size = New System.Drawing.Size(158, 35)
		Me.pnlButton.TabIndex = 1
		'
		'tbFormula
		'
		Me.tbFormula.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
		Me.tbFormula.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbnSet, Me.tbnCancel, Me.tbnEdit})
		Me.tbFormula.ButtonSize = New System.Drawing.Size(18, 18)
		Me.tbFormula.Dock = System.Windows.Forms.DockStyle.None
		Me.tbFormula.DropDownArrows = True
		Me.tbFormula.ImageList = Me.imageList4
		Me.tbFormula.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.tbFormula.Location = New System.Drawing.Point(13, -2)
		Me.tbFormula.Name = "tbFormula"
		Me.tbFormula.ShowToolTips = True
		Me.tbFormula.Size = New System.Drawing.Size(129, 25)
		Me.tbFormula.TabIndex = 0
		'
		'tbnSet
		'
		Me.tbnSet.ImageIndex = 0
		Me.tbnSet.ToolTipText = "Apply Formula/Value"
		'
		'tbnCancel
		'
		Me.tbnCancel.ImageIndex = 1
		Me.tbnCancel.ToolTipText = "Cancel"
		'
		'imageList4
		'
		Me.imageList4.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
		Me.imageList4.ImageSize = New System.Drawing.Size(16, 16)
		Me.imageList4.ImageStream = CType(resources.GetObject("imageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imageList4.TransparentColor = System.Drawing.Color.Magenta
		'
		'lblCap
		'
		Me.lblCap.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblCap.Location = New System.Drawing.Point(5, 0)
		Me.lblCap.Name = "lblCap"
		Me.lblCap.Size = New System.Drawing.Size(94, 46)
		Me.lblCap.TabIndex = 1
		'
		'pnlCellPos
		'
		Me.pnlCellPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlCellPos.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCellPos})
		Me.pnlCellPos.Dock = System.Windows.Forms.DockStyle.Left
		Me.pnlCellPos.Name = "pnlCellPos"
		Me.pnlCellPos.Size = New System.Drawing.Size(239, 35)
		Me.pnlCellPos.TabIndex = 0
		'
		'lblCellPos
		'
		Me.lblCellPos.BackColor = System.Drawing.Color.White
		Me.lblCellPos.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblCellPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
		Me.lblCellPos.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblCellPos.Name = "lblCellPos"
		Me.lblCellPos.Size = New System.Drawing.Size(237, 33)
		Me.lblCellPos.TabIndex = 0
		Me.lblCellPos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'splitter1
		'
		Me.splitter1.Dock = System.Windows.Forms.DockStyle.Right
		Me.splitter1.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.splitter1.Location = New System.Drawing.Point(848, 116)
		Me.splitter1.Name = "splitter1"
		Me.splitter1.Size = New System.Drawing.Size(3, 820)
		Me.splitter1.TabIndex = 14
		Me.splitter1.TabStop = False
		'
		'PropGridContextMenu
		'
		Me.PropGridContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.PGContextReset})
		Me.PropGridContextMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
		'
		'PGContextReset
		'
		Me.PGContextReset.Index = 0
		Me.PGContextReset.Text = "Reset Selected Property"
		'
		'PrintPreviewDialog1
		'
		Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
		Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
		Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
		Me.PrintPreviewDialog1.Enabled = True
		Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
		Me.PrintPreviewDialog1.Location = New System.Drawing.Point(868, 39)
		Me.PrintPreviewDialog1.MaximumSize = New System.Drawing.Size(0, 0)
		Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
		Me.PrintPreviewDialog1.Opacity = 1
		Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
		Me.PrintPreviewDialog1.Visible = False
		'
		'RenameTextBox
		'
		Me.RenameTextBox.Name = "RenameTextBox"
		Me.RenameTextBox.Size = New System.Drawing.Size(205, 20)
		Me.RenameTextBox.TabIndex = 8
		Me.RenameTextBox.TabStop = False
		Me.RenameTextBox.Text = ""
		'
		'shapeContextMenu
		'
		Me.shapeContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.shapeContextProperties, Me.shapeContextSep1, Me.shapeContextCut, Me.shapeContextCopy, Me.shapeContextPaste, Me.shapeContextSep2, Me.shapeContextLocked, Me.shapeContextDelete})
		'
		'shapeContextProperties
		'
		Me.shapeContextProperties.Index = 0
		Me.shapeContextProperties.Text = "&Properties..."
		'
		'shapeContextSep1
		'
		Me.shapeContextSep1.Index = 1
		Me.shapeContextSep1.Text = "-"
		'
		'shapeContextLocked
		'
		Me.shapeContextLocked.Index = 6
		Me.shapeContextLocked.Text = "&Locked"
		'
		'shapeContextDelete
		'
		Me.shapeContextDelete.Index = 7
		Me.shapeContextDelete.Text = "&Delete..."
		'
		'shapeContextSep2
		'
		Me.shapeContextSep2.Index = 5
		Me.shapeContextSep2.Text = "-"
		'
		'shapeContextCut
		'
		Me.shapeContextCut.Index = 2
		Me.shapeContextCut.Text = "Cut"
		'
		'shapeContextCopy
		'
		Me.shapeContextCopy.Index = 3
		Me.shapeContextCopy.Text = "Copy"
		'
		'shapeContextPaste
		'
		Me.shapeContextPaste.Index = 4
		Me.shapeContextPaste.Text = "Paste"
		'
		'DesignerMain
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(1172, 936)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.SpreadWrapperParent, Me.statusBar1, Me.splitter1, Me.pnlProperty, Me.pnlFormulaBar, Me.tbFormat, Me.tbCellType, Me.tbGeneral, Me.RenameTextBox})
		Me.KeyPreview = True
		Me.Menu = Me.mainMenu1
		Me.Name = "DesignerMain"
		Me.Text = "FarPoint Spread Designer"
		Me.SpreadWrapperParent.ResumeLayout(False)
		CType(Me.SpreadWrapper1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SpreadWrapper1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.sbpSelect, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.sbpRange, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.sbpDesc, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlProperty.ResumeLayout(False)
		Me.pnlFormulaBar.ResumeLayout(False)
		Me.pnlEdit.ResumeLayout(False)
		Me.pnlButton.ResumeLayout(False)
		Me.pnlCellPos.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
End Class
