Partial Public Class TextOptionsDlg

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
    Friend WithEvents TextOptionsFormatted As System.Windows.Forms.CheckBox
    Friend WithEvents SpecialChars As System.Windows.Forms.ListBox
    Friend WithEvents CellApply As System.Windows.Forms.Button
    Friend WithEvents ColumnApply As System.Windows.Forms.Button
    Friend WithEvents IncludeRowHdr As System.Windows.Forms.CheckBox
    Friend WithEvents RowApply As System.Windows.Forms.Button
    Friend WithEvents TextOptionsLabel1 As System.Windows.Forms.Label
    Friend WithEvents TextOptionsLabel2 As System.Windows.Forms.Label
    Friend WithEvents IncludeColumnHdr As System.Windows.Forms.CheckBox
    Friend WithEvents TextOptionsLabel3 As System.Windows.Forms.Label
    Friend WithEvents TextOptionsGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextOptionsGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextOptionsNoteArea As System.Windows.Forms.Label
    Protected WithEvents TextOptionsOKBtn As System.Windows.Forms.Button
    Protected WithEvents TextOptionsCancelBtn As System.Windows.Forms.Button
    Friend WithEvents CellDelim As System.Windows.Forms.TextBox
    Friend WithEvents RowDelim As System.Windows.Forms.TextBox
    Friend WithEvents ColumnDelim As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TextOptionsLabel1 = New System.Windows.Forms.Label
        Me.CellDelim = New System.Windows.Forms.TextBox
        Me.ColumnDelim = New System.Windows.Forms.TextBox
        Me.TextOptionsLabel2 = New System.Windows.Forms.Label
        Me.RowDelim = New System.Windows.Forms.TextBox
        Me.TextOptionsLabel3 = New System.Windows.Forms.Label
        Me.TextOptionsGroupBox1 = New System.Windows.Forms.GroupBox
        Me.RowApply = New System.Windows.Forms.Button
        Me.ColumnApply = New System.Windows.Forms.Button
        Me.CellApply = New System.Windows.Forms.Button
        Me.SpecialChars = New System.Windows.Forms.ListBox
        Me.TextOptionsGroupBox2 = New System.Windows.Forms.GroupBox
        Me.IncludeRowHdr = New System.Windows.Forms.CheckBox
        Me.IncludeColumnHdr = New System.Windows.Forms.CheckBox
        Me.TextOptionsOKBtn = New System.Windows.Forms.Button
        Me.TextOptionsCancelBtn = New System.Windows.Forms.Button
        Me.TextOptionsFormatted = New System.Windows.Forms.CheckBox
        Me.TextOptionsNoteArea = New System.Windows.Forms.Label
        Me.TextOptionsGroupBox1.SuspendLayout()
        Me.TextOptionsGroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextOptionsLabel1
        '
        Me.TextOptionsLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextOptionsLabel1.Location = New System.Drawing.Point(11, 95)
        Me.TextOptionsLabel1.Name = "TextOptionsLabel1"
        Me.TextOptionsLabel1.Size = New System.Drawing.Size(144, 23)
        Me.TextOptionsLabel1.TabIndex = 5
        Me.TextOptionsLabel1.Text = "C&ell Delimiter"
        Me.TextOptionsLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CellDelim
        '
        Me.CellDelim.Location = New System.Drawing.Point(173, 95)
        Me.CellDelim.Name = "CellDelim"
        Me.CellDelim.Size = New System.Drawing.Size(86, 20)
        Me.CellDelim.TabIndex = 6
        Me.CellDelim.Text = ""
        '
        'ColumnDelim
        '
        Me.ColumnDelim.Location = New System.Drawing.Point(173, 22)
        Me.ColumnDelim.Name = "ColumnDelim"
        Me.ColumnDelim.Size = New System.Drawing.Size(86, 20)
        Me.ColumnDelim.TabIndex = 2
        Me.ColumnDelim.Text = ""
        '
        'TextOptionsLabel2
        '
        Me.TextOptionsLabel2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextOptionsLabel2.Location = New System.Drawing.Point(11, 22)
        Me.TextOptionsLabel2.Name = "TextOptionsLabel2"
        Me.TextOptionsLabel2.Size = New System.Drawing.Size(144, 23)
        Me.TextOptionsLabel2.TabIndex = 1
        Me.TextOptionsLabel2.Text = "C&olumn Delimiter"
        Me.TextOptionsLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RowDelim
        '
        Me.RowDelim.Location = New System.Drawing.Point(173, 59)
        Me.RowDelim.Name = "RowDelim"
        Me.RowDelim.Size = New System.Drawing.Size(86, 20)
        Me.RowDelim.TabIndex = 4
        Me.RowDelim.Text = ""
        '
        'TextOptionsLabel3
        '
        Me.TextOptionsLabel3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextOptionsLabel3.Location = New System.Drawing.Point(11, 59)
        Me.TextOptionsLabel3.Name = "TextOptionsLabel3"
        Me.TextOptionsLabel3.Size = New System.Drawing.Size(144, 22)
        Me.TextOptionsLabel3.TabIndex = 3
        Me.TextOptionsLabel3.Text = "Ro&w Delimiter"
        Me.TextOptionsLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextOptionsGroupBox1
        '
        Me.TextOptionsGroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.RowApply, Me.ColumnApply, Me.CellApply, Me.SpecialChars})
        Me.TextOptionsGroupBox1.Location = New System.Drawing.Point(269, 9)
        Me.TextOptionsGroupBox1.Name = "TextOptionsGroupBox1"
        Me.TextOptionsGroupBox1.Size = New System.Drawing.Size(286, 126)
        Me.TextOptionsGroupBox1.TabIndex = 7
        Me.TextOptionsGroupBox1.TabStop = False
        Me.TextOptionsGroupBox1.Text = "&Special Delimiters"
        '
        'RowApply
        '
        Me.RowApply.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RowApply.Location = New System.Drawing.Point(162, 51)
        Me.RowApply.Name = "RowApply"
        Me.RowApply.Size = New System.Drawing.Size(112, 28)
        Me.RowApply.TabIndex = 10
        Me.RowApply.Tag = "Row"
        Me.RowApply.Text = "App&ly to Row"
        '
        'ColumnApply
        '
        Me.ColumnApply.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ColumnApply.Location = New System.Drawing.Point(162, 21)
        Me.ColumnApply.Name = "ColumnApply"
        Me.ColumnApply.Size = New System.Drawing.Size(112, 27)
        Me.ColumnApply.TabIndex = 9
        Me.ColumnApply.Tag = "Column"
        Me.ColumnApply.Text = "Ap&ply to Column"
        '
        'CellApply
        '
        Me.CellApply.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CellApply.Location = New System.Drawing.Point(162, 81)
        Me.CellApply.Name = "CellApply"
        Me.CellApply.Size = New System.Drawing.Size(112, 28)
        Me.CellApply.TabIndex = 11
        Me.CellApply.Tag = "Cell"
        Me.CellApply.Text = "Appl&y to Cell"
        '
        'SpecialChars
        '
        Me.SpecialChars.HorizontalScrollbar = True
        Me.SpecialChars.Items.AddRange(New Object() {"Default", "Tab <tab>", "Carriage return <cr>", "Line feed <lf>", "Carriage return/Line Feed <cr><lf>"})
        Me.SpecialChars.Location = New System.Drawing.Point(11, 22)
        Me.SpecialChars.Name = "SpecialChars"
        Me.SpecialChars.Size = New System.Drawing.Size(141, 69)
        Me.SpecialChars.TabIndex = 8
        '
        'TextOptionsGroupBox2
        '
        Me.TextOptionsGroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.IncludeRowHdr, Me.IncludeColumnHdr})
        Me.TextOptionsGroupBox2.Location = New System.Drawing.Point(13, 136)
        Me.TextOptionsGroupBox2.Name = "TextOptionsGroupBox2"
        Me.TextOptionsGroupBox2.Size = New System.Drawing.Size(251, 90)
        Me.TextOptionsGroupBox2.TabIndex = 12
        Me.TextOptionsGroupBox2.TabStop = False
        Me.TextOptionsGroupBox2.Text = "&Include Headers"
        '
        'IncludeRowHdr
        '
        Me.IncludeRowHdr.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.IncludeRowHdr.Location = New System.Drawing.Point(13, 56)
        Me.IncludeRowHdr.Name = "IncludeRowHdr"
        Me.IncludeRowHdr.Size = New System.Drawing.Size(163, 23)
        Me.IncludeRowHdr.TabIndex = 14
        Me.IncludeRowHdr.Text = "&Row"
        '
        'IncludeColumnHdr
        '
        Me.IncludeColumnHdr.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.IncludeColumnHdr.Location = New System.Drawing.Point(13, 26)
        Me.IncludeColumnHdr.Name = "IncludeColumnHdr"
        Me.IncludeColumnHdr.Size = New System.Drawing.Size(162, 22)
        Me.IncludeColumnHdr.TabIndex = 13
        Me.IncludeColumnHdr.Text = "&Column"
        '
        'TextOptionsOKBtn
        '
        Me.TextOptionsOKBtn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextOptionsOKBtn.Location = New System.Drawing.Point(321, 237)
        Me.TextOptionsOKBtn.Name = "TextOptionsOKBtn"
        Me.TextOptionsOKBtn.Size = New System.Drawing.Size(104, 34)
        Me.TextOptionsOKBtn.TabIndex = 16
        Me.TextOptionsOKBtn.Text = "OK"
        '
        'TextOptionsCancelBtn
        '
        Me.TextOptionsCancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.TextOptionsCancelBtn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextOptionsCancelBtn.Location = New System.Drawing.Point(438, 237)
        Me.TextOptionsCancelBtn.Name = "TextOptionsCancelBtn"
        Me.TextOptionsCancelBtn.Size = New System.Drawing.Size(104, 34)
        Me.TextOptionsCancelBtn.TabIndex = 17
        Me.TextOptionsCancelBtn.Text = "Cancel"
        '
        'TextOptionsFormatted
        '
        Me.TextOptionsFormatted.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextOptionsFormatted.Location = New System.Drawing.Point(275, 147)
        Me.TextOptionsFormatted.Name = "TextOptionsFormatted"
        Me.TextOptionsFormatted.Size = New System.Drawing.Size(272, 22)
        Me.TextOptionsFormatted.TabIndex = 15
        Me.TextOptionsFormatted.Text = "&Data contains formatting"
        '
        'TextOptionsNoteArea
        '
        Me.TextOptionsNoteArea.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TextOptionsNoteArea.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextOptionsNoteArea.Location = New System.Drawing.Point(1, 233)
        Me.TextOptionsNoteArea.Name = "TextOptionsNoteArea"
        Me.TextOptionsNoteArea.Size = New System.Drawing.Size(320, 45)
        Me.TextOptionsNoteArea.TabIndex = 18
        '
        'TextOptionsDlg
        '
        Me.AcceptButton = Me.TextOptionsOKBtn
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.TextOptionsCancelBtn
        Me.ClientSize = New System.Drawing.Size(557, 282)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextOptionsNoteArea, Me.TextOptionsFormatted, Me.TextOptionsOKBtn, Me.TextOptionsCancelBtn, Me.TextOptionsGroupBox2, Me.TextOptionsGroupBox1, Me.RowDelim, Me.TextOptionsLabel3, Me.ColumnDelim, Me.TextOptionsLabel2, Me.CellDelim, Me.TextOptionsLabel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TextOptionsDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Custom File Options"
        Me.TextOptionsGroupBox1.ResumeLayout(False)
        Me.TextOptionsGroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
