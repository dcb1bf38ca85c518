' Loads a workbook into SpreadWrapper1, saves it as XML or Excel, and handles the font, color,
' alignment and reset commands of the DesignerMain form. FileOpen picks a loader by probing the
' file type. On success it calls ResetSpreadToInitialSettings, which rebuilds every sheet,
' restores viewport splits, rewires overrides and the Tab keys, and records the file's counts; on
' failure SpreadReset clears the control instead. glbFileName is shared state: it holds a path
' only when a later quick save may overwrite it, so FileSave shows the Save As dialog whenever it
' is Nothing. isDirty marks unsaved changes and gates the open prompt.
Option Strict Off
Option Explicit On

Imports FarPoint.SpreadWrapper
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports System
Imports System.Collections
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.IO.MemoryStream
Imports System.Xml
Imports System.Xml.XmlTextReader
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Resources
Imports FarPoint.Win.Design

Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form
    Implements IApplyEvents

#Region " Form Member Declarations "
    'Other member variables

#End Region

#Region " Spread Open/Save Handlers "
    ''' <summary>
    ''' Opens a user-chosen file into the designer, then refreshes the selection, status bar, menus
    ''' and property grid to match the loaded content.
    ''' </summary>
    Private Sub FileOpen()
        ' Both indexes start at -1 and are reapplied at the end only when greater than zero, so a
        ' loader that never captures them leaves the active cell set by the rebuild.
        Dim setupFailActiveColumnIndex As Integer = -1
        Dim setupFailActiveRowIndex As Integer = -1
        Dim errorFlag As Boolean = False
        Dim fileDlg As New OpenFileDialog
        Dim newFile As Boolean = False

        ' With unsaved changes the user must confirm; the default button is No, so pressing Enter
        ' keeps the current work.
        If isDirty = True Then
            If MessageBox.Show(common.rm.GetString("OpenFilePrompt"), common.rm.GetString("DesignerErrorTitle"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return
        End If

        fileDlg.Filter = "All files (*.*)|*.*|XML files(*.xml)|*.xml|Spread 6 files(*.ss6)|*.ss6|Excel files(*.xls)|*.xls|Comma-delimited files(*.csv)|*.csv|Custom Text files(*.txt)|*.txt"
        fileDlg.FilterIndex = 0
        fileDlg.Multiselect = False
        fileDlg.CheckFileExists = True
        fileDlg.CheckPathExists = True

        Dim result As DialogResult = fileDlg.ShowDialog
        If result = DialogResult.OK Then
            ' Layout is suspended for the whole load, and both exit paths below call
            ' ResumeLayout(True), so any new early return must resume layout too.
            SpreadWrapper1.SuspendLayout()
            Cursor.Current = Cursors.WaitCursor
            SpreadWrapper1.IgnoreSheetChangedEvent = True
            ' Safety load parses the file into a throwaway SpreadWrapper first and loads it into
            ' SpreadWrapper1 only after that succeeds, so a file that fails to parse never leaves
            ' the real control half loaded.
            If doSafetyLoad = True Then
                If fileDlg.FileName <> Nothing And fileDlg.FileName.Length > 0 Then
                    Dim spreadClean As New FarPoint.SpreadWrapper.SpreadWrapper
                    ' Cleared before any load so that a failure, or an import that should not be
                    ' overwritten, leaves no stale path for quick saves.
                    glbFileName = Nothing 'clear out filename to prevent Save button from overwriting
                    Try
                        If spreadClean.IsExcelFile(fileDlg.FileName) = True Then
                            If spreadClean.OpenExcel(fileDlg.FileName) = False Then
                                errorFlag = True
                            Else
                                spreadClean.Dispose()
                                ' put data into the control
                                SpreadWrapper1.OpenExcel(fileDlg.FileName)
                            End If
                        ElseIf spreadClean.IsSpreadSSFile(fileDlg.FileName) = True Or spreadClean.IsSpreadXmlFile(fileDlg.FileName) Then
                            If spreadClean.Open(fileDlg.FileName) = False Then
                                errorFlag = True
                            Else
                                spreadClean.Dispose()
                                ' put data into the control
                                SpreadWrapper1.Open(fileDlg.FileName)
                                If SpreadWrapper1.IsSpreadSSFile(fileDlg.FileName) = True Then
                                    newFile = True
                                Else
                                    glbFileName = fileDlg.FileName 'load open succeeded, record file name for later saves
                                End If
                            End If
                        Else
                            ' Any other extension is still tried with the general Open, with its
                            ' own handler so that a throw from the loader becomes a normal load
                            ' error.
                            Try
                                If spreadClean.Open(fileDlg.FileName) = False Then
                                    errorFlag = True
                                Else
                                    spreadClean.Dispose()
                                    ' put data into the control
                                    SpreadWrapper1.Open(fileDlg.FileName)
                                    If SpreadWrapper1.IsSpreadSSFile(fileDlg.FileName) = True Then newFile = True
                                End If
                            Catch
                                errorFlag = True
                            End Try
                        End If
                    Catch
                        errorFlag = True
                    Finally
                        ' Runs on every path, including after a throw, so the probe control is
                        ' released even when the load fails.
                        spreadClean.Dispose()
                    End Try
                End If
            Else
                ' Direct path: loads straight into SpreadWrapper1 with no trial copy, so a failed
                ' load is recovered by the reset in the error branch below.
                Try
                    If fileDlg.FileName <> Nothing And fileDlg.FileName.Length > 0 Then
                        ' After a successful Excel load the active cell is captured, because
                        ' ResetSpreadToInitialSettings rebuilds the sheets and may not keep it.
                        If SpreadWrapper1.IsExcelFile(fileDlg.FileName) = True Then
                            If SpreadWrapper1.OpenExcel(fileDlg.FileName) = False Then errorFlag = True
                            If errorFlag = False Then
                                setupFailActiveColumnIndex = SpreadWrapper1.ActiveSheet.ActiveColumnIndex
                                setupFailActiveRowIndex = SpreadWrapper1.ActiveSheet.ActiveRowIndex
                            End If
                            ' Excel imports never keep a path, so the next save always goes
                            ' through the dialog, which writes only .xml or .xls.
                            glbFileName = Nothing
                        ElseIf SpreadWrapper1.IsSpreadSSFile(fileDlg.FileName) = True Then
                            If SpreadWrapper1.Open(fileDlg.FileName) = False Then
                                errorFlag = True
                                glbFileName = Nothing
                            ElseIf SpreadWrapper1.IsSpreadSSFile(fileDlg.FileName) = True Then
                                newFile = True
                                glbFileName = Nothing
                            Else
                                glbFileName = fileDlg.FileName 'load open succeeded, record file name for later saves
                            End If
                        ElseIf SpreadWrapper1.IsSpreadXmlFile(fileDlg.FileName) = True Then
                            If SpreadWrapper1.Open(fileDlg.FileName) = False Then
                                errorFlag = True
                                glbFileName = Nothing
                            Else
                                If SpreadWrapper1.ActiveSheet IsNot Nothing Then
                                    setupFailActiveColumnIndex = SpreadWrapper1.ActiveSheet.ActiveColumnIndex
                                    setupFailActiveRowIndex = SpreadWrapper1.ActiveSheet.ActiveRowIndex
                                End If
                                glbFileName = fileDlg.FileName 'load open succeeded, record file name for later saves
                            End If
                        Else
                            glbFileName = Nothing 'clear out filename to prevent Save button from overwriting
                            ' The extension test is case-insensitive through ToUpper, so both
                            ' "data.CSV" and "data.csv" take the delimited text path.
                            If fileDlg.FileName.ToUpper.EndsWith(".TXT") Or fileDlg.FileName.ToUpper.EndsWith(".CSV") Then
                                Dim dialog As TextOptionsDlg = New TextOptionsDlg
                                ' The options dialog is prefilled per format: CSV gets comma
                                ' columns, CR rows and a double-quote cell delimiter, while TXT
                                ' gets tab columns and CR LF rows.
                                If fileDlg.FileName.ToUpper.EndsWith(".CSV") Then
                                    dialog.ColumnDelim.Text = ","
                                    dialog.RowDelim.Text = "<cr>"
                                    dialog.CellDelim.Text = """"
                                    dialog.TextOptionsNoteArea.Text = common.rm.GetString("TextOptionsNoteAreaA")
                                Else
                                    dialog.ColumnDelim.Text = "<tab>"
                                    dialog.RowDelim.Text = "<cr><lf>"
                                    dialog.CellDelim.Text = """"
                                    dialog.TextOptionsNoteArea.Text = common.rm.GetString("TextOptionsNoteAreaB")
                                End If
                                ' If the options dialog is cancelled nothing is loaded, but
                                ' errorFlag stays False, so the normal reset path below still runs
                                ' on the existing content.
                                If dialog.ShowDialog(Me) = DialogResult.OK Then
                                    ' set up args for call to LoadTextFile
                                    Dim cellDelimiter As String = Nothing
                                    Dim columnDelimiter As String = Nothing
                                    Dim rowDelimiter As String = Nothing
                                    Dim loadHdrs As FarPoint.Win.Spread.Model.IncludeHeaders
                                    ' The two checkboxes map to the four IncludeHeaders values;
                                    ' for example, column checked and row unchecked gives
                                    ' ColumnHeadersCustomOnly.
                                    If dialog.IncludeColumnHdr.Checked = True And dialog.IncludeRowHdr.Checked = True Then
                                        loadHdrs = FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly
                                    ElseIf dialog.IncludeColumnHdr.Checked = True And dialog.IncludeRowHdr.Checked = False Then
                                        loadHdrs = FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly
                                    ElseIf dialog.IncludeColumnHdr.Checked = False And dialog.IncludeRowHdr.Checked = True Then
                                        loadHdrs = FarPoint.Win.Spread.Model.IncludeHeaders.RowHeadersCustomOnly
                                    Else
                                        loadHdrs = FarPoint.Win.Spread.Model.IncludeHeaders.None
                                    End If
                                    ' Each delimiter box accepts the tokens <tab>, <cr>, <lf> and
                                    ' <cr><lf>, or literal text. For example, "<cr><lf>" becomes
                                    ' vbCr & vbLf and ";" stays ";". An empty box leaves the
                                    ' delimiter as Nothing.
                                    If dialog.RowDelim.Text.Length <> 0 Then
                                        If dialog.RowDelim.Text = "<tab>" Then
                                            rowDelimiter = vbTab
                                        ElseIf dialog.RowDelim.Text = "<cr>" Then
                                            rowDelimiter = vbCr
                                        ElseIf dialog.RowDelim.Text = "<lf>" Then
                                            rowDelimiter = vbLf
                                        ElseIf dialog.RowDelim.Text = "<cr><lf>" Then
                                            rowDelimiter = vbCr & vbLf
                                        Else
                                            rowDelimiter = dialog.RowDelim.Text
                                        End If
                                    End If
                                    If dialog.ColumnDelim.Text.Length <> 0 Then
                                        If dialog.ColumnDelim.Text = "<tab>" Then
                                            columnDelimiter = vbTab
                                        ElseIf dialog.ColumnDelim.Text = "<cr>" Then
                                            columnDelimiter = vbCr
                                        ElseIf dialog.ColumnDelim.Text = "<lf>" Then
                                            columnDelimiter = vbLf
                                        ElseIf dialog.ColumnDelim.Text = "<cr><lf>" Then
                                            columnDelimiter = vbCr & vbLf
                                        Else
                                            columnDelimiter = dialog.ColumnDelim.Text
                                        End If
                                    End If
                                    If dialog.CellDelim.Text.Length <> 0 Then
                                        If dialog.CellDelim.Text = "<tab>" Then
                                            cellDelimiter = vbTab
                                        ElseIf dialog.CellDelim.Text = "<cr>" Then
                                            cellDelimiter = vbCr
                                        ElseIf dialog.CellDelim.Text = "<lf>" Then
                                            cellDelimiter = vbLf
                                        ElseIf dialog.CellDelim.Text = "<cr><lf>" Then
                                            cellDelimiter = vbCr & vbLf
                                        Else
                                            cellDelimiter = dialog.CellDelim.Text
                                        End If
                                    End If
                                    ' The Formatted checkbox is inverted for the unformatted
                                    ' argument, so a checked box loads with formatting applied.
                                    SpreadWrapper1.ActiveSheet.LoadTextFile(fileDlg.FileName, Not dialog.TextOptionsFormatted.Checked, _
                                        loadHdrs, rowDelimiter, columnDelimiter, cellDelimiter)
                                End If
                            Else
                                Try
                                    If SpreadWrapper1.Open(fileDlg.FileName) = False Then
                                        errorFlag = True
                                        glbFileName = Nothing
                                    ElseIf SpreadWrapper1.IsSpreadSSFile(fileDlg.FileName) = True Then
                                        newFile = True
                                    End If
                                Catch
                                    errorFlag = True
                                End Try
                            End If
                        End If
                    End If
                Catch
                    errorFlag = True
                End Try
            End If
            ' If a file does not open or the spread does not load quit
            If errorFlag = True Then
                Cursor.Current = Cursors.Default
                MessageBox.Show(common.rm.GetString("LoadFileErrorReset"), common.rm.GetString("DesignerErrorTitle"))
                SpreadReset(False)
                SpreadWrapper1.ResumeLayout(True)
                Exit Sub
            End If
            ' The rebuild ends by setting isDirty to False, so the isDirty = True just below must
            ' come after it to mark the opened content as unsaved.
            ResetSpreadToInitialSettings(False)
            If setupFailActiveColumnIndex > 0 Then SpreadWrapper1.ActiveSheet.ActiveColumnIndex = setupFailActiveColumnIndex
            If setupFailActiveRowIndex > 0 Then SpreadWrapper1.ActiveSheet.ActiveRowIndex = setupFailActiveRowIndex
            isDirty = True
            ' Binary Spread loads clear override state once more after the rebuild.
            If newFile = True Then
                SpreadWrapper1.ResetOverrides()
            End If

            txtEdit.Text = ""
            SpreadWrapper1.TabIndex = 0
            SpreadWrapperParent.TabIndex = 0
            SpreadWrapper1.TabStop = True
            SpreadWrapper1.Focus()
            ' With no active sheet, or a sheet that has zero rows or columns, the status bar shows
            ' "Spread" and the selector goes to its first entry. Otherwise the active cell is
            ' selected as a 1 by 1 range, for example row 2, column 3 gives CellRange(2, 3, 1, 1).
            If SpreadWrapper1.ActiveSheet Is Nothing Then
                sbpSelect.Text = "Spread"
                cboSelect.SelectedIndex = 0
            Else
                If SpreadWrapper1.ActiveSheet.RowCount = 0 Or SpreadWrapper1.ActiveSheet.ColumnCount = 0 Then
                    sbpSelect.Text = "Spread"
                    cboSelect.SelectedIndex = 0
                Else
                    Dim row As Integer = SpreadWrapper1.ActiveSheet.ActiveRowIndex
                    Dim col As Integer = SpreadWrapper1.ActiveSheet.ActiveColumnIndex
                    ChangeSelectedCell(row, col)
                    sbpSelect.Text = "Cells"
                    SelectionChangedUpdate(row, 1, col, 1)
                    Dim sbr As CellRange = New CellRange(row, col, 1, 1)
                    SetStatusBarSelection(sbr, True)
                    ' Put cursor position in status bar
                    SetCellPosition()
                End If
            End If
            SetupMenus()
            SetupContextMenu(False, False)
            propGrid.Refresh()
            Cursor.Current = Cursors.Default
            SpreadWrapper1.ResumeLayout(True)

        End If
    End Sub
    ''' <summary>
    ''' Saves the workbook as XML or Excel. useDialog asks for Save As, and it is forced on when no
    ''' path has been recorded.
    ''' </summary>
    Private Sub FileSave(Optional ByVal useDialog As Boolean = False)
        Dim saveDlg As New Windows.Forms.SaveFileDialog
        saveDlg.Filter = "XML files(*.xml)|*.xml|Excel files(*.xls)|*.xls"
        saveDlg.FilterIndex = 0
        saveDlg.CheckFileExists = False
        saveDlg.CheckPathExists = True
        saveDlg.DefaultExt = "xml"
        If Not (glbFileName Is Nothing) Then
            saveDlg.FileName = glbFileName
        Else
            useDialog = True
        End If
        If useDialog = True Then
            If Not (glbFileName Is Nothing) Then
                ' Save As proposes a copy beside the current file: C:\work\book.xml becomes
                ' C:\work\Copy of book.xml. With no backslash, LastIndexOf gives -1, so the prefix
                ' goes at the start.
                saveDlg.FileName = saveDlg.FileName.Insert(saveDlg.FileName.LastIndexOf("\") + 1, "Copy of ")
            End If
            Dim Result As DialogResult = saveDlg.ShowDialog
            If Result <> DialogResult.OK Then Return
        End If
        If (saveDlg.FileName <> Nothing) And (saveDlg.FileName.Length > 0) Then
            ' The format is chosen only by extension, compared in lowercase with the invariant
            ' culture so that ".XLS" also matches.
            If saveDlg.FileName.ToLower(System.Globalization.CultureInfo.InvariantCulture).EndsWith(".xls") = True Then
                ' Overrides are merged into the base before writing, then reset afterwards whether
                ' or not the save succeeded, so the file holds the edited values.
                SpreadWrapper1.ApplyOverridesToBase()
                Cursor.Current = Cursors.WaitCursor
                If SpreadWrapper1.SaveExcel(saveDlg.FileName) = False Then
                    MessageBox.Show(common.rm.GetString("SaveFileError"), common.rm.GetString("DesignerErrorTitle"))
                Else
                    glbFileName = saveDlg.FileName
                End If
                Cursor.Current = Cursors.Default
                SpreadWrapper1.ResetOverrides()
            Else
                ' Any name not ending in .xml is still saved as XML, but only after the user
                ' confirms; the default answer is No.
                If (Not saveDlg.FileName.ToLower(System.Globalization.CultureInfo.InvariantCulture).EndsWith(".xml")) Then
                    If MessageBox.Show(common.rm.GetString("SaveXMLNoExtension"), common.rm.GetString("DesignerErrorTitle"), MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return
                End If
                SpreadWrapper1.ApplyOverridesToBase()
                Cursor.Current = Cursors.WaitCursor
                If SpreadWrapper1.Save(saveDlg.FileName, False) = False Then
                    MessageBox.Show(common.rm.GetString("SaveFileError"), common.rm.GetString("DesignerErrorTitle"))
                Else
                    ' Only a successful XML or Excel save records the path, which later enables
                    ' quick saves without the dialog.
                    glbFileName = saveDlg.FileName 'Allow quick saving from this point on
                    SpreadWrapper1.FixSaveAsBaseType(saveDlg.FileName)
                End If
                Cursor.Current = Cursors.Default
                SpreadWrapper1.ResetOverrides()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds SpreadWrapper1's sheets through SheetViewWrapper while keeping the viewport splits,
    ''' then re-enables events, resets overrides and clears isDirty. reloadFromControl first copies
    ''' the hosted control's content in, but only when the designer was not started stand-alone.
    ''' </summary>
    Private Sub ResetSpreadToInitialSettings(ByVal reloadFromControl As Boolean)
        ' clear out in case this is a reload of a saved file
        SpreadWrapper1.IgnoreSheetChangedEvent = True
        If reloadFromControl = True And invokedStandAlone = False Then
            Cursor.Current = Cursors.WaitCursor
            Dim temp As FpSpread = CType(control, FpSpread)
            ' The hosted control is copied through an in-memory save and open, so SpreadWrapper1
            ' gets its own copy of the content.
            Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
            temp.Save(stream, False)
            ' Save leaves the stream at its end, so it must be rewound before Open can read
            ' anything.
            stream.Seek(0, SeekOrigin.Begin)
            SpreadWrapper1.Open(stream)
            ' SerializeModels is copied by sheet index, which relies on the reload producing the
            ' sheets in the same order as the source control.
            For i As Integer = 0 To SpreadWrapper1.Sheets.Count - 1
                SpreadWrapper1.Sheets(i).SerializeModels = temp.Sheets(i).SerializeModels
            Next
            If SpreadWrapper1.Sheets.Count > 0 Then SpreadWrapper1.ActiveSheet.ClearSelection()
            Cursor.Current = Cursors.Default
            stream.Close()
            isDirty = False
        End If
        ' remember active sheet
        Dim activeSheetIndex As Integer = SpreadWrapper1.ActiveSheetIndex
        ' The arrays are sized from the sheet count; with zero sheets they are empty and both
        ' loops below do nothing.
        Dim sheets(SpreadWrapper1.Sheets.Count - 1) As [Object]
        Dim viewportsRow(SpreadWrapper1.Sheets.Count - 1) As [Object]
        Dim viewportsCol(SpreadWrapper1.Sheets.Count - 1) As [Object]
        ' save sheetviews and viewport positions
        For idx As Integer = 0 To SpreadWrapper1.Sheets.Count - 1
            Dim newSheet As New SheetViewWrapper(SpreadWrapper1.Sheets(idx))
            sheets(idx) = newSheet
            ' The viewport getters take no sheet argument, so each sheet is made active before its
            ' row and column viewports are read.
            SpreadWrapper1.ActiveSheetIndex = idx
            ' ViewportInfo is filled field by field without New, so it is a value type, and each
            ' Add stores a separate copy even though one variable is reused.
            Dim rowViewportInfo As DesignerMain.ViewportInfo
            Dim colViewportInfo As DesignerMain.ViewportInfo
            viewportsRow(idx) = New ArrayList
            viewportsCol(idx) = New ArrayList
            For r As Integer = 0 To SpreadWrapper1.GetRowViewportCount - 1
                rowViewportInfo.extentA = SpreadWrapper1.GetViewportTopRow(r)
                rowViewportInfo.extentB = SpreadWrapper1.GetViewportBottomRow(r)
                rowViewportInfo.prefSize = SpreadWrapper1.GetViewportPreferredHeight(r)
                CType(viewportsRow(idx), ArrayList).Add(rowViewportInfo)
            Next
            For c As Integer = 0 To SpreadWrapper1.GetColumnViewportCount - 1
                colViewportInfo.extentA = SpreadWrapper1.GetViewportLeftColumn(c)
                colViewportInfo.extentB = SpreadWrapper1.GetViewportRightColumn(c)
                colViewportInfo.prefSize = SpreadWrapper1.GetViewportPreferredWidth(c)
                CType(viewportsCol(idx), ArrayList).Add(colViewportInfo)
            Next
        Next
        SpreadWrapper1.ActiveSheetIndex = activeSheetIndex
        ' switch this off to make sure 2 copies of combo and inputmap changed objects are not made
        SpreadWrapper1.SheetModelListeners(SpreadWrapper1.ActiveSheet, False)
        SpreadWrapper1.Sheets.Clear()
        ' restore sheetviews and viewports
        For idx As Integer = 0 To sheets.Length - 1
            SpreadWrapper1.Sheets.Add(sheets(idx))
            SpreadWrapper1.ActiveSheetIndex = idx
            Dim vp As ArrayList = CType(viewportsRow(idx), ArrayList)
            For vpIndex As Integer = 0 To vp.Count - 1
                Dim vpinfo As DesignerMain.ViewportInfo = CType(vp(vpIndex), DesignerMain.ViewportInfo)
                ' Only the first Count-1 entries add a split. For three saved row viewports,
                ' AddViewport runs for indexes 0 and 1, and the last entry is never applied.
                If vpIndex < vp.Count - 1 Then
                    SpreadWrapper1.AddViewport(vpIndex, -1)
                    SpreadWrapper1.SetViewportTopRow(vpIndex, vpinfo.extentA)
                    SpreadWrapper1.SetViewportPreferredHeight(vpIndex, vpinfo.prefSize)
                End If
            Next
            Dim vp2 As ArrayList = CType(viewportsCol(idx), ArrayList)
            For vpIndex As Integer = 0 To vp2.Count - 1
                Dim vpinfo As DesignerMain.ViewportInfo = CType(vp2(vpIndex), DesignerMain.ViewportInfo)
                If vpIndex < vp2.Count - 1 Then
                    SpreadWrapper1.AddViewport(-1, vpIndex)
                    SpreadWrapper1.SetViewportLeftColumn(vpIndex, vpinfo.extentA)
                    SpreadWrapper1.SetViewportPreferredWidth(vpIndex, vpinfo.prefSize)
                End If
            Next
        Next
        ' restore active sheet
        SpreadWrapper1.ActiveSheetIndex = activeSheetIndex
        ' end init called here on runtime setting
        CType(SpreadWrapper1, System.ComponentModel.ISupportInitialize).EndInit()
        ' switch events back on
        SpreadWrapper1.SheetModelListeners(SpreadWrapper1.ActiveSheet, True)
        ' hook up all overrides to base changes
        SpreadWrapper1.SetOverridesFromBase()
        '  remove accumulated overrides
        SpreadWrapper1.ResetOverrides()
        SpreadWrapper1.ContextMenu = contextMenu1
        ' initialize current limit info (for file)
        rowPaneCount = SpreadWrapper1.GetRowViewportCount()
        colPaneCount = SpreadWrapper1.GetColumnViewportCount()
        sheetCount = SpreadWrapper1.Sheets.Count
        styleCount = SpreadWrapper1.NamedStyles.Count
        SpreadWrapper1.IgnoreSheetChangedEvent = False

        ' TAB and SHIFT+TAB do nothing in the designer
        Dim im As InputMap = SpreadWrapper1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal)

        ' Both Tab and Shift+Tab are mapped to no action for the focused-ancestor input map in
        ' Normal mode, so these keys do nothing inside the designer grid.
        im.Put(New Keystroke(Keys.Tab, Keys.None), SpreadActions.None)
        im.Put(New Keystroke(Keys.Tab, Keys.Shift), SpreadActions.None)

        ' Clearing isDirty last means callers that need the content marked as changed, such as
        ' FileOpen and SpreadReset, must set isDirty after this call.
        isDirty = False
    End Sub
#End Region

#Region " Format Handlers "
    ''' <summary>
    ''' Starts the font dialog from the selected object's current font, read through GetPropOnItem,
    ''' and falls back to the font named by the DefaultFontJp resource at size 9 when none is found.
    ''' </summary>
    Private Sub ChooseFont()
        Dim fontDlg As New FontDialog
        Dim initialFont As Font = Nothing
        GetPropOnItem(tbnFont, propGrid.SelectedObject, initialFont)
        If initialFont Is Nothing Then
            fontDlg.Font = New Font(common.rm.GetString("DefaultFontJp"), 9)
        Else
            fontDlg.Font = initialFont
        End If

        If fontDlg.ShowDialog = DialogResult.OK Then
            ' The chosen font is applied to every selected item, and the toolbar font buttons are
            ' updated to match it.
            SetPropOnSelectedItems(tbnFont, fontDlg.Font)
            ChangeFontToolbarButtons(fontDlg.Font)
        End If

    End Sub
    ''' <summary>
    ''' A Color declared as Nothing is Color.Empty, so an unset back color makes the dialog start
    ''' from SystemColors.Window.
    ''' </summary>
    Private Sub ChooseBackColor()
        Dim colorDlg As New ColorDialog
        Dim initialBackColor As Color = Nothing
        GetPropOnItem(tbnBackColor, propGrid.SelectedObject, initialBackColor)
        If initialBackColor.IsEmpty = True Then
            colorDlg.Color = SystemColors.Window
        Else
            colorDlg.Color = initialBackColor
        End If
        colorDlg.FullOpen = True
        If colorDlg.ShowDialog = DialogResult.OK Then
            SetPropOnSelectedItems(tbnBackColor, colorDlg.Color)
        End If
    End Sub
    ''' <summary>
    ''' An unset fore color makes the dialog start from SystemColors.WindowText; otherwise it works
    ''' the same as ChooseBackColor.
    ''' </summary>
    Private Sub ChooseForeColor()
        Dim colorDlg As New ColorDialog
        Dim initialForeColor As Color = Nothing
        GetPropOnItem(tbnForeColor, propGrid.SelectedObject, initialForeColor)
        If initialForeColor.IsEmpty = True Then
            colorDlg.Color = SystemColors.WindowText
        Else
            colorDlg.Color = initialForeColor
        End If
        colorDlg.FullOpen = True
        If colorDlg.ShowDialog = DialogResult.OK Then
            SetPropOnSelectedItems(tbnForeColor, colorDlg.Color)
        End If
    End Sub
    ''' <summary>
    ''' The three alignment buttons act as one group: this unpushes the other two and then applies
    ''' the pushed state of the left button to the selection.
    ''' </summary>
    Private Sub ChooseLeftAlign(ByVal pushed As Boolean)
        tbnCenter.Pushed = False
        tbnRight.Pushed = False
        SetPropOnSelectedItems(tbnLeft, pushed)
    End Sub
    ''' <summary>
    ''' Unpushes the left and right buttons, then applies the center button's pushed state to the
    ''' selected items.
    ''' </summary>
    Private Sub ChooseCenterAlign(ByVal pushed As Boolean)
        tbnLeft.Pushed = False
        tbnRight.Pushed = False
        SetPropOnSelectedItems(tbnCenter, pushed)
    End Sub
    ''' <summary>
    ''' Unpushes the left and center buttons, then applies the right button's pushed state to the
    ''' selected items.
    ''' </summary>
    Private Sub ChooseRightAlign(ByVal pushed As Boolean)
        tbnLeft.Pushed = False
        tbnCenter.Pushed = False
        SetPropOnSelectedItems(tbnRight, pushed)
    End Sub
#End Region

#Region " Spread Reset Handler "
    ''' <summary>
    ''' Resets the control to one sheet named "Sheet1" and rebuilds it. prompt = False skips the
    ''' confirmation, which is how FileOpen recovers from a failed load.
    ''' </summary>
    Private Sub SpreadReset(ByVal prompt As Boolean)
        Dim dlgResult As DialogResult
        If prompt = True Then
            dlgResult = MessageBox.Show(common.rm.GetString("ResetPrompt"), common.rm.GetString("DesignerErrorTitle"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        Else
            dlgResult = DialogResult.Yes
        End If
        If dlgResult = DialogResult.Yes Then
            SpreadWrapper1.Reset()
            ' The rename relies on Reset leaving an active sheet in place.
            SpreadWrapper1.ActiveSheet.SheetName = "Sheet1"
            ResetSpreadToInitialSettings(False)
            txtEdit.Text = ""
            SetupMenus()
            ' This must come after ResetSpreadToInitialSettings, which clears isDirty, so that the
            ' reset workbook counts as unsaved.
            isDirty = True
        End If
    End Sub
#End Region

End Class
