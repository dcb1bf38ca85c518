Imports FarPoint.Win.Spread
Imports FarPoint.SpreadWrapper


Partial Class HeaderEditForm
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

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Friend WithEvents MenuItem_Reset As System.Windows.Forms.MenuItem
    Friend WithEvents propgrid_contextmenu As System.Windows.Forms.ContextMenu
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents HeaderApplyBtn As System.Windows.Forms.Button
    Friend WithEvents FpSpread1_Sheet1 As SheetView
    Friend WithEvents HiddenSpread_Sheet1 As FarPoint.SpreadWrapper.SheetViewWrapper
    Friend WithEvents FpSpread1 As FpSpread
    Friend WithEvents HiddenSpread As FarPoint.SpreadWrapper.SpreadWrapper
    Friend WithEvents SizeLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents SizeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IndexLabel As System.Windows.Forms.Label
    Friend WithEvents IndexTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IndexSpinScroll As System.Windows.Forms.VScrollBar
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents HeaderCancelBtn As System.Windows.Forms.Button
    Friend WithEvents HeaderOKBtn As System.Windows.Forms.Button
    Friend WithEvents HeaderNumberSpinScroll As System.Windows.Forms.VScrollBar
    Friend WithEvents HeaderNumberSpin As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.HeaderLabel1 = New System.Windows.Forms.Label
        Me.HeaderOKBtn = New System.Windows.Forms.Button
        Me.HeaderCancelBtn = New System.Windows.Forms.Button
        Me.HeaderNumberSpin = New System.Windows.Forms.TextBox
        Me.HeaderNumberSpinScroll = New System.Windows.Forms.VScrollBar
        Me.propgrid_contextmenu = New System.Windows.Forms.ContextMenu
        Me.MenuItem_Reset = New System.Windows.Forms.MenuItem
        Me.IndexSpinScroll = New System.Windows.Forms.VScrollBar
        Me.IndexTextBox = New System.Windows.Forms.TextBox
        Me.IndexLabel = New System.Windows.Forms.Label
        Me.SizeTextBox = New System.Windows.Forms.TextBox
        Me.SizeLabel = New System.Windows.Forms.Label
        Me.HiddenSpread = New FarPoint.SpreadWrapper.SpreadWrapper
        Me.HiddenSpread_Sheet1 = New FarPoint.SpreadWrapper.SheetViewWrapper
        Me.HeaderApplyBtn = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid
        CType(Me.HiddenSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HiddenSpread_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HeaderLabel1
        '
        Me.HeaderLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HeaderLabel1.Location = New System.Drawing.Point(5, 3)
        Me.HeaderLabel1.Name = "HeaderLabel1"
        Me.HeaderLabel1.Size = New System.Drawing.Size(293, 22)
        Me.HeaderLabel1.TabIndex = 4
        Me.HeaderLabel1.Text = "Apply to &Column"
        Me.HeaderLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HeaderOKBtn
        '
        Me.HeaderOKBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderOKBtn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HeaderOKBtn.Location = New System.Drawing.Point(128, 414)
        Me.HeaderOKBtn.Name = "HeaderOKBtn"
        Me.HeaderOKBtn.Size = New System.Drawing.Size(88, 27)
        Me.HeaderOKBtn.TabIndex = 2
        Me.HeaderOKBtn.Text = "OK"
        '
        'HeaderCancelBtn
        '
        Me.HeaderCancelBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderCancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HeaderCancelBtn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HeaderCancelBtn.Location = New System.Drawing.Point(224, 414)
        Me.HeaderCancelBtn.Name = "HeaderCancelBtn"
        Me.HeaderCancelBtn.Size = New System.Drawing.Size(88, 27)
        Me.HeaderCancelBtn.TabIndex = 3
        Me.HeaderCancelBtn.Text = "Cancel"
        '
        'HeaderNumberSpin
        '
        Me.HeaderNumberSpin.Location = New System.Drawing.Point(304, 4)
        Me.HeaderNumberSpin.Name = "HeaderNumberSpin"
        Me.HeaderNumberSpin.Size = New System.Drawing.Size(67, 20)
        Me.HeaderNumberSpin.TabIndex = 5
        Me.HeaderNumberSpin.Text = ""
        '
        'HeaderNumberSpinScroll
        '
        Me.HeaderNumberSpinScroll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HeaderNumberSpinScroll.LargeChange = 1
        Me.HeaderNumberSpinScroll.Location = New System.Drawing.Point(372, 2)
        Me.HeaderNumberSpinScroll.Name = "HeaderNumberSpinScroll"
        Me.HeaderNumberSpinScroll.Size = New System.Drawing.Size(13, 25)
        Me.HeaderNumberSpinScroll.TabIndex = 6
        '
        'propgrid_contextmenu
        '
        Me.propgrid_contextmenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Reset})
        '
        'MenuItem_Reset
        '
        Me.MenuItem_Reset.Index = 0
        Me.MenuItem_Reset.Text = "Reset Selected Property"
        '
        'IndexSpinScroll
        '
        Me.IndexSpinScroll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.IndexSpinScroll.LargeChange = 1
        Me.IndexSpinScroll.Location = New System.Drawing.Point(372, 29)
        Me.IndexSpinScroll.Name = "IndexSpinScroll"
        Me.IndexSpinScroll.Size = New System.Drawing.Size(13, 25)
        Me.IndexSpinScroll.TabIndex = 9
        '
        'IndexTextBox
        '
        Me.IndexTextBox.Location = New System.Drawing.Point(304, 29)
        Me.IndexTextBox.Name = "IndexTextBox"
        Me.IndexTextBox.Size = New System.Drawing.Size(67, 20)
        Me.IndexTextBox.TabIndex = 8
        Me.IndexTextBox.Text = ""
        '
        'IndexLabel
        '
        Me.IndexLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.IndexLabel.Location = New System.Drawing.Point(5, 29)
        Me.IndexLabel.Name = "IndexLabel"
        Me.IndexLabel.Size = New System.Drawing.Size(293, 22)
        Me.IndexLabel.TabIndex = 7
        Me.IndexLabel.Text = "&Row index within column"
        Me.IndexLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SizeTextBox
        '
        Me.SizeTextBox.Location = New System.Drawing.Point(164, 53)
        Me.SizeTextBox.Name = "SizeTextBox"
        Me.SizeTextBox.Size = New System.Drawing.Size(67, 20)
        Me.SizeTextBox.TabIndex = 11
        Me.SizeTextBox.Text = ""
        '
        'SizeLabel
        '
        Me.SizeLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SizeLabel.Location = New System.Drawing.Point(45, 53)
        Me.SizeLabel.Name = "SizeLabel"
        Me.SizeLabel.Size = New System.Drawing.Size(120, 22)
        Me.SizeLabel.TabIndex = 10
        Me.SizeLabel.Text = "&Height"
        Me.SizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HiddenSpread
        '
        Me.HiddenSpread.AllowUserFormulas = True
        Me.HiddenSpread.IgnoreSheetChangedEvent = True
        Me.HiddenSpread.Location = New System.Drawing.Point(7, 411)
        Me.HiddenSpread.Name = "HiddenSpread"
        Me.HiddenSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.HiddenSpread_Sheet1})
        Me.HiddenSpread.Size = New System.Drawing.Size(105, 32)
        Me.HiddenSpread.TabIndex = 12
        Me.HiddenSpread.Visible = False
        '
        'HiddenSpread_Sheet1
        '
        Me.HiddenSpread_Sheet1.Reset()
        Me.HiddenSpread_Sheet1.ColumnHeader.DefaultStyle.Parent = ""
        Me.HiddenSpread_Sheet1.ColumnHeaderDefaultStyleName = ""
        Me.HiddenSpread_Sheet1.RowHeader.DefaultStyle.Parent = ""
        Me.HiddenSpread_Sheet1.RowHeaderDefaultStyleName = ""
        Me.HiddenSpread_Sheet1.SheetName = "Sheet1"
        '
        'HeaderApplyBtn
        '
        Me.HeaderApplyBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderApplyBtn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HeaderApplyBtn.Location = New System.Drawing.Point(320, 414)
        Me.HeaderApplyBtn.Name = "HeaderApplyBtn"
        Me.HeaderApplyBtn.Size = New System.Drawing.Size(88, 27)
        Me.HeaderApplyBtn.TabIndex = 13
        Me.HeaderApplyBtn.Text = "Apply"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.FpSpread1, Me.Splitter1, Me.PropertyGrid1})
        Me.Panel1.Location = New System.Drawing.Point(0, 88)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(424, 320)
        Me.Panel1.TabIndex = 14
        '
        'FpSpread1
        '
        Me.FpSpread1.AutoClipboard = False
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.Size = New System.Drawing.Size(424, 109)
        Me.FpSpread1.TabIndex = 2
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.ColumnCount = 1
        Me.FpSpread1_Sheet1.RowCount = 1
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        '
        'Splitter1
        '
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 109)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(424, 3)
        Me.Splitter1.TabIndex = 5
        Me.Splitter1.TabStop = False
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.CommandsVisibleIfAvailable = True
        Me.PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PropertyGrid1.LargeButtons = False
        Me.PropertyGrid1.LineColor = System.Drawing.SystemColors.ScrollBar
        Me.PropertyGrid1.Location = New System.Drawing.Point(0, 112)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.PropertySort = System.Windows.Forms.PropertySort.Alphabetical
        Me.PropertyGrid1.Size = New System.Drawing.Size(424, 208)
        Me.PropertyGrid1.TabIndex = 3
        Me.PropertyGrid1.Text = "PropertyGrid1"
        Me.PropertyGrid1.ToolbarVisible = False
        Me.PropertyGrid1.ViewBackColor = System.Drawing.SystemColors.Window
        Me.PropertyGrid1.ViewForeColor = System.Drawing.SystemColors.WindowText
        '
        'HeaderEditForm
        '
        Me.AcceptButton = Me.HeaderOKBtn
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.HeaderCancelBtn
        Me.ClientSize = New System.Drawing.Size(424, 447)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.HeaderApplyBtn, Me.HiddenSpread, Me.SizeTextBox, Me.SizeLabel, Me.IndexSpinScroll, Me.IndexTextBox, Me.IndexLabel, Me.HeaderNumberSpinScroll, Me.HeaderNumberSpin, Me.HeaderCancelBtn, Me.HeaderOKBtn, Me.HeaderLabel1})
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "HeaderEditForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Header Editor"
        CType(Me.HiddenSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HiddenSpread_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
