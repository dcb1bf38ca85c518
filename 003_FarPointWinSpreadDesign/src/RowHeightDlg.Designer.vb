Partial Public Class RowHeightDlg
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Protected Friend WithEvents InputRowHeight As System.Windows.Forms.TextBox
    Protected WithEvents RowHeightOK As System.Windows.Forms.Button
    Protected Friend WithEvents LabelRowHeight As System.Windows.Forms.Label
    Protected WithEvents RowHeightCancel As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelRowHeight = New System.Windows.Forms.Label
        Me.InputRowHeight = New System.Windows.Forms.TextBox
        Me.RowHeightOK = New System.Windows.Forms.Button
        Me.RowHeightCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelRowHeight
        '
        Me.LabelRowHeight.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelRowHeight.Location = New System.Drawing.Point(16, 16)
        Me.LabelRowHeight.Name = "LabelRowHeight"
        Me.LabelRowHeight.Size = New System.Drawing.Size(80, 16)
        Me.LabelRowHeight.TabIndex = 0
        Me.LabelRowHeight.Text = "&Row Height:"
        '
        'InputRowHeight
        '
        Me.InputRowHeight.Location = New System.Drawing.Point(120, 16)
        Me.InputRowHeight.Name = "InputRowHeight"
        Me.InputRowHeight.Size = New System.Drawing.Size(56, 20)
        Me.InputRowHeight.TabIndex = 1
        Me.InputRowHeight.Text = ""
        '
        'RowHeightOK
        '
        Me.RowHeightOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RowHeightOK.Location = New System.Drawing.Point(16, 56)
        Me.RowHeightOK.Name = "RowHeightOK"
        Me.RowHeightOK.TabIndex = 2
        Me.RowHeightOK.Text = "OK"
        '
        'RowHeightCancel
        '
        Me.RowHeightCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.RowHeightCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RowHeightCancel.Location = New System.Drawing.Point(104, 56)
        Me.RowHeightCancel.Name = "RowHeightCancel"
        Me.RowHeightCancel.TabIndex = 3
        Me.RowHeightCancel.Text = "Cancel"
        '
        'RowHeightDlg
        '
        Me.AcceptButton = Me.RowHeightOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.RowHeightCancel
        Me.ClientSize = New System.Drawing.Size(192, 94)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.RowHeightCancel, Me.RowHeightOK, Me.InputRowHeight, Me.LabelRowHeight})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RowHeightDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Row Height"
        Me.ResumeLayout(False)

    End Sub

End Class
