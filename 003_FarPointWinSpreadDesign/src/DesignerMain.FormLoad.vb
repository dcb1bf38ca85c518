' Sets up the spread designer window and keeps its toolbars, menus and status bar in step with the
' spread's selection and the clipboard. On load the form localizes its captions from one resource
' set held in common.rm, which later prompts also read. It then restores window geometry and view
' toggles from saved settings, selects the first cell when the active sheet has rows and columns,
' and starts listening for clipboard changes. The selection handlers build a one-cell or whole-row
' range when the spread supplies none, check Ctrl/Shift extensions against what the property grid
' already shows, and ask before acting on a large selection.
Imports FarPoint.Win.Spread.Model
Imports System.Resources

Partial Public Class DesignerMain
    Inherits Form
    Implements IApplyEvents
#Region "EVENT PROCEDURES"
#Region "Form Procedures"
    ''' <summary>
    ''' Runs once when the form is first shown. The steps are ordered: resources are loaded before
    ''' any caption is read, saved settings are read before panels are shown or hidden, and the
    ''' first cell is selected before the menus are set up. The clipboard listener is attached last,
    ''' because it needs the form's window handle.
    ''' </summary>
    Private Sub DesignerMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'set up toolbars rm.GetString is the property that sets the localized text
        'get tab ratio here
        If Not (control Is Nothing) Then
            ' The tab strip ratio comes from the spread control handed to the designer when there
            ' is one. For example, a control with ratio 0.3 keeps 0.3, while no control gives 0.5.
            tabStripRatio = DirectCast(control, FpSpread).TabStripRatio
        Else
            tabStripRatio = 0.5 'default ratio when no control was passed
        End If
        ' The shared resource set is cleared first, so a failed load below leaves it as Nothing
        ' rather than holding a set from an earlier designer instance.
        common.rm = Nothing
        Dim rm As ResourceManager
        ' The current UI culture name, for example "de-DE", picks the resource set that is loaded
        ' below.
        Dim uiculture As String = System.Threading.Thread.CurrentThread.CurrentUICulture.Name
        rm = Nothing
        ' The resource base name is looked up in this form's own assembly, so localized satellite
        ' resources must sit alongside that assembly.
        rm = New ResourceManager("FarPoint.Win.Spread.Design.SpreadWinDesigner", Me.GetType.Assembly)

        If rm Is Nothing Then
            MessageBox.Show("Unable to load resources.", "Resource load failure")
            Return
        End If
        ' Strings are taken from the resource set for the current UI culture, falling back
        ' through parent cultures to the invariant set. Every GetString in this form reads from
        ' this one set, and so do the selection prompts and error messages in the other
        ' handlers. A key missing from the set yields Nothing.
        common.rm = rm.GetResourceSet(New System.Globalization.CultureInfo(uiculture), True, True)
        Me.Text = common.rm.GetString("DesignerMain")

        ' Toolbar buttons get their localized text as ToolTipText and menu items get it as Text.
        ' Each key matches the control's own name, so renaming a control also means renaming its
        ' resource key.
        tbnBackColor.ToolTipText = common.rm.GetString("tbnBackColor")
        tbnFont.ToolTipText = common.rm.GetString("tbnFont")
        tbnImgSelect.ToolTipText = common.rm.GetString("tbnImgSelect")
        menuEdit_SelectAllData.Text = common.rm.GetString("menuEdit_SelectAllData")
        tbnForeColor.ToolTipText = common.rm.GetString("tbnForeColor")
        menuEdit_SelectAllSheet.Text = common.rm.GetString("menuEdit_SelectAllSheet")
        menuEdit_PasteAsLink.Text = common.rm.GetString("menuEdit_PasteAsLink")
        menuEdit_PasteFormulas.Text = common.rm.GetString("menuEdit_PasteFormulas")
        tbnBold.ToolTipText = common.rm.GetString("tbnBold")
        tbnItalic.ToolTipText = common.rm.GetString("tbnItalic")
        tbnUdrLine.ToolTipText = common.rm.GetString("tbnUdrLine")
        tbnLeft.ToolTipText = common.rm.GetString("tbnLeft")
        tbnCenter.ToolTipText = common.rm.GetString("tbnCenter")
        tbnRight.ToolTipText = common.rm.GetString("tbnRight")
        tbnSpan.ToolTipText = common.rm.GetString("tbnSpan")
        tbnLock.ToolTipText = common.rm.GetString("tbnLock")
        tbnBorder.ToolTipText = common.rm.GetString("tbnBorder")
        menuEdit_SelectAll.Text = common.rm.GetString("menuEdit_SelectAll")
        menuEdit_SelectAllCells.Text = common.rm.GetString("menuEdit_SelectAllCells")
        menuEdit_Clear.Text = common.rm.GetString("menuEdit_Clear")
        menuFormat_SheetDelete.Text = common.rm.GetString("menuFormat_SheetDelete")
        menuFormat_SheetAdd.Text = common.rm.GetString("menuFormat_SheetAdd")
        menuFile_PrintPreview.Text = common.rm.GetString("menuFile_PrintPreview")

        menuView.Text = common.rm.GetString("menuView")
        menuView_Toolbars.Text = common.rm.GetString("menuView_Toolbars")
        menuView_ToolbarsGeneral.Text = common.rm.GetString("menuView_ToolbarsGeneral")
        menuView_ToolbarsFormatting.Text = common.rm.GetString("menuView_ToolbarsFormatting")
        menuView_ToolbarsCelltypes.Text = common.rm.GetString("menuView_ToolbarsCelltypes")
        menuView_FormulaBar.Text = common.rm.GetString("menuView_FormulaBar")
        menuView_StatusBar.Text = common.rm.GetString("menuView_StatusBar")
        menuView_Zoom.Text = common.rm.GetString("menuView_Zoom")
        menuFile_PrefApplySplits.Text = common.rm.GetString("menuFile_PrefApplySplits")
        menuFile_Pref.Text = common.rm.GetString("menuFile_Pref")
        menuFile_Print.Text = common.rm.GetString("menuFile_Print")
        menuFile_Reset.Text = common.rm.GetString("menuFile_Reset")
        menuFile_Preview.Text = common.rm.GetString("menuFile_Preview")
        menuEdit_PasteAll.Text = common.rm.GetString("menuEdit_PasteAll")

        ' The main menu's cell-type items read the context menu's keys, so the Format menu and the
        ' right-click menu always show the same cell-type labels.
        menu_Celltypes.Text = common.rm.GetString("menuContext_Celltypes")
        menu_Celltypes_Button.Text = common.rm.GetString("menuContext_Button")
        menu_Celltypes_Button.Text = common.rm.GetString("menuContext_Button")
        menu_Celltypes_Checkbox.Text = common.rm.GetString("menuContext_Checkbox")
        menu_Celltypes_Combobox.Text = common.rm.GetString("menuContext_Combobox")
        menu_Celltypes_Currency.Text = common.rm.GetString("menuContext_Currency")
        menu_Celltypes_Datetime.Text = common.rm.GetString("menuContext_DateTime")
        menu_Celltypes_Text.Text = common.rm.GetString("menuContext_Text")
        menu_Celltypes_Hyperlink.Text = common.rm.GetString("menuContext_Hyperlink")
        menu_Celltypes_Label.Text = common.rm.GetString("menuContext_Label")
        menu_Celltypes_Mask.Text = common.rm.GetString("menuContext_Mask")
        menu_Celltypes_Number.Text = common.rm.GetString("menuContext_Number")
        menu_Celltypes_Percent.Text = common.rm.GetString("menuContext_Percent")
        menu_Celltypes_Multioption.Text = common.rm.GetString("menuContext_MultiOption")
        menu_Celltypes_Progress.Text = common.rm.GetString("menuContext_Progress")
        menu_Celltypes_Slider.Text = common.rm.GetString("menuContext_Slider")
        menu_Celltypes_Image.Text = common.rm.GetString("menuContext_Image")
        menu_Celltypes_General.Text = common.rm.GetString("menuContext_General")
        menu_Celltypes_Clear.Text = common.rm.GetString("menuContext_ClearCellType")

        menu_CellsSpan.Text = common.rm.GetString("menuContext_Span")
        menu_CellsLock.Text = common.rm.GetString("menuContext_Lock")
        menu_CellsBorders.Text = common.rm.GetString("menuContext_Borders")

        menuContext_Celltypes.Text = common.rm.GetString("menuContext_Celltypes")
        menuContext_Button.Text = common.rm.GetString("menuContext_Button")
        menuContext_Checkbox.Text = common.rm.GetString("menuContext_Checkbox")
        menuContext_Combobox.Text = common.rm.GetString("menuContext_Combobox")
        menuContext_Currency.Text = common.rm.GetString("menuContext_Currency")
        menuContext_DateTime.Text = common.rm.GetString("menuContext_DateTime")
        menuContext_Text.Text = common.rm.GetString("menuContext_Text")
        menuContext_Hyperlink.Text = common.rm.GetString("menuContext_Hyperlink")
        menuContext_Label.Text = common.rm.GetString("menuContext_Label")
        menuContext_Mask.Text = common.rm.GetString("menuContext_Mask")
        menuContext_Number.Text = common.rm.GetString("menuContext_Number")
        menuContext_Percent.Text = common.rm.GetString("menuContext_Percent")
        menuContext_MultiOption.Text = common.rm.GetString("menuContext_MultiOption")
        menuContext_Progress.Text = common.rm.GetString("menuContext_Progress")
        menuContext_Slider.Text = common.rm.GetString("menuContext_Slider")
        menuContext_Image.Text = common.rm.GetString("menuContext_Image")
        menuContext_General.Text = common.rm.GetString("menuContext_General")
        menuContext_ClearCellType.Text = common.rm.GetString("menuContext_ClearCellType")
        menuContext_Cut.Text = common.rm.GetString("menuContext_Cut")
        menuContext_Copy.Text = common.rm.GetString("menuContext_Copy")
        menuContext_Paste.Text = common.rm.GetString("menuContext_Paste")
        menuContext_PasteAll.Text = common.rm.GetString("menuContext_PasteAll")
        menuContext_PasteData.Text = common.rm.GetString("menuContext_PasteData")
        menuContext_PasteFormatting.Text = common.rm.GetString("menuContext_PasteFormatting")
        menuContext_PasteFormulas.Text = common.rm.GetString("menuContext_PasteFormulas")
        menuContext_PasteAsLink.Text = common.rm.GetString("menuContext_PasteAsLink")
        menuContext_Insert.Text = common.rm.GetString("menuContext_Insert")
        menuContext_Delete.Text = common.rm.GetString("menuContext_Delete")
        menuContext_Clear.Text = common.rm.GetString("menuContext_Clear")
        menuContext_SelectAll.Text = common.rm.GetString("menuContext_SelectAll")
        menuContext_SelectAllSheet.Text = common.rm.GetString("menuContext_SelectAllSheet")
        menuContext_SelectAllCells.Text = common.rm.GetString("menuContext_SelectAllCells")
        menuContext_SelectAllData.Text = common.rm.GetString("menuContext_SelectAllData")
        menuContext_ColumnWidth.Text = common.rm.GetString("menuContext_ColumnWidth")
        menuContext_RowHeight.Text = common.rm.GetString("menuContext_RowHeight")
        menuContext_Hide.Text = common.rm.GetString("menuContext_Hide")
        menuContext_UnHide.Text = common.rm.GetString("menuContext_UnHide")
        menuContext_UnHideSelection.Text = common.rm.GetString("menuContext_UnHideSelection")
        menuContext_UnHideAllHidden.Text = common.rm.GetString("menuContext_UnHideAllHidden")
        menuContext_UnHideSpecific.Text = common.rm.GetString("menuContext_UnHideSpecific")
        menuContext_Span.Text = common.rm.GetString("menuContext_Span")
        menuContext_Lock.Text = common.rm.GetString("menuContext_Lock")
        menuContext_Borders.Text = common.rm.GetString("menuContext_Borders")

        menuContext_Headers.Text = common.rm.GetString("menuContext_Headers")
        menuContext_AutoFit.Text = common.rm.GetString("menuContext_AutoFit")
        ' The first sheet's tab name is also localized, so a new design starts with a sheet name
        ' in the user's language.
        SpreadWrapper1_Sheet1.SheetName = common.rm.GetString("SpreadWrapper1_Sheet1")
        menuEdit_Paste.Text = common.rm.GetString("menuEdit_Paste")


        menuEdit_PasteData.Text = common.rm.GetString("menuEdit_PasteData")
        menuEdit_PasteFormatting.Text = common.rm.GetString("menuEdit_PasteFormatting")
        menuFile_Exit.Text = common.rm.GetString("menuFile_Exit")
        menuEdit_Copy.Text = common.rm.GetString("menuEdit_Copy")
        menuEdit_Cut.Text = common.rm.GetString("menuEdit_Cut")
        menuEdit.Text = common.rm.GetString("menuEdit")
        tbnCellOption.ToolTipText = common.rm.GetString("tbnCellOption")
        tbnCellPercent.ToolTipText = common.rm.GetString("tbnCellPercent")
        tbnCellSlider.ToolTipText = common.rm.GetString("tbnCellSlider")
        tbnCellProg.ToolTipText = common.rm.GetString("tbnCellProg")
        menuFormat_SheetSettings.Text = common.rm.GetString("menuFormat_SheetSettings")
        statusBar1.Text = common.rm.GetString("statusBar1")
        tbnCellLabel.ToolTipText = common.rm.GetString("tbnCellLabel")
        menuFormat_SpreadOptions.Text = common.rm.GetString("menuFormat_SpreadOptions")
        tbnCellNumber.ToolTipText = common.rm.GetString("tbnCellNumber")
        menuFormat_Sheet.Text = common.rm.GetString("menuFormat_Sheet")
        menuFormat_SheetRename.Text = common.rm.GetString("menuFormat_SheetRename")
        menuFormat_Cells.Text = common.rm.GetString("menuFormat_Cells")
        menuFormat_Rows.Text = common.rm.GetString("menuFormat_Rows")
        menuFormat_RowsInsert.Text = common.rm.GetString("menuFormat_RowsInsert")
        menuFormat_RowsDelete.Text = common.rm.GetString("menuFormat_RowsDelete")
        menuFormat_RowsHeight.Text = common.rm.GetString("menuFormat_RowsHeight")
        menuFormat_RowsAutoFit.Text = common.rm.GetString("menuFormat_RowsAutoFit")
        menuFormat_RowsHide.Text = common.rm.GetString("menuFormat_RowsHide")
        menuFormat_RowsUnHide.Text = common.rm.GetString("menuFormat_RowsUnHide")
        menuFormat_RowsUnHideSelection.Text = common.rm.GetString("menuFormat_RowsUnHideSelection")
        menuFormat_RowsUnHideAllHidden.Text = common.rm.GetString("menuFormat_RowsUnHideAllHidden")
        menuFormat_RowsUnHideSpecific.Text = common.rm.GetString("menuFormat_RowsUnHideSpecific")
        menuFormat_RowsHeaders.Text = common.rm.GetString("menuFormat_RowsHeaders")
        menuFormat_Columns.Text = common.rm.GetString("menuFormat_Columns")
        menuFormat_ColumnsInsert.Text = common.rm.GetString("menuFormat_ColumnsInsert")
        menuFormat_ColumnsDelete.Text = common.rm.GetString("menuFormat_ColumnsDelete")
        menuFormat_ColumnsWidth.Text = common.rm.GetString("menuFormat_ColumnsWidth")
        menuFormat_ColumnsAutoFit.Text = common.rm.GetString("menuFormat_ColumnsAutoFit")
        menuFormat_ColumnsHide.Text = common.rm.GetString("menuFormat_ColumnsHide")
        menuFormat_ColumnsUnHide.Text = common.rm.GetString("menuFormat_ColumnsUnHide")
        menuFormat_ColumnsUnHideSelection.Text = common.rm.GetString("menuFormat_ColumnsUnHideSelection")
        menuFormat_ColumnsUnHideAllHidden.Text = common.rm.GetString("menuFormat_ColumnsUnHideAllHidden")
        menuFormat_ColumnsUnHideSpecific.Text = common.rm.GetString("menuFormat_ColumnsUnHideSpecific")
        menuFormat_ColumnsHeaders.Text = common.rm.GetString("menuFormat_ColumnsHeaders")
        menuFormat_FrozenFrame.Text = common.rm.GetString("menuFormat_FrozenFrame")
        menuFormat_UnfrozenFrame.Text = common.rm.GetString("menuFormat_UnfrozenFrame")
        menuFormat_SheetPrintOptions.Text = common.rm.GetString("menuFormat_SheetPrintOptions")
        menuFormat_SheetSkinDesigner.Text = common.rm.GetString("menuFormat_SheetSkinDesigner")
        tbnCellMask.ToolTipText = common.rm.GetString("tbnCellMask")
        tbnCellImage.ToolTipText = common.rm.GetString("tbnCellImage")
        tbnCellGeneral.ToolTipText = common.rm.GetString("tbnCellGeneral")
        propGrid.Text = common.rm.GetString("propGrid")
        menuFormat.Text = common.rm.GetString("menuFormat")
        menuFormat_SheetActivate.Text = common.rm.GetString("menuFormat_SheetActivate")
        menuFormat_Sort.Text = common.rm.GetString("menuFormat_Sort")
        tbnCellButton.ToolTipText = common.rm.GetString("tbnCellButton")
        tbnCellCheck.ToolTipText = common.rm.GetString("tbnCellCheck")
        tbnCellCombo.ToolTipText = common.rm.GetString("tbnCellCombo")
        tbnCellCurrency.ToolTipText = common.rm.GetString("tbnCellCurrency")
        tbnCellDateTime.ToolTipText = common.rm.GetString("tbnCellDateTime")
        tbnCellText.ToolTipText = common.rm.GetString("tbnCellText")
        tbnCellHypLink.ToolTipText = common.rm.GetString("tbnCellHypLink")
        tbnCellClear.ToolTipText = common.rm.GetString("tbnCellClear")

        menuFile.Text = common.rm.GetString("menuFile")
        menuFile_Open.Text = common.rm.GetString("menuFile_Open")
        menuFile_Save.Text = common.rm.GetString("menuFile_Save")
        menuFile_SaveAs.Text = common.rm.GetString("menuFile_SaveAs")
        menuFile_Apply.Text = common.rm.GetString("menuFile_Apply")
        menuFile_ApplyAll.Text = common.rm.GetString("menuFile_ApplyAll")
        menuFile_ApplyData.Text = common.rm.GetString("menuFile_ApplyData")
        menuFile_ApplyExit.Text = common.rm.GetString("menuFile_ApplyExit")
        menuFile_Revert.Text = common.rm.GetString("menuFile_Revert")
        menuFile_PrintWithSetup.Text = common.rm.GetString("menuFile_PrintWithSetup")
        menuHelp.Text = common.rm.GetString("menuHelp")
        menuHelp_About.Text = common.rm.GetString("menuHelp_About")
        menuHelp_GetHelp.Text = common.rm.GetString("menuHelp_GetHelp")
        tbnReset.ToolTipText = common.rm.GetString("tbnReset")
        tbnOpen.ToolTipText = common.rm.GetString("tbnOpen")
        tbnSave.ToolTipText = common.rm.GetString("tbnSave")
        tbnApply.ToolTipText = common.rm.GetString("tbnApply")
        tbnPreview.ToolTipText = common.rm.GetString("tbnPreview")
        tbnPrint.ToolTipText = common.rm.GetString("tbnPrint")
        tbnPrintPreview.ToolTipText = common.rm.GetString("tbnPrintPreview")
        tbnCut.ToolTipText = common.rm.GetString("tbnCut")
        tbnCopy.ToolTipText = common.rm.GetString("tbnCopy")
        tbnPaste.ToolTipText = common.rm.GetString("tbnPaste")
        tbnSortAsc.ToolTipText = common.rm.GetString("tbnSortAsc")
        tbnSortDec.ToolTipText = common.rm.GetString("tbnSortDec")
        tbnDataBind.ToolTipText = common.rm.GetString("tbnDataBind")
        tbnSkin.ToolTipText = common.rm.GetString("tbnSkin")
        txtEdit.Text = common.rm.GetString("txtEdit")
        tbnSet.ToolTipText = common.rm.GetString("tbnSet")
        tbnCancel.ToolTipText = common.rm.GetString("tbnCancel")
        tbnEdit.ToolTipText = common.rm.GetString("tbnEdit")
        PGContextReset.Text = common.rm.GetString("PGContextReset")

        'set up  selectionpanel
        cboSelect.Items.Clear()
        ' The order of these items matters. Index 0 is the spread, 1 is the sheet and 2 is the
        ' selected item, and the code below selects index 0 whenever there is no cell to show.
        cboSelect.Items.AddRange(New Object() {common.rm.GetString("SelectedItem_Spread"), common.rm.GetString("SelectedItem_Sheet"), common.rm.GetString("SelectedItem_SelectedItem")})
        cboSelect.SelectedIndex = 0

        ' Set and Cancel start disabled because nothing is being edited when the form opens.
        tbnSet.Enabled = False
        tbnCancel.Enabled = False
        'let default split disabled
        menuFormat_UnfrozenFrame.Enabled = False
        ' The property grid gets its own context menu, which holds the reset entry captioned
        ' above.
        propGrid.ContextMenu = PropGridContextMenu

        ' load saved location and height of the form
        ResetSpreadToInitialSettings(True)

        ' GetSetting reads the Startup section of the designer's saved user settings. When a key
        ' is missing, the form falls back to a 640 by 480 window at the top left corner.
        Me.Top = GetSetting("FarPoint.Win.Spread.Design", "Startup", "Top", 0)
        Me.Left = GetSetting("FarPoint.Win.Spread.Design", "Startup", "Left", 0)
        Me.Height = GetSetting("FarPoint.Win.Spread.Design", "Startup", "Height", 480)
        Me.Width = GetSetting("FarPoint.Win.Spread.Design", "Startup", "Width", 640)

        ' make sure window cannot appear off the screen top left
        If Me.Top < 0 Then
            Me.Top = 0
        End If
        If Me.Left < 0 Then
            Me.Left = 0
        End If
        ' A saved size of zero or less is replaced with the same defaults used when no setting
        ' exists. A minimised or corrupt value therefore cannot leave the window invisible.
        If Me.Height <= 0 Then
            Me.Height = 480
        End If
        If Me.Width <= 0 Then
            Me.Width = 640
        End If


        'set up default status of toolbar or menu
        'set up the layout of the panel
        Me.splitter1.SplitPosition = GetSetting("FarPoint.Win.Spread.Design", "Startup", "PropGridWidth", 180)
        ' The flags are stored as the strings "True" or "False" and converted with CBool. By
        ' default split bars are not applied, and all three toolbars, the formula bar and the
        ' status bar are shown.
        Me.menuFile_PrefApplySplits.Checked = CBool(GetSetting("FarPoint.Win.Spread.Design", "Startup", "ApplySplitBars", "False"))
        Me.menuView_ToolbarsGeneral.Checked = CBool(GetSetting("FarPoint.Win.Spread.Design", "Startup", "ToolbarGeneral", "True"))
        Me.menuView_ToolbarsFormatting.Checked = CBool(GetSetting("FarPoint.Win.Spread.Design", "Startup", "ToolbarFormatting", "True"))
        Me.menuView_ToolbarsCelltypes.Checked = CBool(GetSetting("FarPoint.Win.Spread.Design", "Startup", "ToolbarCelltypes", "True"))
        Me.menuView_FormulaBar.Checked = CBool(GetSetting("FarPoint.Win.Spread.Design", "Startup", "FormulaBar", "True"))
        Me.menuView_StatusBar.Checked = CBool(GetSetting("FarPoint.Win.Spread.Design", "Startup", "StatusBar", "True"))
        ' Each panel's visibility is copied from its menu check mark, so the View menu and the
        ' layout start out in agreement.
        Me.tbGeneral.Visible = menuView_ToolbarsGeneral.Checked
        Me.tbFormat.Visible = menuView_ToolbarsFormatting.Checked
        Me.tbCellType.Visible = menuView_ToolbarsCelltypes.Checked
        Me.pnlFormulaBar.Visible = menuView_FormulaBar.Checked
        Me.statusBar1.Visible = menuView_StatusBar.Checked

        'set default selected cell to first cell
        If DirectCast(Me.SpreadWrapper1, FpSpread).Sheets.Count > 0 Then
            ' Only when a sheet exists does the active cell move to row 0, column 0.
            DirectCast(Me.SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumnIndex = 0
            DirectCast(Me.SpreadWrapper1, FpSpread).ActiveSheet.ActiveRowIndex = 0
        End If


        'set focus order for controls in the layout manager
        Me.SpreadWrapper1.TabIndex = 0
        ' The spread gets tab index 0 and is focused, so keyboard input goes to the grid as soon
        ' as the form opens.
        Me.SpreadWrapperParent.TabIndex = 0
        Me.SpreadWrapper1.TabStop = True
        Me.SpreadWrapper1.Focus()

        ' With no active sheet, or a sheet that has zero rows or zero columns, there is no cell to
        ' select. The status bar shows "Spread" and the selector shows the spread itself. These
        ' status strings are literals and are not localized.
        If DirectCast(Me.SpreadWrapper1, FpSpread).ActiveSheet Is Nothing Then
            sbpSelect.Text = "Spread"
            cboSelect.SelectedIndex = 0
        Else
            If DirectCast(Me.SpreadWrapper1, FpSpread).ActiveSheet.RowCount = 0 Or DirectCast(Me.SpreadWrapper1, FpSpread).ActiveSheet.ColumnCount = 0 Then
                sbpSelect.Text = "Spread"
                cboSelect.SelectedIndex = 0
            Else
                ' Here the designer selects the first cell. SelectionChangedUpdate takes its
                ' arguments as row, row count, column, column count, so (0,1,0,1) is a 1 by 1
                ' range at cell A1. AddSelection then makes the sheet's own highlighted selection
                ' match what the property grid and status bar show.
                Me.ChangeSelectedCell(0, 0)

                sbpSelect.Text = "Cells"
                SelectionChangedUpdate(0, 1, 0, 1)
                SetStatusBarSelection(New FarPoint.Win.Spread.Model.CellRange(0, 0, 1, 1), True)
                SetCellPosition()

                DirectCast(Me.SpreadWrapper1, FpSpread).ActiveSheet.AddSelection(0, 0, 1, 1)
            End If
        End If

        ' Set up menus
        SetupMenus()
        ' Menus are set up only after the initial selection exists, so their state reflects that
        ' selection.
        SetupContextMenu(False, False)
        ' The print-with-setup menu item is always hidden here.
        Me.menuFile_PrintWithSetup.Visible = False
        ' Cut and copy depend only on whether there is an active sheet. Paste is decided by the
        ' clipboard contents just below.
        If DirectCast(Me.SpreadWrapper1, FpSpread).ActiveSheet Is Nothing Then
            tbnCut.Enabled = False
            tbnCopy.Enabled = False
        Else
            tbnCut.Enabled = True
            tbnCopy.Enabled = True
        End If
        ' The handler is called directly once so that Paste starts in the right state before any
        ' clipboard change arrives. The listener is then created and bound to this form's window
        ' handle. Because clipboardChange is a WithEvents field, assigning the new instance
        ' connects it to the handler below.
        clipboardChange_ClipboardChanged(Me, EventArgs.Empty)
        Me.clipboardChange = New ClipboardChangeNotifier()
        Me.clipboardChange.AssignHandle(Me.Handle)
        Me.clipboardChange.Install()

        ' The designer's result starts as Cancel and stays that way unless another action changes
        ' it.
        Me.myDialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

#End Region

    ''' <summary>
    ''' Recomputes whether Paste is allowed each time the clipboard changes. DoEvents lets pending
    ''' window messages finish first, so the clipboard can be read.
    ''' </summary>
    Private Sub clipboardChange_ClipboardChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clipboardChange.ClipboardChanged
        Application.DoEvents()
        Dim data As System.Windows.Forms.IDataObject = Clipboard.GetDataObject()
        ' Default value to false
        tbnPaste.Enabled = False
        ' Paste is disabled first and turned back on only when a matching format is found. An
        ' empty clipboard, or one with none of the formats, leaves both the button and the menu
        ' item disabled.
        Me.menuEdit_Paste.Enabled = False
        If Not (data Is Nothing) Then
            ' Iterate through all the formats
            Dim format As String
            ' Paste is enabled when the data offers plain text, a .NET string or the spread's own
            ' cell range format. The loop stops at the first match.
            For Each format In data.GetFormats()
                If format = "Text" Or format = "System.String" Or format = "FarPoint.Win.Spread.CellInfoRange" Then
                    tbnPaste.Enabled = True
                    Me.menuEdit_Paste.Enabled = True
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the selection is small enough to act on without asking, or when the user
    ''' agrees to go on. CellCount is the row count times the column count. Math.Abs is used because
    ''' whole-row or whole-column ranges carry a count of -1, so a 1 by -1 row gives -1 and passes
    ''' without a prompt. For example, 20 rows by 10 columns gives 200, which is over 100, so the
    ''' user is prompted.
    ''' </summary>
    Private Function VerifyLargeSelection(ByVal CellCount As Double) As Boolean
        Dim bReturn As Boolean = True
        If Math.Abs(CellCount) > 100 Then
            ' The prompt text is built from two resource pieces around maxItems. The second
            ' button, No, is the default, so pressing Enter cancels the large selection.
            If MessageBox.Show(common.rm.GetString("LargeSelectionPrompt1") & maxItems.ToString & common.rm.GetString("LargeSelectionPrompt2"), common.rm.GetString("LargeSelectionTitle"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                bReturn = False
            End If
        End If
        Return bReturn
    End Function
#Region "Spread Events"

    ''' <summary>
    ''' Runs before the selection changes. When the user extends the selection with Ctrl or Shift,
    ''' it can cancel the change if the new range is a different kind from the object shown in the
    ''' property grid.
    ''' </summary>
    Private Sub SpreadWrapper1_SelectionChanging(ByVal sender As Object, ByVal e As SelectionChangingEventArgs) Handles SpreadWrapper1.SelectionChanging
        ' When the event has no range, one is built from the current row and column. In row mode
        ' the column and column count are -1, which marks the whole row.
        Dim cells As CellRange = e.Range
        If cells Is Nothing Then
            If (DirectCast(SpreadWrapper1, FpSpread).ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode) Then
                'row mode selection
                cells = New CellRange(e.CurrentRow, -1, 1, -1)
            Else
                cells = New CellRange(e.CurrentRow, e.CurrentColumn, 1, 1)
            End If
        End If


        ' Ranges that cover whole rows or whole columns only update the status bar. No type check
        ' is made on them.
        If cells.ColumnCount = -1 Or cells.RowCount = -1 Then
            SetStatusBarSelection(cells, True)
            Return
        End If
        ' The check below runs only when exactly Ctrl or exactly Shift is held. With no modifier,
        ' or with both keys held, the new selection replaces the old one, so nothing needs to
        ' match.
        If ModifierKeys <> Keys.Control And ModifierKeys <> Keys.Shift Then
            SetStatusBarSelection(cells, True)
            Return
        End If
        ' With nothing shown in the property grid there is nothing to compare against, so the
        ' change goes ahead without a status update.
        If propGrid.SelectedObjects Is Nothing Then
            Return
        End If

        If cells.RowCount <> -1 And cells.ColumnCount <> -1 Then
            ' A plain cell range may only extend a selection whose first grid object is a Cell.
            ' Otherwise an error is shown and the change is cancelled.
            If Not (TypeOf (DirectCast(propGrid.SelectedObjects(0), Object)) Is Cell) Then
                MessageBox.Show(common.rm.GetString("CommonSelectionError"), common.rm.GetString("DesignerErrorTitle"))
                e.Cancel = True
            End If

        ElseIf cells.RowCount = -1 And cells.Row = -1 Then
            ' A range with Row and RowCount both -1 spans whole columns. It is accepted only when
            ' the grid is already showing a Column.
            If Not (TypeOf (DirectCast(propGrid.SelectedObjects(0), Object)) Is Column) Then
                MessageBox.Show(common.rm.GetString("CommonSelectionError"), common.rm.GetString("DesignerErrorTitle"))
                e.Cancel = True
            End If
        ElseIf cells.ColumnCount = -1 And cells.Column = -1 Then
            ' A range with Column and ColumnCount both -1 spans whole rows. It is accepted only
            ' when the grid is already showing a Row.
            If Not (TypeOf (DirectCast(propGrid.SelectedObjects(0), Object)) Is Row) Then
                MessageBox.Show(common.rm.GetString("CommonSelectionError"), common.rm.GetString("DesignerErrorTitle"))
                e.Cancel = True
            End If
        End If
        ' Shows the extent as rows by columns. For example, a 3 row by 2 column range shows "3R x
        ' 2C".
        lblCellPos.Text = cells.RowCount.ToString & "R x " & cells.ColumnCount.ToString & "C"
        SetStatusBarSelection(cells, True)
    End Sub

    ''' <summary>
    ''' Runs after the selection has changed and updates the property grid, status bar and cell
    ''' position for the new range. A fallback range is built from the sheet's active cell rather
    ''' than from the event's current cell.
    ''' </summary>
    Private Sub SpreadWrapper1_SelectionChanged(ByVal sender As Object, ByVal e As SelectionChangedEventArgs) Handles SpreadWrapper1.SelectionChanged
        Dim large As Boolean = True
        Dim SelectionCells As CellRange = e.Range
        If SelectionCells Is Nothing Then
            If (DirectCast(SpreadWrapper1, FpSpread).ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode) Then
                'row mode selection
                SelectionCells = New CellRange(DirectCast(Me.SpreadWrapper1, FpSpread).ActiveSheet.ActiveRowIndex, -1, 1, -1)
            Else
                SelectionCells = New CellRange(DirectCast(Me.SpreadWrapper1, FpSpread).ActiveSheet.ActiveRowIndex, DirectCast(Me.SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumnIndex, 1, 1)
            End If

        End If

        'check large selection
        If VerifyLargeSelection(SelectionCells.RowCount * SelectionCells.ColumnCount) = large Then
            Me.Cursor = Cursors.WaitCursor
            SetCellPosition()
            SetStatusBarSelection(SelectionCells, True)
            SelectionChangedUpdate(SelectionCells.Row, SelectionCells.RowCount, SelectionCells.Column, SelectionCells.ColumnCount)
            Me.Cursor = Cursors.Default
        Else
            ' If the user declines, the sheet's selection is cleared and the status bar falls back
            ' to the single active cell. The property grid keeps what it already showed.
            DirectCast(SpreadWrapper1, FpSpread).ActiveSheet.ClearSelection()
            SetStatusBarSelection(New FarPoint.Win.Spread.Model.CellRange(DirectCast(Me.SpreadWrapper1, FpSpread).ActiveSheet.ActiveRowIndex, DirectCast(Me.SpreadWrapper1, FpSpread).ActiveSheet.ActiveColumnIndex, 1, 1), True)
        End If
    End Sub

    ''' <summary>
    ''' Brings the formatting toolbar in line with a selection's font, horizontal alignment and
    ''' locked state, then refreshes which Edit menu items are enabled.
    ''' </summary>
    Private Sub UpdateToolbarButtons(ByVal font As Font, ByVal hAlign As Integer, ByVal locked As Boolean)
        ChangeFontToolbarButtons(font)
        ChangeAlignmentToolbarButtons(hAlign)
        tbnLock.Pushed = locked
        EditMenuEnable()
    End Sub

    ''' <summary>
    ''' Treats the left, center and right buttons as one radio group that can also have no button
    ''' pushed. The values 1, 2 and 3 push left, center and right. Any other value, such as 0,
    ''' releases all three.
    ''' </summary>
    Private Sub ChangeAlignmentToolbarButtons(ByVal hAlign As Integer)
        Select Case hAlign
            Case 1
                tbnLeft.Pushed = True
                tbnCenter.Pushed = False
                tbnRight.Pushed = False
            Case 2
                tbnLeft.Pushed = False
                tbnCenter.Pushed = True
                tbnRight.Pushed = False
            Case 3
                tbnLeft.Pushed = False
                tbnCenter.Pushed = False
                tbnRight.Pushed = True
            Case Else
                tbnLeft.Pushed = False
                tbnCenter.Pushed = False
                tbnRight.Pushed = False
        End Select
    End Sub


#End Region
#End Region

End Class
