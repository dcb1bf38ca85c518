Imports System.Math
Imports System.Resources

Partial Public Class SortDlg
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SortLabel1 = New System.Windows.Forms.Label
        Me.SortByRows = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SortByColumns = New System.Windows.Forms.RadioButton
        Me.SortLabel2 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Key1Des = New System.Windows.Forms.RadioButton
        Me.Key1Asc = New System.Windows.Forms.RadioButton
        Me.Key1 = New System.Windows.Forms.ComboBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Key2Des = New System.Windows.Forms.RadioButton
        Me.Key2Asc = New System.Windows.Forms.RadioButton
        Me.Key2 = New System.Windows.Forms.ComboBox
        Me.SortLabel3 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Key3Des = New System.Windows.Forms.RadioButton
        Me.Key3Asc = New System.Windows.Forms.RadioButton
        Me.Key3 = New System.Windows.Forms.ComboBox
        Me.SortLabel4 = New System.Windows.Forms.Label
        Me.SortOK = New System.Windows.Forms.Button
        Me.SortCancel = New System.Windows.Forms.Button
        Me.SortLabel5 = New System.Windows.Forms.Label
        Me.MoveEntire = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'SortLabel1
        '
        Me.SortLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SortLabel1.Location = New System.Drawing.Point(8, 8)
        Me.SortLabel1.Name = "SortLabel1"
        Me.SortLabel1.Size = New System.Drawing.Size(288, 16)
        Me.SortLabel1.TabIndex = 1
        Me.SortLabel1.Text = "&Sort by:"
        '
        'SortByRows
        '
        Me.SortByRows.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SortByRows.Location = New System.Drawing.Point(16, 32)
        Me.SortByRows.Name = "SortByRows"
        Me.SortByRows.Size = New System.Drawing.Size(104, 16)
        Me.SortByRows.TabIndex = 2
        Me.SortByRows.Text = "&Rows"
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.SortByColumns, _
                                                                         Me.SortLabel1, Me.SortByRows})
        Me.Panel1.Location = New System.Drawing.Point(0, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(304, 64)
        Me.Panel1.TabIndex = 0
        '
        'SortByColumns
        '
        Me.SortByColumns.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SortByColumns.Location = New System.Drawing.Point(128, 32)
        Me.SortByColumns.Name = "SortByColumns"
        Me.SortByColumns.Size = New System.Drawing.Size(104, 16)
        Me.SortByColumns.TabIndex = 3
        Me.SortByColumns.Text = "&Columns"
        '
        'SortLabel2
        '
        Me.SortLabel2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SortLabel2.Location = New System.Drawing.Point(8, 8)
        Me.SortLabel2.Name = "SortLabel2"
        Me.SortLabel2.Size = New System.Drawing.Size(288, 16)
        Me.SortLabel2.TabIndex = 5
        Me.SortLabel2.Text = "&1st Key:"
        '
        'Panel2
        '
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Key1Des, _
                                                                         Me.Key1Asc, Me.Key1, Me.SortLabel2})
        Me.Panel2.Location = New System.Drawing.Point(0, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(304, 64)
        Me.Panel2.TabIndex = 4
        '
        'Key1Des
        '
        Me.Key1Des.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Key1Des.Location = New System.Drawing.Point(187, 46)
        Me.Key1Des.Name = "Key1Des"
        Me.Key1Des.Size = New System.Drawing.Size(104, 16)
        Me.Key1Des.TabIndex = 8
        Me.Key1Des.Text = "&Descending"
        '
        'Key1Asc
        '
        Me.Key1Asc.Checked = True
        Me.Key1Asc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Key1Asc.Location = New System.Drawing.Point(187, 30)
        Me.Key1Asc.Name = "Key1Asc"
        Me.Key1Asc.Size = New System.Drawing.Size(104, 16)
        Me.Key1Asc.TabIndex = 7
        Me.Key1Asc.TabStop = True
        Me.Key1Asc.Text = "&Ascending"
        '
        'Key1
        '
        Me.Key1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Key1.ItemHeight = 13
        Me.Key1.Location = New System.Drawing.Point(16, 32)
        Me.Key1.Name = "Key1"
        Me.Key1.Size = New System.Drawing.Size(160, 21)
        Me.Key1.TabIndex = 6
        '
        'Panel3
        '
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Key2Des, _
                                                                         Me.Key2Asc, Me.Key2, Me.SortLabel3})
        Me.Panel3.Location = New System.Drawing.Point(0, 120)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(304, 64)
        Me.Panel3.TabIndex = 9
        '
        'Key2Des
        '
        Me.Key2Des.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Key2Des.Location = New System.Drawing.Point(187, 46)
        Me.Key2Des.Name = "Key2Des"
        Me.Key2Des.Size = New System.Drawing.Size(104, 16)
        Me.Key2Des.TabIndex = 13
        Me.Key2Des.Text = "D&escending"
        '
        'Key2Asc
        '
        Me.Key2Asc.Checked = True
        Me.Key2Asc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Key2Asc.Location = New System.Drawing.Point(187, 30)
        Me.Key2Asc.Name = "Key2Asc"
        Me.Key2Asc.Size = New System.Drawing.Size(104, 16)
        Me.Key2Asc.TabIndex = 12
        Me.Key2Asc.TabStop = True
        Me.Key2Asc.Text = "Asce&nding"
        '
        'Key2
        '
        Me.Key2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Key2.ItemHeight = 13
        Me.Key2.Location = New System.Drawing.Point(16, 32)
        Me.Key2.Name = "Key2"
        Me.Key2.Size = New System.Drawing.Size(160, 21)
        Me.Key2.TabIndex = 11
        '
        'SortLabel3
        '
        Me.SortLabel3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SortLabel3.Location = New System.Drawing.Point(8, 8)
        Me.SortLabel3.Name = "SortLabel3"
        Me.SortLabel3.Size = New System.Drawing.Size(288, 16)
        Me.SortLabel3.TabIndex = 10
        Me.SortLabel3.Text = "&2nd Key:"
        '
        'Panel4
        '
        Me.Panel4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Key3Des, _
                                                                         Me.Key3Asc, Me.Key3, Me.SortLabel4})
        Me.Panel4.Location = New System.Drawing.Point(1, 184)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(304, 64)
        Me.Panel4.TabIndex = 14
        '
        'Key3Des
        '
        Me.Key3Des.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Key3Des.Location = New System.Drawing.Point(187, 46)
        Me.Key3Des.Name = "Key3Des"
        Me.Key3Des.Size = New System.Drawing.Size(104, 16)
        Me.Key3Des.TabIndex = 18
        Me.Key3Des.Text = "Descend&ing"
        '
        'Key3Asc
        '
        Me.Key3Asc.Checked = True
        Me.Key3Asc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Key3Asc.Location = New System.Drawing.Point(187, 30)
        Me.Key3Asc.Name = "Key3Asc"
        Me.Key3Asc.Size = New System.Drawing.Size(104, 16)
        Me.Key3Asc.TabIndex = 17
        Me.Key3Asc.TabStop = True
        Me.Key3Asc.Text = "Ascendin&g"
        '
        'Key3
        '
        Me.Key3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Key3.ItemHeight = 13
        Me.Key3.Location = New System.Drawing.Point(16, 32)
        Me.Key3.Name = "Key3"
        Me.Key3.Size = New System.Drawing.Size(160, 21)
        Me.Key3.TabIndex = 16
        '
        'SortLabel4
        '
        Me.SortLabel4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SortLabel4.Location = New System.Drawing.Point(8, 8)
        Me.SortLabel4.Name = "SortLabel4"
        Me.SortLabel4.Size = New System.Drawing.Size(288, 16)
        Me.SortLabel4.TabIndex = 15
        Me.SortLabel4.Text = "&3rd Key:"
        '
        'SortOK
        '
        Me.SortOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SortOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SortOK.Location = New System.Drawing.Point(120, 312)
        Me.SortOK.Name = "SortOK"
        Me.SortOK.TabIndex = 20
        Me.SortOK.Text = "OK"
        '
        'SortCancel
        '
        Me.SortCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SortCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SortCancel.Location = New System.Drawing.Point(216, 312)
        Me.SortCancel.Name = "SortCancel"
        Me.SortCancel.TabIndex = 21
        Me.SortCancel.Text = "Cancel"
        '
        'SortLabel5
        '
        Me.SortLabel5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SortLabel5.Location = New System.Drawing.Point(9, 256)
        Me.SortLabel5.Name = "SortLabel5"
        Me.SortLabel5.Size = New System.Drawing.Size(288, 16)
        Me.SortLabel5.TabIndex = 9
        '
        'MoveEntire
        '
        Me.MoveEntire.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MoveEntire.Location = New System.Drawing.Point(16, 273)
        Me.MoveEntire.Name = "MoveEntire"
        Me.MoveEntire.Size = New System.Drawing.Size(168, 24)
        Me.MoveEntire.TabIndex = 19
        Me.MoveEntire.Text = "&Move Entire Row"
        '
        'SortDlg
        '
        Me.AcceptButton = Me.SortOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.SortCancel
        Me.ClientSize = New System.Drawing.Size(306, 344)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.MoveEntire, Me.SortLabel5, _
                                                                 Me.SortCancel, Me.SortOK, Me.Panel4, Me.Panel3, _
                                                                 Me.Panel2, Me.Panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SortDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sort"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
    Protected Friend WithEvents SortLabel4 As System.Windows.Forms.Label
    Protected Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Protected Friend WithEvents SortLabel3 As System.Windows.Forms.Label
    Protected Friend WithEvents Key2 As System.Windows.Forms.ComboBox
    Protected Friend WithEvents Key2Asc As System.Windows.Forms.RadioButton
    Protected Friend WithEvents Key2Des As System.Windows.Forms.RadioButton
    Protected Friend WithEvents Key3Asc As System.Windows.Forms.RadioButton
    Protected Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Protected Friend WithEvents Key3 As System.Windows.Forms.ComboBox
    Protected Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Protected Friend WithEvents Key1Des As System.Windows.Forms.RadioButton
    Protected Friend WithEvents SortOK As System.Windows.Forms.Button
    Protected Friend WithEvents SortCancel As System.Windows.Forms.Button
    Protected Friend WithEvents SortLabel5 As System.Windows.Forms.Label
    Protected Friend WithEvents MoveEntire As System.Windows.Forms.CheckBox
    Protected Friend WithEvents Key1Asc As System.Windows.Forms.RadioButton
    Protected Friend WithEvents Key1 As System.Windows.Forms.ComboBox
    Protected Friend WithEvents SortLabel1 As System.Windows.Forms.Label
    Protected Friend WithEvents SortLabel2 As System.Windows.Forms.Label
    Protected Friend WithEvents SortByColumns As System.Windows.Forms.RadioButton
    Protected Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Protected Friend WithEvents SortByRows As System.Windows.Forms.RadioButton
    Protected Friend WithEvents Key3Des As System.Windows.Forms.RadioButton

End Class
