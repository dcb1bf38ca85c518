Partial Class BorderEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents BorderHelpBtn As System.Windows.Forms.Button
    Friend WithEvents FpSpread1_Sheet4 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread1_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread1_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents BorderClear_BorderBtn As System.Windows.Forms.Button
    Friend WithEvents BorderCustom_Border As System.Windows.Forms.Button
    Friend WithEvents BorderCancelBtn As System.Windows.Forms.Button
    Friend WithEvents BorderOkBtn As System.Windows.Forms.Button
    Friend WithEvents BorderLabel_Notes As System.Windows.Forms.Label
    Friend WithEvents Preset_None As System.Windows.Forms.Button
    Friend WithEvents Border_Preview As System.Windows.Forms.PictureBox
    Friend WithEvents BorderLabel_Inside As System.Windows.Forms.Label
    Friend WithEvents Border_Top As System.Windows.Forms.Button
    Friend WithEvents BorderLabel_Outline As System.Windows.Forms.Label
    Friend WithEvents Border_Bottom As System.Windows.Forms.Button
    Friend WithEvents Border_Left As System.Windows.Forms.Button
    Friend WithEvents Border_Right As System.Windows.Forms.Button
    Friend WithEvents BorderLabel_None As System.Windows.Forms.Label
    Friend WithEvents Preset_Outline As System.Windows.Forms.Button
    Friend WithEvents Preset_Inside As System.Windows.Forms.Button
    Friend WithEvents BorderLabel_Border As System.Windows.Forms.Label
    Friend WithEvents Border_Horizontal As System.Windows.Forms.Button
    Friend WithEvents Border_Vertical As System.Windows.Forms.Button
    Friend WithEvents ListView_Style As System.Windows.Forms.ListView
    Friend WithEvents BorderLabel_Style As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents StyleColorSelect As System.Windows.Forms.Button
    Friend WithEvents BorderLabel_Color As System.Windows.Forms.Label
    Friend WithEvents StyleColor As System.Windows.Forms.PictureBox
    Friend WithEvents BorderLabel_Presets As System.Windows.Forms.Label
    Friend WithEvents BorderLineGroupBox As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BorderLabel_Presets = New System.Windows.Forms.Label()
        Me.Preset_None = New System.Windows.Forms.Button()
        Me.Preset_Outline = New System.Windows.Forms.Button()
        Me.Preset_Inside = New System.Windows.Forms.Button()
        Me.BorderLabel_None = New System.Windows.Forms.Label()
        Me.BorderLabel_Outline = New System.Windows.Forms.Label()
        Me.BorderLabel_Inside = New System.Windows.Forms.Label()
        Me.BorderLabel_Border = New System.Windows.Forms.Label()
        Me.Border_Top = New System.Windows.Forms.Button()
        Me.Border_Horizontal = New System.Windows.Forms.Button()
        Me.Border_Bottom = New System.Windows.Forms.Button()
        Me.Border_Left = New System.Windows.Forms.Button()
        Me.Border_Vertical = New System.Windows.Forms.Button()
        Me.Border_Right = New System.Windows.Forms.Button()
        Me.Border_Preview = New System.Windows.Forms.PictureBox()
        Me.BorderLabel_Notes = New System.Windows.Forms.Label()
        Me.BorderLineGroupBox = New System.Windows.Forms.GroupBox()
        Me.BorderLabel_Style = New System.Windows.Forms.Label()
        Me.ListView_Style = New System.Windows.Forms.ListView()
        Me.BorderLabel_Color = New System.Windows.Forms.Label()
        Me.StyleColor = New System.Windows.Forms.PictureBox()
        Me.StyleColorSelect = New System.Windows.Forms.Button()
        Me.BorderOkBtn = New System.Windows.Forms.Button()
        Me.BorderCancelBtn = New System.Windows.Forms.Button()
        Me.BorderHelpBtn = New System.Windows.Forms.Button()
        Me.BorderCustom_Border = New System.Windows.Forms.Button()
        Me.BorderClear_BorderBtn = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread1_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread1_Sheet3 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread1_Sheet4 = New FarPoint.Win.Spread.SheetView()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BorderLineGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(64, 12)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList3
        '
        Me.ImageList3.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList3.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        '
        'BorderLabel_Presets
        '
        Me.BorderLabel_Presets.Location = New System.Drawing.Point(8, 8)
        Me.BorderLabel_Presets.Name = "BorderLabel_Presets"
        Me.BorderLabel_Presets.Size = New System.Drawing.Size(320, 16)
        Me.BorderLabel_Presets.TabIndex = 0
        Me.BorderLabel_Presets.Text = "Presets"
        '
        'Preset_None
        '
        Me.Preset_None.Location = New System.Drawing.Point(40, 28)
        Me.Preset_None.Name = "Preset_None"
        Me.Preset_None.Size = New System.Drawing.Size(40, 40)
        Me.Preset_None.TabIndex = 1
        '
        'Preset_Outline
        '
        Me.Preset_Outline.Location = New System.Drawing.Point(128, 28)
        Me.Preset_Outline.Name = "Preset_Outline"
        Me.Preset_Outline.Size = New System.Drawing.Size(40, 40)
        Me.Preset_Outline.TabIndex = 2
        '
        'Preset_Inside
        '
        Me.Preset_Inside.Location = New System.Drawing.Point(216, 28)
        Me.Preset_Inside.Name = "Preset_Inside"
        Me.Preset_Inside.Size = New System.Drawing.Size(40, 40)
        Me.Preset_Inside.TabIndex = 3
        '
        'BorderLabel_None
        '
        Me.BorderLabel_None.Location = New System.Drawing.Point(24, 72)
        Me.BorderLabel_None.Name = "BorderLabel_None"
        Me.BorderLabel_None.Size = New System.Drawing.Size(72, 16)
        Me.BorderLabel_None.TabIndex = 4
        Me.BorderLabel_None.Text = "None"
        Me.BorderLabel_None.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BorderLabel_Outline
        '
        Me.BorderLabel_Outline.Location = New System.Drawing.Point(112, 72)
        Me.BorderLabel_Outline.Name = "BorderLabel_Outline"
        Me.BorderLabel_Outline.Size = New System.Drawing.Size(72, 16)
        Me.BorderLabel_Outline.TabIndex = 5
        Me.BorderLabel_Outline.Text = "Outline"
        Me.BorderLabel_Outline.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BorderLabel_Inside
        '
        Me.BorderLabel_Inside.Location = New System.Drawing.Point(200, 72)
        Me.BorderLabel_Inside.Name = "BorderLabel_Inside"
        Me.BorderLabel_Inside.Size = New System.Drawing.Size(72, 16)
        Me.BorderLabel_Inside.TabIndex = 6
        Me.BorderLabel_Inside.Text = "Inside"
        Me.BorderLabel_Inside.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BorderLabel_Border
        '
        Me.BorderLabel_Border.Location = New System.Drawing.Point(8, 96)
        Me.BorderLabel_Border.Name = "BorderLabel_Border"
        Me.BorderLabel_Border.Size = New System.Drawing.Size(320, 16)
        Me.BorderLabel_Border.TabIndex = 7
        Me.BorderLabel_Border.Text = "Border"
        '
        'Border_Top
        '
        Me.Border_Top.Location = New System.Drawing.Point(16, 120)
        Me.Border_Top.Name = "Border_Top"
        Me.Border_Top.Size = New System.Drawing.Size(28, 24)
        Me.Border_Top.TabIndex = 8
        Me.Border_Top.Text = "T"
        '
        'Border_Horizontal
        '
        Me.Border_Horizontal.Location = New System.Drawing.Point(16, 183)
        Me.Border_Horizontal.Name = "Border_Horizontal"
        Me.Border_Horizontal.Size = New System.Drawing.Size(28, 24)
        Me.Border_Horizontal.TabIndex = 9
        Me.Border_Horizontal.Text = "H"
        '
        'Border_Bottom
        '
        Me.Border_Bottom.Location = New System.Drawing.Point(16, 246)
        Me.Border_Bottom.Name = "Border_Bottom"
        Me.Border_Bottom.Size = New System.Drawing.Size(28, 24)
        Me.Border_Bottom.TabIndex = 10
        Me.Border_Bottom.Text = "B"
        '
        'Border_Left
        '
        Me.Border_Left.Location = New System.Drawing.Point(56, 278)
        Me.Border_Left.Name = "Border_Left"
        Me.Border_Left.Size = New System.Drawing.Size(28, 24)
        Me.Border_Left.TabIndex = 11
        Me.Border_Left.Text = "L"
        '
        'Border_Vertical
        '
        Me.Border_Vertical.Location = New System.Drawing.Point(142, 278)
        Me.Border_Vertical.Name = "Border_Vertical"
        Me.Border_Vertical.Size = New System.Drawing.Size(28, 24)
        Me.Border_Vertical.TabIndex = 12
        Me.Border_Vertical.Text = "V"
        '
        'Border_Right
        '
        Me.Border_Right.Location = New System.Drawing.Point(228, 278)
        Me.Border_Right.Name = "Border_Right"
        Me.Border_Right.Size = New System.Drawing.Size(28, 24)
        Me.Border_Right.TabIndex = 13
        Me.Border_Right.Text = "R"
        '
        'Border_Preview
        '
        Me.Border_Preview.Location = New System.Drawing.Point(56, 120)
        Me.Border_Preview.Name = "Border_Preview"
        Me.Border_Preview.Size = New System.Drawing.Size(200, 150)
        Me.Border_Preview.TabIndex = 14
        Me.Border_Preview.TabStop = False
        Me.Border_Preview.Visible = False
        '
        'FpSpread1
        '
        Me.FpSpread1.AutoClipboard = False
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread1.Location = New System.Drawing.Point(56, 120)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1, Me.FpSpread1_Sheet2, Me.FpSpread1_Sheet3, Me.FpSpread1_Sheet4})
        Me.FpSpread1.Size = New System.Drawing.Size(200, 150)
        Me.FpSpread1.TabIndex = 15
        Me.FpSpread1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.ColumnCount = 5
        Me.FpSpread1_Sheet1.RowCount = 5
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.FpSpread1_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.FpSpread1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 8!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 8!
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 168!
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 8!
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 8!
        Me.FpSpread1_Sheet1.Rows.Get(0).Height = 8!
        Me.FpSpread1_Sheet1.Rows.Get(1).Height = 8!
        Me.FpSpread1_Sheet1.Rows.Get(2).Height = 118!
        Me.FpSpread1_Sheet1.Rows.Get(3).Height = 8!
        Me.FpSpread1_Sheet1.Rows.Get(4).Height = 8!
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        '
        'FpSpread1_Sheet2
        '
        Me.FpSpread1_Sheet2.Reset()
        Me.FpSpread1_Sheet2.ColumnCount = 5
        Me.FpSpread1_Sheet2.RowCount = 8
        Me.FpSpread1_Sheet2.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet2.RowHeader.Visible = False
        Me.FpSpread1_Sheet2.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.FpSpread1_Sheet2.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.FpSpread1_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.FpSpread1_Sheet2.Columns.Get(0).Width = 8!
        Me.FpSpread1_Sheet2.Columns.Get(1).Width = 8!
        Me.FpSpread1_Sheet2.Columns.Get(2).Width = 168!
        Me.FpSpread1_Sheet2.Columns.Get(3).Width = 8!
        Me.FpSpread1_Sheet2.Columns.Get(4).Width = 8!
        Me.FpSpread1_Sheet2.Rows.Get(0).Height = 8!
        Me.FpSpread1_Sheet2.Rows.Get(1).Height = 8!
        Me.FpSpread1_Sheet2.Rows.Get(2).Height = 29.5!
        Me.FpSpread1_Sheet2.Rows.Get(3).Height = 29.5!
        Me.FpSpread1_Sheet2.Rows.Get(4).Height = 29.5!
        Me.FpSpread1_Sheet2.Rows.Get(5).Height = 29.5!
        Me.FpSpread1_Sheet2.Rows.Get(6).Height = 8!
        Me.FpSpread1_Sheet2.Rows.Get(7).Height = 8!
        Me.FpSpread1_Sheet2.AddSpanCell(2, 2, 2, 1)
        Me.FpSpread1_Sheet2.AddSpanCell(4, 2, 2, 1)
        Me.FpSpread1_Sheet2.SheetName = "Sheet2"
        '
        'FpSpread1_Sheet3
        '
        Me.FpSpread1_Sheet3.Reset()
        Me.FpSpread1_Sheet3.ColumnCount = 8
        Me.FpSpread1_Sheet3.RowCount = 5
        Me.FpSpread1_Sheet3.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet3.RowHeader.Visible = False
        Me.FpSpread1_Sheet3.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.FpSpread1_Sheet3.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.FpSpread1_Sheet3.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.FpSpread1_Sheet3.Columns.Get(0).Width = 8!
        Me.FpSpread1_Sheet3.Columns.Get(1).Width = 8!
        Me.FpSpread1_Sheet3.Columns.Get(2).Width = 42!
        Me.FpSpread1_Sheet3.Columns.Get(3).Width = 42!
        Me.FpSpread1_Sheet3.Columns.Get(4).Width = 42!
        Me.FpSpread1_Sheet3.Columns.Get(5).Width = 42!
        Me.FpSpread1_Sheet3.Columns.Get(6).Width = 8!
        Me.FpSpread1_Sheet3.Columns.Get(7).Width = 8!
        Me.FpSpread1_Sheet3.Rows.Get(0).Height = 8!
        Me.FpSpread1_Sheet3.Rows.Get(1).Height = 8!
        Me.FpSpread1_Sheet3.Rows.Get(2).Height = 118!
        Me.FpSpread1_Sheet3.Rows.Get(3).Height = 8!
        Me.FpSpread1_Sheet3.Rows.Get(4).Height = 8!
        Me.FpSpread1_Sheet3.AddSpanCell(2, 2, 1, 2)
        Me.FpSpread1_Sheet3.AddSpanCell(2, 4, 1, 2)
        Me.FpSpread1_Sheet3.SheetName = "Sheet3"
        '
        'FpSpread1_Sheet4
        '
        Me.FpSpread1_Sheet4.Reset()
        Me.FpSpread1_Sheet4.ColumnCount = 8
        Me.FpSpread1_Sheet4.RowCount = 8
        Me.FpSpread1_Sheet4.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet4.RowHeader.Visible = False
        Me.FpSpread1_Sheet4.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.FpSpread1_Sheet4.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.FpSpread1_Sheet4.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.FpSpread1_Sheet4.Columns.Get(0).Width = 8!
        Me.FpSpread1_Sheet4.Columns.Get(1).Width = 8!
        Me.FpSpread1_Sheet4.Columns.Get(2).Width = 42!
        Me.FpSpread1_Sheet4.Columns.Get(3).Width = 42!
        Me.FpSpread1_Sheet4.Columns.Get(4).Width = 42!
        Me.FpSpread1_Sheet4.Columns.Get(5).Width = 42!
        Me.FpSpread1_Sheet4.Columns.Get(6).Width = 8!
        Me.FpSpread1_Sheet4.Columns.Get(7).Width = 8!
        Me.FpSpread1_Sheet4.Rows.Get(0).Height = 8!
        Me.FpSpread1_Sheet4.Rows.Get(1).Height = 8!
        Me.FpSpread1_Sheet4.Rows.Get(2).Height = 29.5!
        Me.FpSpread1_Sheet4.Rows.Get(3).Height = 29.5!
        Me.FpSpread1_Sheet4.Rows.Get(4).Height = 29.5!
        Me.FpSpread1_Sheet4.Rows.Get(5).Height = 29.5!
        Me.FpSpread1_Sheet4.Rows.Get(6).Height = 8!
        Me.FpSpread1_Sheet4.Rows.Get(7).Height = 8!
        Me.FpSpread1_Sheet4.AddSpanCell(2, 2, 2, 2)
        Me.FpSpread1_Sheet4.AddSpanCell(2, 4, 2, 2)
        Me.FpSpread1_Sheet4.AddSpanCell(4, 2, 2, 2)
        Me.FpSpread1_Sheet4.AddSpanCell(4, 4, 2, 2)
        Me.FpSpread1_Sheet4.SheetName = "Sheet4"
        '
        'BorderLabel_Notes
        '
        Me.BorderLabel_Notes.Location = New System.Drawing.Point(8, 310)
        Me.BorderLabel_Notes.Name = "BorderLabel_Notes"
        Me.BorderLabel_Notes.Size = New System.Drawing.Size(320, 32)
        Me.BorderLabel_Notes.TabIndex = 16
        Me.BorderLabel_Notes.Text = "Click the presets, the buttons or the preview to add or remove borders."
        '
        'BorderLineGroupBox
        '
        Me.BorderLineGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.BorderLabel_Style, Me.ListView_Style, Me.BorderLabel_Color, Me.StyleColor, Me.StyleColorSelect})
        Me.BorderLineGroupBox.Location = New System.Drawing.Point(340, 8)
        Me.BorderLineGroupBox.Name = "BorderLineGroupBox"
        Me.BorderLineGroupBox.Size = New System.Drawing.Size(176, 312)
        Me.BorderLineGroupBox.TabIndex = 17
        Me.BorderLineGroupBox.TabStop = False
        Me.BorderLineGroupBox.Text = "Line"
        '
        'BorderLabel_Style
        '
        Me.BorderLabel_Style.Location = New System.Drawing.Point(8, 20)
        Me.BorderLabel_Style.Name = "BorderLabel_Style"
        Me.BorderLabel_Style.Size = New System.Drawing.Size(160, 16)
        Me.BorderLabel_Style.TabIndex = 18
        Me.BorderLabel_Style.Text = "Style:"
        '
        'ListView_Style
        '
        Me.ListView_Style.HideSelection = False
        Me.ListView_Style.Location = New System.Drawing.Point(8, 40)
        Me.ListView_Style.Name = "ListView_Style"
        Me.ListView_Style.Size = New System.Drawing.Size(160, 200)
        Me.ListView_Style.SmallImageList = Me.ImageList2
        Me.ListView_Style.TabIndex = 19
        '
        'BorderLabel_Color
        '
        Me.BorderLabel_Color.Location = New System.Drawing.Point(8, 252)
        Me.BorderLabel_Color.Name = "BorderLabel_Color"
        Me.BorderLabel_Color.Size = New System.Drawing.Size(160, 16)
        Me.BorderLabel_Color.TabIndex = 20
        Me.BorderLabel_Color.Text = "Color:"
        '
        'StyleColor
        '
        Me.StyleColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.StyleColor.Location = New System.Drawing.Point(8, 274)
        Me.StyleColor.Name = "StyleColor"
        Me.StyleColor.Size = New System.Drawing.Size(120, 24)
        Me.StyleColor.TabIndex = 21
        Me.StyleColor.TabStop = False
        '
        'StyleColorSelect
        '
        Me.StyleColorSelect.Text = "..."
        Me.StyleColorSelect.Location = New System.Drawing.Point(136, 274)
        Me.StyleColorSelect.Name = "StyleColorSelect"
        Me.StyleColorSelect.Size = New System.Drawing.Size(32, 24)
        Me.StyleColorSelect.TabIndex = 22
        '
        'BorderOkBtn
        '
        Me.BorderOkBtn.Text = "OK"
        Me.BorderOkBtn.Location = New System.Drawing.Point(340, 328)
        Me.BorderOkBtn.Name = "BorderOkBtn"
        Me.BorderOkBtn.Size = New System.Drawing.Size(80, 24)
        Me.BorderOkBtn.TabIndex = 23
        '
        'BorderCancelBtn
        '
        Me.BorderCancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BorderCancelBtn.Text = "Cancel"
        Me.BorderCancelBtn.Location = New System.Drawing.Point(436, 328)
        Me.BorderCancelBtn.Name = "BorderCancelBtn"
        Me.BorderCancelBtn.Size = New System.Drawing.Size(80, 24)
        Me.BorderCancelBtn.TabIndex = 24
        '
        'BorderHelpBtn
        '
        Me.BorderHelpBtn.Text = "Help"
        Me.BorderHelpBtn.Location = New System.Drawing.Point(340, 360)
        Me.BorderHelpBtn.Name = "BorderHelpBtn"
        Me.BorderHelpBtn.Size = New System.Drawing.Size(80, 24)
        Me.BorderHelpBtn.TabIndex = 25
        '
        'BorderCustom_Border
        '
        Me.BorderCustom_Border.Text = "Custom"
        Me.BorderCustom_Border.Location = New System.Drawing.Point(436, 360)
        Me.BorderCustom_Border.Name = "BorderCustom_Border"
        Me.BorderCustom_Border.Size = New System.Drawing.Size(80, 24)
        Me.BorderCustom_Border.TabIndex = 26
        '
        'BorderClear_BorderBtn
        '
        Me.BorderClear_BorderBtn.Text = "Clear"
        Me.BorderClear_BorderBtn.Location = New System.Drawing.Point(436, 392)
        Me.BorderClear_BorderBtn.Name = "BorderClear_BorderBtn"
        Me.BorderClear_BorderBtn.Size = New System.Drawing.Size(80, 24)
        Me.BorderClear_BorderBtn.TabIndex = 27
        '
        'BorderEditor
        '
        Me.AcceptButton = Me.BorderOkBtn
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.BorderCancelBtn
        Me.ClientSize = New System.Drawing.Size(524, 424)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.BorderClear_BorderBtn, Me.BorderCustom_Border, Me.BorderHelpBtn, Me.BorderCancelBtn, Me.BorderOkBtn, Me.BorderLineGroupBox, Me.BorderLabel_Notes, Me.FpSpread1, Me.Border_Preview, Me.Border_Right, Me.Border_Vertical, Me.Border_Left, Me.Border_Bottom, Me.Border_Horizontal, Me.Border_Top, Me.BorderLabel_Border, Me.BorderLabel_Inside, Me.BorderLabel_Outline, Me.BorderLabel_None, Me.Preset_Inside, Me.Preset_Outline, Me.Preset_None, Me.BorderLabel_Presets})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BorderEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Border Editor"
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BorderLineGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
