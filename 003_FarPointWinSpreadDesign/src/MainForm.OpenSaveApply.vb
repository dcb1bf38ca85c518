' Provides the designer form's toolbar images, its attachment to a target spreadsheet control, and
' its file-level commands: open, save, apply to the control, reset, and in-place sheet renaming.
' Attaching a control clears the stand-alone flag, whose setter enables or disables the apply and
' revert commands. Loading, applying and resetting all move the whole spreadsheet through a file
' or memory stream, with ApplyOverridesToBase run before each save and ResetOverrides run after
' it. ResetSpreadToInitialSettings is the shared rebuild step: it reloads sheets and viewports,
' re-arms listeners and overrides, and snapshots the pane, sheet and style counts. The shared
' isDirty flag decides when opening a file asks for confirmation.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms

Imports System.IO
Imports System.Reflection
Imports System.Resources


Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


#Region " Designer Methods "

    ''' <summary>
    ''' Builds the toolbar image list from embedded resources; an image's index is its position in
    ''' the Add sequence, so tbReset is 0, tbOpen 1 and so on through tbSkins at 15, and reordering
    ''' these blocks shifts every index after the change.
    ''' </summary>
    Public Sub LoadImages()
        If tbImages Is Nothing Then tbImages = New ImageList
        tbImages.ColorDepth = ColorDepth.Depth8Bit
        tbImages.ImageSize = New Size(16, 16)
        ' Pixels of pure red in the resource bitmaps are drawn as transparent.
        tbImages.TransparentColor = Color.Red

        Dim Img As Image
        Dim rmImages As ResourceManager = New ResourceManager("FarPoint.Win.Spread.Design.ImageList", Me.GetType.Assembly)

        Img = rmImages.GetObject("tbReset")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbOpen")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbSave")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbApply")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbPreview")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbFont")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbColor")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbForeColor")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbImage")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbLeft")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbCenter")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbRight")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbSpan")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbSortAsc")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbSortDec")
        tbImages.Images.Add(Img)

        Img = rmImages.GetObject("tbSkins")
        tbImages.Images.Add(Img)

    End Sub

    ''' <summary>
    ''' Stores the target control that ApplyChanges and ResetSpreadToInitialSettings later cast to
    ''' FpSpread, then leaves stand-alone mode so the apply and revert commands become available.
    ''' </summary>
    Public Sub AttachControl(ByVal control As Object)
        Me.control = control

        If Me.control.GetType() Is Type.GetType("System.Windows.Forms.Control") Then
            iswebcontrol = False
        End If
        ' This changes the UI when the designer is run in stand-alone mode.
        StandAlone = False
    End Sub

    ''' <summary>
    ''' Setting this property immediately re-runs InitStandAlone, so the menu and toolbar state
    ''' always follows the last value assigned.
    ''' </summary>
    Public Property StandAlone() As Boolean
        Get
            Return invokedStandAlone
        End Get
        Set(ByVal Value As Boolean)
            invokedStandAlone = Value
            ' Change UI menu stuff...
            InitStandAlone()
        End Set
    End Property

    ''' <summary>
    ''' Enables the apply, apply-and-exit, revert, apply-splits and toolbar apply commands only when
    ''' a target control is attached (not stand-alone), since each of them needs a control to write
    ''' to or read from.
    ''' </summary>
    Private Sub InitStandAlone()
        If invokedStandAlone = True Then
            ' When the spread is not bound to a control, these menu items do
            ' not need to be enabled. However, the FileApply and FileApplyExit
            ' menu item should be enabled if the spread WAS bound to a control
            ' and then RunDesigner is run again. In this case the tbApply 
            ' button should also be enabled.
            MenuFileApply.Enabled = False
            MenuFileApplyExit.Enabled = False
            MenuFileRevert.Enabled = False
            MenuPrefsApplySplits.Enabled = False
            tbApply.Enabled = False
        Else
            MenuFileApply.Enabled = True
            MenuFileApplyExit.Enabled = True
            MenuFileRevert.Enabled = True
            MenuPrefsApplySplits.Enabled = True
            tbApply.Enabled = True
        End If
    End Sub

#End Region


#Region " MainFormCommands "
    'FileOpen#1
    Private Sub FileOpen()
        ' Set when the chosen file cannot be loaded; the method then shows an error, turns
        ' sheet-changed events back on and returns before any reset.
        Dim fDlg As OpenFileDialog
        Dim bLoadError As Boolean = False
        ' Set when the loaded file is an SS file; the overrides are then reset after the
        ' spreadsheet is rebuilt.
        Dim bWebVersionNewer As Boolean = False

        fDlg = New OpenFileDialog

        ' Asks only when there are unsaved designer changes; No, the default button, cancels the
        ' open.
        If isDirty = True Then
            If MessageBox.Show("Are you sure you want to open a file? You may lose all designer settings.", "Spreadsheet File Open Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        fDlg.Filter = "All files (*.*)|*.*|XML files(*.xml)|*.xml|Spread 6 files(*.ss6)|*.ss6|Excel files(*.xls)|*.xls|Comma-delimited files(*.csv)|*.csv|Custom Text files(*.txt)|*.txt"
        fDlg.FilterIndex = 0
        fDlg.Multiselect = False
        fDlg.CheckFileExists = True
        fDlg.CheckPathExists = True
        fDlg.ShowDialog()

        Cursor.Current = Cursors.WaitCursor

        ' Sheet-changed events stay suppressed during the load; ResetSpreadToInitialSettings turns
        ' them back on at its end, and the error branch below does it directly.
        SpreadWrapper1.IgnoreSheetChangedEvent = True

        ' Safety load: each file is first opened into a temporary wrapper, and only after that
        ' open succeeds is the temporary wrapper disposed and the file opened into the designer's
        ' own spreadsheet, so a file that fails to parse never touches the sheets being edited.
        If doSafetyLoad = True Then
            If fDlg.FileName <> Nothing And fDlg.FileName.Length > 0 Then
                Dim fpSpread1 = New FarPoint.SpreadWrapper.SpreadWrapper
                If fpSpread1.IsExcelFile(fDlg.FileName) = True Then
                    If fpSpread1.OpenExcel(fDlg.FileName) = False Then bLoadError = True Else fpSpread1.Dispose() : SpreadWrapper1.OpenExcel(fDlg.FileName)
                ElseIf fpSpread1.IsSpreadSSFile(fDlg.FileName) = True Or fpSpread1.IsSpreadXmlFile(fDlg.FileName) Then
                    If fpSpread1.Open(fDlg.FileName) = False Then
                        bLoadError = True
                    Else
                        fpSpread1.Dispose() : SpreadWrapper1.Open(fDlg.FileName)
                        If SpreadWrapper1.IsSpreadSSFile(fDlg.FileName) = True Then
                            bWebVersionNewer = True
                        End If
                    End If
                Else
                    ' Files of any other type are tried with the general Open; an exception is
                    ' treated like a False result and marks a load error.
                    Try
                        If fpSpread1.Open(fDlg.FileName) = False Then bLoadError = True : Exit Try Else fpSpread1.Dispose() : SpreadWrapper1.Open(fDlg.FileName)
                        If SpreadWrapper1.IsSpreadSSFile(fDlg.FileName) = True Then
                            bWebVersionNewer = True
                        End If
                    Catch
                        bLoadError = True
                    End Try

                End If
                ' The temporary wrapper is disposed on the success paths above; this covers the
                ' failure path.
                If bLoadError = True Then fpSpread1.Dispose()
            End If

        Else ' doSafetyLoad = false
            ' Direct load into the designer's spreadsheet; besides loading, each branch sets
            ' glbFileName, which FileSave uses to prefill its dialog, and it is kept only for a
            ' successful XML load.
            If fDlg.FileName <> Nothing And fDlg.FileName.Length > 0 Then
                If SpreadWrapper1.IsExcelFile(fDlg.FileName) = True Then
                    If SpreadWrapper1.OpenExcel(fDlg.FileName) = False Then bLoadError = True
                    ' need to null out glbFileName so that when File Save is done, the Save As will always come up for xls files
                    glbFileName = Nothing
                ElseIf SpreadWrapper1.IsSpreadSSFile(fDlg.FileName) = True Or SpreadWrapper1.IsSpreadXmlFile(fDlg.FileName) Then
                    If SpreadWrapper1.Open(fDlg.FileName) = False Then
                        bLoadError = True : glbFileName = Nothing
                    ElseIf SpreadWrapper1.IsSpreadSSFile(fDlg.FileName) = True Then
                        bWebVersionNewer = True : glbFileName = Nothing
                    Else
                        glbFileName = fDlg.FileName
                    End If

                Else ' user is trying to load something else
                    ' need to null out glbFileName so that when File Save is done, the Save As will always come up
                    glbFileName = Nothing
                    ' Text files need delimiters before loading: the options dialog is prefilled
                    ' with comma, <cr> and a double quote for .csv, or with <tab>, <cr><lf> and a
                    ' double quote for other .txt files, and the user may edit them.
                    If fDlg.FileName.ToUpper.EndsWith(".TXT") Or fDlg.FileName.ToUpper.EndsWith(".CSV") Then
                        Dim dlgTextOptions As New TextOptionsDlg
                        If fDlg.FileName.ToUpper.EndsWith(".CSV") Then
                            dlgTextOptions.ColumnDelim.Text = ","
                            dlgTextOptions.RowDelim.Text = "<cr>"
                            dlgTextOptions.CellDelim.Text = """"
                            dlgTextOptions.TextOptionsNoteArea.Text = common.rm.GetString("TextOptionsNoteAreaA")
                        Else
                            dlgTextOptions.ColumnDelim.Text = "<tab>"
                            dlgTextOptions.RowDelim.Text = "<cr><lf>"
                            dlgTextOptions.CellDelim.Text = """"
                            dlgTextOptions.TextOptionsNoteArea.Text = common.rm.GetString("TextOptionsNoteAreaB")
                        End If
                        If dlgTextOptions.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            Dim Cd As String = Nothing
                            Dim Cl As String = Nothing
                            Dim ih As FarPoint.Win.Spread.Model.IncludeHeaders
                            Dim R As String = Nothing
                            ' The two header checkboxes choose among four IncludeHeaders values;
                            ' both checked gives BothCustomOnly and neither gives None.
                            If dlgTextOptions.IncludeColumnHdr.Checked = True And dlgTextOptions.IncludeRowHdr.Checked = True Then
                                ih = IncludeHeaders.BothCustomOnly
                            ElseIf dlgTextOptions.IncludeColumnHdr.Checked = True And Not dlgTextOptions.IncludeRowHdr.Checked Then
                                ih = IncludeHeaders.ColumnHeadersCustomOnly
                            ElseIf Not dlgTextOptions.IncludeColumnHdr.Checked And dlgTextOptions.IncludeRowHdr.Checked = True Then
                                ih = IncludeHeaders.RowHeadersCustomOnly
                            Else
                                ih = IncludeHeaders.None
                            End If
                            ' Each delimiter box accepts the tokens <tab>, <cr>, <lf> and
                            ' <cr><lf>, converted to control characters, or else literal text; for
                            ' example the CSV default "<cr>" becomes a single carriage return. An
                            ' empty box leaves the delimiter Nothing.
                            If (dlgTextOptions.RowDelim.Text.Length <> 0) Then
                                If dlgTextOptions.RowDelim.Text = "<tab>" Then
                                    R = vbTab.ToString
                                ElseIf dlgTextOptions.RowDelim.Text = "<cr>" Then
                                    R = vbCr.ToString
                                ElseIf dlgTextOptions.RowDelim.Text = "<lf>" Then
                                    R = vbLf.ToString
                                ElseIf dlgTextOptions.RowDelim.Text = "<cr><lf>" Then
                                    R = vbCr.ToString & vbLf.ToString
                                Else
                                    R = dlgTextOptions.RowDelim.Text
                                End If
                            End If
                            If (dlgTextOptions.ColumnDelim.Text.Length <> 0) Then
                                If dlgTextOptions.ColumnDelim.Text = "<tab>" Then
                                    Cl = vbTab.ToString
                                ElseIf dlgTextOptions.ColumnDelim.Text = "<cr>" Then
                                    Cl = vbCr.ToString
                                ElseIf dlgTextOptions.ColumnDelim.Text = "<lf>" Then
                                    Cl = vbLf.ToString
                                ElseIf dlgTextOptions.ColumnDelim.Text = "<cr><lf>" Then
                                    Cl = vbCr.ToString & vbLf.ToString
                                Else
                                    Cl = dlgTextOptions.ColumnDelim.Text
                                End If
                            End If
                            If (dlgTextOptions.CellDelim.Text.Length <> 0) Then
                                If dlgTextOptions.CellDelim.Text = "<tab>" Then
                                    Cd = vbTab.ToString
                                ElseIf dlgTextOptions.CellDelim.Text = "<cr>" Then
                                    Cd = vbCr.ToString
                                ElseIf dlgTextOptions.CellDelim.Text = "<lf>" Then
                                    Cd = vbLf.ToString
                                ElseIf dlgTextOptions.CellDelim.Text = "<cr><lf>" Then
                                    Cd = vbCr.ToString & vbLf.ToString
                                Else
                                    Cd = dlgTextOptions.CellDelim.Text
                                End If
                            End If

                            ' The second argument is True when the Formatted box is unchecked. If
                            ' the options dialog is cancelled, nothing is loaded, but execution
                            ' continues to the reset below.
                            SpreadWrapper1.ActiveSheet.LoadTextFile(fDlg.FileName, Not dlgTextOptions.TextOptionsFormatted.Checked, ih, R, Cl, Cd)
                        End If
                    Else
                        Try
                            ' When Open returns False, the remaining check in the Try block is
                            ' skipped through Exit Try.
                            If SpreadWrapper1.Open(fDlg.FileName) = False Then bLoadError = True : glbFileName = Nothing : Exit Try
                            If SpreadWrapper1.IsSpreadSSFile(fDlg.FileName) = True Then
                                bWebVersionNewer = True
                            End If
                        Catch
                            bLoadError = True
                        End Try
                    End If
                End If
            End If
        End If
        If bLoadError = True Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("Unable to load external file.", "Spread.Net Designer")
            SpreadWrapper1.IgnoreSheetChangedEvent = False
            Return
        End If

        ' The reset rebuilds sheets and viewports and clears isDirty, so isDirty is set to True
        ' afterward to mark the newly loaded content as unsaved.
        ResetSpreadToInitialSettings(False)
        isDirty = True

        ' SS files get their overrides reset a second time, after the rebuild has already done so
        ' once.
        If bWebVersionNewer = True Then
            SpreadWrapper1.ResetOverrides()
        End If

        propGrid.Refresh()
        ' The property grid is refreshed so it shows the objects of the newly loaded spreadsheet.
        Cursor.Current = Cursors.Default
    End Sub

    'FileSave#2
    Private Sub FileSave()

        Dim sDlg As SaveFileDialog
        sDlg = New SaveFileDialog

        ' Only XML and Excel are offered for saving. The dialog is prefilled with the file name
        ' from the last successful XML open, if there was one.
        sDlg.Filter = "XML files(*.xml)|*.xml|Excel files(*.xls)|*.xls"
        sDlg.FilterIndex = 0
        sDlg.CheckFileExists = False
        sDlg.CheckPathExists = True
        sDlg.DefaultExt = "xml"
        If glbFileName IsNot Nothing Then
            sDlg.FileName = glbFileName
        End If
        If sDlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return

        ' The extension decides the format: .xls, compared without regard to culture or case, goes
        ' through SaveExcel, and any other name is saved as XML.
        If Not (sDlg.FileName = Nothing) And (sDlg.FileName.Length > 0) Then
            If sDlg.FileName.ToLower(System.Globalization.CultureInfo.InvariantCulture).EndsWith(".xls") = True Then
                ' Overrides are pushed into the base spreadsheet before writing so the file
                ' contains them, and ResetOverrides is called after the save whether or not it
                ' succeeded.
                SpreadWrapper1.ActiveSheet.ClearSelection()
                SpreadWrapper1.ApplyOverridesToBase()
                Cursor.Current = Cursors.WaitCursor
                If SpreadWrapper1.SaveExcel(sDlg.FileName) = False Then
                    MessageBox.Show("Unable to save external file.", "Spread.Net Designer")
                End If
                Cursor.Current = Cursors.Default
                SpreadWrapper1.ResetOverrides()

            Else
                ' Data will be saved as XML to a file without the .xml extension. Continue?
                If Not sDlg.FileName.ToLower(System.Globalization.CultureInfo.InvariantCulture).EndsWith(".xml") Then
                    If MessageBox.Show("Data will be saved as XML to a file without the .xml extension. Continue?", "File Save Verification", System.Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Return
                End If
                SpreadWrapper1.ActiveSheet.ClearSelection()
                SpreadWrapper1.ApplyOverridesToBase()
                Cursor.Current = Cursors.WaitCursor
                If SpreadWrapper1.Save(sDlg.FileName, False) = False Then
                    MessageBox.Show("Unable to save external file.", "Spread.Net Designer")
                Else
                    ' Runs only after a successful XML save, as a follow-up pass on the written
                    ' file.
                    SpreadWrapper1.FixSaveAsBaseType(sDlg.FileName)
                End If
                Cursor.Current = Cursors.Default
                SpreadWrapper1.ResetOverrides()
            End If
        End If

    End Sub

    ' RenameSheetInPlace#3

    Private Sub RenameSheetInPlace(ByVal sheetIndex As Integer)
        'NOTE: can't rename sheet while a cell is being edited directly in the spread
        Dim rect As Rectangle
        ' The tab rectangle is in the spreadsheet control's coordinates; the text box is then
        ' moved down by the caption and menu heights less 3 pixels so it sits over the tab on the
        ' form.
        rect = SpreadWrapper1.GetSheetTabRectangle(sheetIndex)

        RenameTextBox.AutoSize = False
        RenameTextBox.BorderStyle = BorderStyle.FixedSingle
        RenameTextBox.Left = rect.Left
        RenameTextBox.Top = rect.Top + SystemInformation.CaptionHeight + SystemInformation.MenuHeight - 3
        RenameTextBox.Width = rect.Width
        RenameTextBox.Height = rect.Height

        ' Starts from the active sheet's name, assuming sheetIndex is the active sheet, and
        ' selects all of it so typing replaces it.
        RenameTextBox.Text = SpreadWrapper1.ActiveSheet.SheetName
        RenameTextBox.SelectAll()
        RenameTextBox.Visible = True
        RenameTextBox.BringToFront()
        ' The text box becomes visible and focused for editing; the code that commits or discards
        ' the edit is handled elsewhere.
        RenameTextBox.Focus()
    End Sub

    ' CheckAutoGenerateColumns
    Private Function CheckAutoGenerateColumns() As Boolean
        Dim sv As SheetView
        Dim sheetIndex As Integer
        Dim colIndex As Integer
        Dim i As Integer

        Dim result As DialogResult

        Dim dt As System.Data.DataTable = Nothing
        Dim ds As DataSet
        Dim dataMember As String
        Dim idssColumnMap As IDataSourceSupport
        Dim columnNames As String()

        ' Checks each data-bound sheet whose AutoGenerateColumns is on and whose column bindings
        ' differ from the default one-to-one mapping; it returns True only if the user chose
        ' Cancel, which ApplyChanges treats as aborting the apply.
        For sheetIndex = 0 To SpreadWrapper1.Sheets.Count - 1
            sv = SpreadWrapper1.Sheets(sheetIndex)
            dt = Nothing

            If Not IsNothing(sv.DataSource) And sv.AutoGenerateColumns = True Then
                ' Finds the DataTable behind the source: a DataTable is used as is, a DataSet
                ' gives the table named by DataMember or its first table when DataMember is empty
                ' or Nothing, and a DataView gives its underlying Table.
                If TypeOf (sv.DataSource) Is System.Data.DataTable Then
                    dt = sv.DataSource
                ElseIf TypeOf (sv.DataSource) Is System.Data.DataSet Then
                    ds = sv.DataSource
                    dataMember = sv.DataMember
                    If Not IsNothing(dataMember) Then
                        If dataMember.Length > 0 Then
                            dt = ds.Tables(dataMember)
                        Else
                            dt = ds.Tables(0)
                        End If
                    Else
                        dt = ds.Tables(0)
                    End If
                ElseIf TypeOf (sv.DataSource) Is DataView Then
                    ' bugzilla 11141
                    dt = CType(sv.DataSource, DataView).Table
                End If

                ' Checks only when the sheet's data model exposes IDataSourceSupport; other models
                ' are skipped.
                If Not IsNothing(dt) And TypeOf (sv.Models.Data) Is IDataSourceSupport Then
                    idssColumnMap = CType(sv.Models.Data, IDataSourceSupport)
                    ' changed from sv.ColumnCount to dt.Columns.Count
                    For colIndex = 0 To dt.Columns.Count - 1
                        ' A column that is unbound, or bound to a name other than its own table
                        ' column, counts as custom; for example, with table columns Id and Name
                        ' and model column 1 bound to Title, the prompt appears at index 1.
                        If idssColumnMap.IsColumnBound(colIndex) = False Or dt.Columns(colIndex).ColumnName <> idssColumnMap.GetDataColumnName(colIndex) Then

                            result = MessageBox.Show(Me, "One or more columns in the sheet at index " + sheetIndex.ToString + " has been bound to a non-default data field, but the AutoGenerateColumns property for the SheetView is set to True.  Do you want to change it to False?  If you say No, then your custom column bindings will be lost.", "Change AutoGenerateColumns?", MessageBoxButtons.YesNoCancel)

                            ' No or Cancel leaves AutoGenerateColumns on for this sheet and ends
                            ' its column scan.
                            If result <> Windows.Forms.DialogResult.Yes Then
                                Exit For
                            End If

                            ' The current binding name of every sheet column is captured before
                            ' AutoGenerateColumns is turned off and then written back, so the
                            ' bindings in effect at the prompt are what remain bound.
                            ReDim columnNames(sv.ColumnCount)
                            For i = 0 To sv.ColumnCount - 1
                                columnNames(i) = idssColumnMap.GetDataColumnName(i)
                            Next i

                            idssColumnMap.AutoGenerateColumns = False

                            For i = 0 To sv.ColumnCount - 1
                                idssColumnMap.SetModelDataColumn(i, columnNames(i))
                            Next i

                            Exit For
                        End If
                    Next colIndex
                End If
                ' Cancel also stops the scan of the remaining sheets.
                If result = Windows.Forms.DialogResult.Cancel Then
                    Exit For
                End If
            End If
        Next sheetIndex


        Return (result = Windows.Forms.DialogResult.Cancel)
    End Function

    ' ApplyChanges#8
    Private Function ApplyChanges(ByVal dataOnly As Boolean) As Boolean

        Dim DS() As Object
        Dim i As Integer

        ' The attached control must be an FpSpread; the designer's spreadsheet is copied into it
        ' through a memory stream, and the method returns False only when the user cancels the
        ' AutoGenerateColumns prompt.
        Dim w As FpSpread = control
        Cursor.Current = Cursors.WaitCursor
        Dim ms As New System.IO.MemoryStream

        If CheckAutoGenerateColumns() = True Then
            ' user selected Cancel
            Return False
        End If

        ' Each sheet's DataSource is saved by index before the control reloads from the stream,
        ' and each is assigned back to the sheet at the same index after the reload.
        ReDim DS(w.Sheets.Count)
        For i = 0 To w.Sheets.Count - 1
            DS(i) = w.Sheets(i).DataSource
        Next i

        SpreadWrapper1.ApplyOverridesToBase()

        ' Save leaves the stream at its end, so it is rewound before the fix-up pass and again
        ' before the control reads it.
        SpreadWrapper1.Save(ms, dataOnly)
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        SpreadWrapper1.FixSaveAsBaseTypeMemoryStream(ms)

        ms.Seek(0, System.IO.SeekOrigin.Begin)
        w.Open(ms)
        ' If the loaded stream has more sheets than were saved, the array grows and the extra
        ' sheets get a Nothing DataSource.
        If w.Sheets.Count > DS.Length Then ReDim Preserve DS(w.Sheets.Count)
        For i = 0 To w.Sheets.Count - 1
            w.Sheets(i).DataSource = DS(i)
        Next i
        w.ActiveSheet.ClearSelection()
        ' should nuke the extra views after load if ApplySplits is false at designer runtime
        If Not invokedStandAlone And Not Me.MenuPrefsApplySplits.Checked Then w.RemoveViewport(-1, -1)

        ms.Close()

        Cursor.Current = Cursors.Default

        ' With the apply finished, the designer's overrides are reset and the pane, sheet and
        ' style counts are recorded as the new baseline, and the form is marked clean with an OK
        ' result.
        SpreadWrapper1.ResetOverrides()

        rowPaneCount = SpreadWrapper1.GetRowViewportCount()
        colPaneCount = SpreadWrapper1.GetColumnViewportCount()
        sheetCount = SpreadWrapper1.Sheets.Count
        styleCount = SpreadWrapper1.NamedStyles.Count

        myDialogResult = Windows.Forms.DialogResult.OK
        isDirty = False
        Return True
    End Function

    'ResetSpreadToInitialSettings#9
    Private Sub ResetSpreadToInitialSettings(ByVal reloadFromControl As Boolean)

        ' Rebuilds the designer's spreadsheet: it optionally reloads from the attached control,
        ' then removes every sheet and adds it back with its row and column viewports recreated,
        ' and finally re-arms listeners and overrides and records baseline counts.
        Dim activeExtent As ViewportInfo
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim activeSheetIndex As Integer
        Dim startMemStream As System.IO.MemoryStream

        Dim startSpread As FpSpread


        SpreadWrapper1.IgnoreSheetChangedEvent = True


        SpreadWrapper1.ActiveSheet.SetActiveCell(0, 0)
        ' Only in attached mode: the control is serialized into a memory stream and loaded into
        ' the designer, which discards any unapplied designer edits.
        If reloadFromControl = True And Not invokedStandAlone Then
            Cursor.Current = Cursors.WaitCursor
            startSpread = control
            startMemStream = New System.IO.MemoryStream
            startSpread.Save(startMemStream, False)
            startMemStream.Seek(0, System.IO.SeekOrigin.Begin)
            SpreadWrapper1.Open(startMemStream)
            SpreadWrapper1.ActiveSheet.ClearSelection()
            Cursor.Current = Cursors.Default
            startMemStream.Close()
            isDirty = False
        End If

        ' begin save all sheets, all viewports, all dim sizes into a memory structure...
        activeSheetIndex = SpreadWrapper1.ActiveSheetIndex
        Dim copySheetList(SpreadWrapper1.Sheets.Count - 1)
        Dim rowExtents(SpreadWrapper1.Sheets.Count - 1)
        Dim colExtents(SpreadWrapper1.Sheets.Count - 1)

        Dim curSheet As FarPoint.SpreadWrapper.SheetViewWrapper
        ' Per sheet, a wrapper of the sheet plus lists of row and column viewport extents are
        ' recorded; ActiveSheetIndex is switched to each sheet because the viewport getters read
        ' from the active sheet.
        For i = 0 To SpreadWrapper1.Sheets.Count - 1
            curSheet = New FarPoint.SpreadWrapper.SheetViewWrapper(SpreadWrapper1.Sheets(i))
            copySheetList(i) = curSheet
            SpreadWrapper1.ActiveSheetIndex = i
            rowExtents(i) = New ArrayList
            colExtents(i) = New ArrayList

            ' save row viewport extents
            For j = 0 To SpreadWrapper1.GetRowViewportCount() - 1
                activeExtent.extentA = SpreadWrapper1.GetViewportTopRow(j)
                activeExtent.extentB = SpreadWrapper1.GetViewportBottomRow(j)
                activeExtent.prefSize = SpreadWrapper1.GetViewportPreferredHeight(j)
                CType(rowExtents(i), ArrayList).Add(activeExtent)
            Next j

            ' save column viewport extents
            For k = 0 To SpreadWrapper1.GetColumnViewportCount() - 1
                activeExtent.extentA = SpreadWrapper1.GetViewportLeftColumn(k)
                activeExtent.extentB = SpreadWrapper1.GetViewportRightColumn(k)
                activeExtent.prefSize = SpreadWrapper1.GetViewportPreferredWidth(k)
                CType(colExtents(i), ArrayList).Add(activeExtent)
            Next k

        Next i
        SpreadWrapper1.ActiveSheetIndex = activeSheetIndex

        ' SAVED!

        ' begin removing all sheets...
        SpreadWrapper1.SheetModelListeners(SpreadWrapper1.ActiveSheet, False)
        SpreadWrapper1.Sheets.Clear()
        ' DONE!

        'restore to original state...(make room)
        For i = 0 To copySheetList.Length - 1
            SpreadWrapper1.Sheets.Add(copySheetList(i))
            SpreadWrapper1.ActiveSheetIndex = i

            Dim aRowList As ArrayList
            aRowList = rowExtents(i)
            ' A sheet already has one viewport, so each list adds one fewer than it holds: with
            ' three saved row panes, viewports are added at 0 and 1, making three. Only the top
            ' row (or left column) and the preferred size are restored, and nothing is applied
            ' from the last saved entry.
            For j = 0 To aRowList.Count - 1
                activeExtent = aRowList(j)
                If j < aRowList.Count - 1 Then
                    SpreadWrapper1.AddViewport(j, -1)
                    SpreadWrapper1.SetViewportTopRow(j, activeExtent.extentA)
                    SpreadWrapper1.SetViewportPreferredHeight(j, activeExtent.prefSize)
                End If
            Next j

            Dim aColList As ArrayList
            aColList = colExtents(i)
            For k = 0 To aColList.Count - 1
                activeExtent = aColList(k)
                If k < aColList.Count - 1 Then
                    SpreadWrapper1.AddViewport(-1, k)
                    SpreadWrapper1.SetViewportLeftColumn(k, activeExtent.extentA)
                    SpreadWrapper1.SetViewportPreferredWidth(k, activeExtent.prefSize)
                End If
            Next k
        Next i

        SpreadWrapper1.ActiveSheetIndex = activeSheetIndex
        ' Closes initialization on the spreadsheet control after the sheets and viewports have
        ' been rebuilt.
        CType(SpreadWrapper1, ISupportInitialize).EndInit()
        SpreadWrapper1.SheetModelListeners(SpreadWrapper1.ActiveSheet, True)

        ' Need to re-establish the overrides after a spread reset
        SpreadWrapper1.SetOverridesFromBase()
        SpreadWrapper1.ResetOverrides()

        ' Selects the spreadsheet as the edited object and hides the cell-specific context menu
        ' items so the menu matches that selection.
        ChangeSelectedObject(SelectedItem.Spread)
        ContextSeparator2.Visible = False
        ContextInsert.Visible = False
        ContextDelete.Visible = False
        ContextColumnWidth.Visible = False
        ContextRowHeight.Visible = False
        ContextHide.Visible = False
        ContextUnHide.Visible = False
        SpreadWrapper1.ContextMenu = SpreadContextMenu
        ' NOTE: reset does not cause sheet changed event to fire, by design...
        rowPaneCount = SpreadWrapper1.GetRowViewportCount()
        colPaneCount = SpreadWrapper1.GetColumnViewportCount()
        sheetCount = SpreadWrapper1.Sheets.Count
        styleCount = SpreadWrapper1.NamedStyles.Count

        SpreadWrapper1.IgnoreSheetChangedEvent = False
        isDirty = False
    End Sub

    ' SpreadReset#16
    Private Sub SpreadReset()
        ' Only Yes, which is not the default button, continues with the reset.
        If MessageBox.Show("Are you sure you want to reset the spreadsheet? You will lose all custom settings.", "Spreadsheet Reset Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            SpreadWrapper1.Reset()

            ' After the reset, the active sheet is named Sheet1.
            SpreadWrapper1.ActiveSheet.SheetName = "Sheet1"

            ResetSpreadToInitialSettings(False)
            ' The rebuild clears isDirty, so it is set afterward to mark the reset spreadsheet as
            ' changed.
            isDirty = True
        End If
    End Sub

#End Region

End Class
