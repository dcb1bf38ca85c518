Imports System.ComponentModel.Design
Imports FarPoint.CalcEngine
Imports FarPoint.PluginCalendar.WinForms
Imports FarPoint.SpreadWrapper
Imports FarPoint.Win

Partial Public Class DesignerMain
	Inherits System.Windows.Forms.Form
	Implements IApplyEvents

#Region " Constructors & IApplyEvents support "

	''' <summary>
	''' This event implements IApplyEvents.Applied, so code that holds only the interface can
	''' subscribe. RaiseEvent with no subscribers attached does nothing.
	''' </summary>
	Public Event Applied As System.EventHandler Implements IApplyEvents.Applied


	''' <summary>
	''' This is a separate event from Applied under the same interface contract. Renaming it or
	''' changing its delegate type breaks the Implements clause.
	''' </summary>
	Public Event Applying As System.EventHandler Implements IApplyEvents.Applying

#End Region

    ''' <summary>
    ''' Every control, dialog and menu item below is declared WithEvents. Assigning a new instance
    ''' to one of these fields moves any method bound with Handles onto the new instance, and
    ''' assigning Nothing detaches it. Renaming a field breaks every Handles clause that names it.
    ''' Friend access makes these fields reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents menu_CellsBorders As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem does not switch its Checked state when clicked, so any check mark this item shows
    ''' has to be set and cleared by code.
    ''' </summary>
    Friend WithEvents menu_CellsLock As System.Windows.Forms.MenuItem
    Friend WithEvents menu_CellsSpan As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem whose Text is a single hyphen is drawn as a separator line, but it is still a
    ''' MenuItem and still holds a place in its parent's MenuItems index order.
    ''' </summary>
    Friend WithEvents menu_Cells_Sep1 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Handlers that compare sender with one of these fields match by reference. Such a comparison
    ''' only succeeds while the field still points at the instance that was actually placed in a
    ''' menu.
    ''' </summary>
    Friend WithEvents shapeContextDelete As System.Windows.Forms.MenuItem
    Friend WithEvents shapeContextProperties As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Setting Enabled to False greys the item and stops its Click from being raised. This includes
    ''' a Click that would come from a Shortcut key.
    ''' </summary>
    Friend WithEvents menu_Celltypes_Clear As System.Windows.Forms.MenuItem
    Friend WithEvents shapeContextSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents shapeContextLocked As System.Windows.Forms.MenuItem
    Friend WithEvents shapeContextSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents menu_Celltypes_Sep1 As System.Windows.Forms.MenuItem
    Friend WithEvents shapeContextCut As System.Windows.Forms.MenuItem
    Friend WithEvents shapeContextCopy As System.Windows.Forms.MenuItem
    Friend WithEvents shapeContextPaste As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem belongs to one parent menu at a time, and adding it to another menu's MenuItems
    ''' takes it out of the first. An entry shown in both a main menu and a context menu therefore
    ''' needs two instances, such as a separate field or a CloneMenu copy.
    ''' </summary>
    Friend WithEvents menu_Celltypes_Text As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file. Read FileName only
    ''' after that result, because on Cancel it keeps whatever value it held before.
    ''' </summary>
    Friend WithEvents openFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents menu_Celltypes_Slider As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ToolBarButton has no Click event of its own. A click surfaces as its ToolBar's ButtonClick
    ''' event, and a handler compares e.Button with fields like this one to learn which button was
    ''' pressed.
    ''' </summary>
    Friend WithEvents tbnBackColor As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Every image in an ImageList is drawn at the list's single ImageSize, so images added at
    ''' other sizes are scaled to it.
    ''' </summary>
    Friend WithEvents imageList2 As System.Windows.Forms.ImageList
    Friend WithEvents menu_Celltypes_Progress As System.Windows.Forms.MenuItem
    Friend WithEvents tbnFont As System.Windows.Forms.ToolBarButton
    Friend WithEvents imageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' The picture a toolbar button shows is picked by its ImageIndex, which indexes the owning
    ''' ToolBar's ImageList rather than any particular list field. An index of -1 shows no image.
    ''' </summary>
    Friend WithEvents tbnImgSelect As System.Windows.Forms.ToolBarButton
    Friend WithEvents menu_Celltypes_Percent As System.Windows.Forms.MenuItem
    Friend WithEvents imageList3 As System.Windows.Forms.ImageList
    Friend WithEvents tbnForeColor As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' A ToolBar owns its buttons through its Buttons collection. A ToolBarButton that is not in
    ''' that collection is never drawn and never reported by ButtonClick.
    ''' </summary>
    Friend WithEvents tbFormat As System.Windows.Forms.ToolBar
    Friend WithEvents menu_Celltypes_Number As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ToolBarButton with the Separator style still takes a slot in Buttons and shifts the index
    ''' of every button after it. Code that finds buttons by index must count separators too.
    ''' </summary>
    Friend WithEvents tbnSep7 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' With the ToggleButton style, a button's Pushed property tracks its toggled state, so a
    ''' ButtonClick handler can read Pushed to see whether the setting is now on or off.
    ''' </summary>
    Friend WithEvents tbnBold As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' With RadioCheck set to True, a checked MenuItem shows a dot instead of a tick. The check
    ''' still has to be set in code, and sibling items are not unchecked automatically.
    ''' </summary>
    Friend WithEvents menu_Celltypes_Multioption As System.Windows.Forms.MenuItem
    Friend WithEvents tbnItalic As System.Windows.Forms.ToolBarButton
    Friend WithEvents menu_Celltypes_Mask As System.Windows.Forms.MenuItem
    Friend WithEvents tbnUdrLine As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnSep8 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Pushed can also be assigned from code, for example to mirror the current selection. That
    ''' changes how the button is drawn without raising ButtonClick.
    ''' </summary>
    Friend WithEvents tbnLeft As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnCenter As System.Windows.Forms.ToolBarButton
    Friend WithEvents menu_Celltypes_Label As System.Windows.Forms.MenuItem
    Friend WithEvents tbnRight As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnSep9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnSpan As System.Windows.Forms.ToolBarButton
    Friend WithEvents menu_Celltypes_Image As System.Windows.Forms.MenuItem
    Friend WithEvents tbnLock As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnBorder As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' OverwritePrompt is True by default, so picking an existing file asks the user for
    ''' confirmation before ShowDialog returns OK. The dialog only returns a path and writes nothing
    ''' to disk itself.
    ''' </summary>
    Friend WithEvents saveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents menu_Celltypes_Hyperlink As System.Windows.Forms.MenuItem
    Friend WithEvents tbnEdit As System.Windows.Forms.ToolBarButton
    Friend WithEvents menu_Celltypes_General As System.Windows.Forms.MenuItem
    Friend WithEvents SpreadWrapper1_Sheet1 As FarPoint.SpreadWrapper.SheetViewWrapper
    Friend WithEvents tbnCellOption As System.Windows.Forms.ToolBarButton
    Friend WithEvents menu_Celltypes_Datetime As System.Windows.Forms.MenuItem
    Friend WithEvents tbnCellPercent As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' A StatusBarPanel is drawn only while its StatusBar has ShowPanels set to True. With
    ''' ShowPanels False, the bar shows its own Text and no panels at all.
    ''' </summary>
    Friend WithEvents sbpSelect As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tbnCellSlider As System.Windows.Forms.ToolBarButton
    Friend WithEvents menu_Celltypes_Currency As System.Windows.Forms.MenuItem
    Friend WithEvents tbnCellProg As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' A panel whose AutoSize is Spring takes whatever width the other panels leave over, so its
    ''' width changes whenever the bar is resized.
    ''' </summary>
    Friend WithEvents sbpRange As System.Windows.Forms.StatusBarPanel
    Friend WithEvents statusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents menu_Celltypes_Combobox As System.Windows.Forms.MenuItem
    Friend WithEvents sbpDesc As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tbnCellLabel As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnCellNumber As System.Windows.Forms.ToolBarButton
    Friend WithEvents menu_Celltypes_Checkbox As System.Windows.Forms.MenuItem
    Friend WithEvents tbnCellMask As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnCellImage As System.Windows.Forms.ToolBarButton
    Friend WithEvents menu_Celltypes_Button As System.Windows.Forms.MenuItem
    Friend WithEvents tbnCellGeneral As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Docking inside a Panel is resolved in z-order. The order in which children are added, or
    ''' brought to front or sent to back, decides which docked child claims an edge first.
    ''' </summary>
    Friend WithEvents pnlProperty As System.Windows.Forms.Panel
    ''' <summary>
    ''' A PropertyGrid edits the object in SelectedObject through its type descriptors. With several
    ''' objects in SelectedObjects, it lists only the properties they share and writes an edit to
    ''' every one of them.
    ''' </summary>
    Friend WithEvents propGrid As System.Windows.Forms.PropertyGrid
    ''' <summary>
    ''' If this item holds child items, its Popup event is raised just before they are shown. That
    ''' is the point where their Enabled or Checked states can be brought up to date.
    ''' </summary>
    Friend WithEvents menu_Celltypes As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' SelectedIndexChanged fires for changes made in code as well as by the user, and
    ''' SelectedIndex is -1 when nothing is selected. A handler has to allow for both cases.
    ''' </summary>
    Friend WithEvents cboSelect As System.Windows.Forms.ComboBox
    Friend WithEvents tbCellType As System.Windows.Forms.ToolBar
    Friend WithEvents tbnCellButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuFormat_Cells As System.Windows.Forms.MenuItem
    Friend WithEvents tbnCellCheck As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnCellCombo As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnCellCurrency As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuFormat_SheetActivate As System.Windows.Forms.MenuItem
    Friend WithEvents tbnCellDateTime As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnCellText As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnCellHypLink As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuFormat_Sheet_Sep2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MainMenu appears on the form only after it is assigned to the form's Menu property. Its
    ''' top-level MenuItems become the entries of the menu bar.
    ''' </summary>
    Friend WithEvents mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents tbGeneral As System.Windows.Forms.ToolBar
    Friend WithEvents tbnReset As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuFormat_Sheet_Sep3 As System.Windows.Forms.MenuItem
    Friend WithEvents tbnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnApply As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuFormat_SheetAdd As System.Windows.Forms.MenuItem
    Friend WithEvents tbnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnPrintPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuFormat_SheetDelete As System.Windows.Forms.MenuItem
    Friend WithEvents tbnSep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnCut As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuFormat_SheetSkinDesigner As System.Windows.Forms.MenuItem
    Friend WithEvents tbnPaste As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnSep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnSortAsc As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuFormat_SheetPrintOptions As System.Windows.Forms.MenuItem
    Friend WithEvents tbnSortDec As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnSep5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnDataBind As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuFormat_SheetRename As System.Windows.Forms.MenuItem
    Friend WithEvents tbnSep6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnSkin As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlFormulaBar As System.Windows.Forms.Panel
    Friend WithEvents menuFormat_Sheet_Sep1 As System.Windows.Forms.MenuItem
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    ''' <summary>
    ''' TextChanged is raised for text assigned by code as well as for typing. A handler that pushes
    ''' the text elsewhere also runs each time code sets Text, for example when the displayed cell
    ''' changes.
    ''' </summary>
    Friend WithEvents txtEdit As System.Windows.Forms.TextBox
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents menuFormat_Sheet As System.Windows.Forms.MenuItem
    Friend WithEvents lblCap As System.Windows.Forms.Label
    Friend WithEvents tbFormula As System.Windows.Forms.ToolBar
    Friend WithEvents pnlCellPos As System.Windows.Forms.Panel
    Friend WithEvents menuFormat_SheetSettings As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Label treats an ampersand in its Text as an access-key prefix and hides it unless
    ''' UseMnemonic is False. Text shown from data that may contain one can therefore display
    ''' differently from its value.
    ''' </summary>
    Friend WithEvents lblCellPos As System.Windows.Forms.Label
    Friend WithEvents tbnSet As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnCancel As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuFormat_ColumnsHeaders As System.Windows.Forms.MenuItem
    Friend WithEvents imageList4 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A Splitter resizes the control docked immediately before it, in z-order, on the same edge.
    ''' It only works while that control sits right next to it in the Controls order.
    ''' </summary>
    Friend WithEvents splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents menuFormat_Columns_Sep2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Top-level items are laid out in their MenuItems order. Assigning an item's Index property
    ''' moves it and renumbers the items after it.
    ''' </summary>
    Friend WithEvents menuFile As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Open As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_ColumnsUnHideSpecific As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Save As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_ColumnsUnHideAllHidden As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_SaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_SelectAllData As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_SelectAllSheet As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_ColumnsUnHideSelection As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_Sep1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_PasteAsLink As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_PasteFormulas As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_ColumnsUnHide As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_SelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_SelectAllCells As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_Clear As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_ColumnsHide As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Sep4 As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_PrintPreview As System.Windows.Forms.MenuItem
    Friend WithEvents menuView As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_ColumnsAutoFit As System.Windows.Forms.MenuItem
    Friend WithEvents menuView_Toolbars As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Setting a toolbar's Visible to False also removes it from docking layout, so the controls
    ''' docked beside it grow into its space. Making it visible again shrinks them back.
    ''' </summary>
    Friend WithEvents menuView_ToolbarsGeneral As System.Windows.Forms.MenuItem
    Friend WithEvents menuView_ToolbarsFormatting As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_ColumnsWidth As System.Windows.Forms.MenuItem
    Friend WithEvents menuView_ToolbarsCelltypes As System.Windows.Forms.MenuItem
    Friend WithEvents menuView_FormulaBar As System.Windows.Forms.MenuItem
    Friend WithEvents menuView_StatusBar As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_Columns_Sep1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuView_Sep1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuView_Zoom As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_PrefApplySplits As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_ColumnsDelete As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Pref As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Print As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Reset As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_ColumnsInsert As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Sep1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_Columns As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_UnfrozenFrame As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_FrozenFrame As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Sep3 As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Preview As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_RowsHeaders As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Sep2 As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_PasteAll As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_Paste As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_Rows_Sep2 As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_PasteData As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_PasteFormatting As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Closing a form with Close raises FormClosing first. A handler there that sets e.Cancel to
    ''' True keeps the form open.
    ''' </summary>
    Friend WithEvents menuFile_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_RowsUnHideSpecific As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Sep5 As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_Copy As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit_Cut As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_RowsUnHideAllHidden As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Apply As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_ApplyAll As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_RowsUnHideSelection As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Color holds the chosen color after ShowDialog returns OK, and on Cancel it keeps its earlier
    ''' value. The same dialog instance therefore starts from the last confirmed pick each time it
    ''' is reused.
    ''' </summary>
    Friend WithEvents colorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents menuFile_ApplyData As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_ApplyExit As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_RowsUnHide As System.Windows.Forms.MenuItem
    Friend WithEvents menuFile_Revert As System.Windows.Forms.MenuItem
    Friend WithEvents menuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents menuHelp_About As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_RowsHide As System.Windows.Forms.MenuItem
    Friend WithEvents menuHelp_GetHelp As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Context items appear only once they are added to a ContextMenu that is shown. A ContextMenu
    ''' is shown either when it is assigned to a control's ContextMenu property and the user
    ''' right-clicks, or through an explicit Show call with a control and a point.
    ''' </summary>
    Friend WithEvents menuContext_Celltypes As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Button As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_RowsAutoFit As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Checkbox As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Combobox As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Currency As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_DateTime As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_RowsHeight As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Text As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Hyperlink As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Label As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_Rows_Sep1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Mask As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Number As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Percent As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_RowsDelete As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_MultiOption As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Progress As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Slider As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_RowsInsert As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Image As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_General As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Sep1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_Rows As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Cut As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Copy As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Paste As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_Sort As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_PasteAll As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_Sep1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_PasteData As System.Windows.Forms.MenuItem
    Friend WithEvents menuFormat_SpreadOptions As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Pressing Enter in a single-line TextBox adds no line break and commits nothing by itself.
    ''' Any commit on Enter or cancel on Escape has to come from a KeyDown or KeyPress handler, and
    ''' the form's AcceptButton or CancelButton, if one is set, receives those keys first.
    ''' </summary>
    Friend WithEvents RenameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents menuFile_PrintWithSetup As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_PasteFormatting As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Sep10 As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_ClearCellType As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_UnHideSpecific As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_UnHideAllHidden As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_PasteFormulas As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_UnHideSelection As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_UnHide As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Hide As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_PasteAsLink As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_RowHeight As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_ColumnWidth As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Headers As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Sep2 As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Delete As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Insert As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A PrintPreviewDialog renders the PrintDocument held in its Document property. It builds the
    ''' pages it shows by running that document's PrintPage handlers, so those handlers run for
    ''' previews as well as for real printing.
    ''' </summary>
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents tbnGeneral_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuContext_Clear As System.Windows.Forms.MenuItem
    Friend WithEvents tbnCellClear As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuContext_SelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents tbnSep10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuContext_Borders As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Lock As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_SelectAllSheet As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Span As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_Sep3 As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_SelectAllData As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_SelectAllCells As System.Windows.Forms.MenuItem
    Friend WithEvents menuContext_AutoFit As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' As a Const, the value 100 is fixed at compile time and substituted wherever it is used. It
    ''' cannot be changed at run time.
    ''' </summary>
    Private Const maxItems As Integer = 100
    ''' <summary>
    ''' This starts at 0.0 until assigned.
    ''' </summary>
    Private tabStripRatio As Double
    ''' <summary>
    ''' A Boolean field starts as False, so until code assigns it this reads as False.
    ''' </summary>
    Private prevPreview As Boolean
    ''' <summary>
    ''' This is typed as Object, so its members are reachable only through a cast or late binding.
    ''' It is Nothing until assigned.
    ''' </summary>
    Private designer As Object
    ''' <summary>
    ''' VB names are case-insensitive. In expression code inside this class, an unqualified Control
    ''' therefore binds to this field, so shared members of the Windows Forms Control type need the
    ''' qualified name. The field is typed as Object and is Nothing until assigned.
    ''' </summary>
    Private control As Object
    ''' <summary>
    ''' This array reference is Nothing until an array is assigned to it. It is not an empty array,
    ''' so reading Length or looping over it before then throws.
    ''' </summary>
    Private spreadPreview As FpSpread()
    ''' <summary>
    ''' This ImageList is a separate field from imageList1 through imageList4. It is not declared
    ''' WithEvents, so no Handles clause can bind to its events.
    ''' </summary>
    Private tbImages As System.Windows.Forms.ImageList
    ''' <summary>
    ''' These four counters start at 0 until assigned.
    ''' </summary>
    Private colPaneCount As Integer
    Private rowPaneCount As Integer
    Private sheetCount As Integer
    ''' <summary>
    ''' Visual Basic checks Integer arithmetic for overflow by default. Incrementing a counter past
    ''' Integer.MaxValue, which is 2147483647, throws OverflowException instead of wrapping to a
    ''' negative value.
    ''' </summary>
    Private styleCount As Integer
    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string, so calling a member on it before
    ''' it is assigned throws a NullReferenceException.
    ''' </summary>
    Private glbFileName As String
    ''' <summary>
    ''' This is not declared WithEvents and is Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
End Class
