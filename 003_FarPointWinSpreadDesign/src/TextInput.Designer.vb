Partial Public Class TextInput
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
    Public WithEvents TextInputPrompt As System.Windows.Forms.Label
    Public WithEvents TextInputInputBox As System.Windows.Forms.TextBox
    Protected WithEvents TextInputOkBtn As System.Windows.Forms.Button
    Protected WithEvents TextInputCancelBtn As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TextInputPrompt = New System.Windows.Forms.Label()
        Me.TextInputInputBox = New System.Windows.Forms.TextBox()
        Me.TextInputOkBtn = New System.Windows.Forms.Button()
        Me.TextInputCancelBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextInputPrompt
        '
        Me.TextInputPrompt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextInputPrompt.Location = New System.Drawing.Point(8, 9)
        Me.TextInputPrompt.Name = "TextInputPrompt"
        Me.TextInputPrompt.Size = New System.Drawing.Size(428, 40)
        Me.TextInputPrompt.TabIndex = 0
        Me.TextInputPrompt.Text = "&Please enter the new text."
        '
        'TextInputInputBox
        '
        Me.TextInputInputBox.Location = New System.Drawing.Point(168, 55)
        Me.TextInputInputBox.Name = "TextInputInputBox"
        Me.TextInputInputBox.Size = New System.Drawing.Size(255, 20)
        Me.TextInputInputBox.TabIndex = 1
        Me.TextInputInputBox.Text = ""
        '
        'TextInputOkBtn
        '
        Me.TextInputOkBtn.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.TextInputOkBtn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextInputOkBtn.Location = New System.Drawing.Point(168, 88)
        Me.TextInputOkBtn.Name = "TextInputOkBtn"
        Me.TextInputOkBtn.Size = New System.Drawing.Size(117, 27)
        Me.TextInputOkBtn.TabIndex = 2
        Me.TextInputOkBtn.Text = "OK"
        '
        'TextInputCancelBtn
        '
        Me.TextInputCancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.TextInputCancelBtn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextInputCancelBtn.Location = New System.Drawing.Point(306, 88)
        Me.TextInputCancelBtn.Name = "TextInputCancelBtn"
        Me.TextInputCancelBtn.Size = New System.Drawing.Size(117, 27)
        Me.TextInputCancelBtn.TabIndex = 3
        Me.TextInputCancelBtn.Text = "Cancel"
        '
        'TextInput
        '
        Me.AcceptButton = Me.TextInputOkBtn
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.TextInputCancelBtn
        Me.ClientSize = New System.Drawing.Size(440, 126)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextInputCancelBtn, Me.TextInputOkBtn, Me.TextInputInputBox, Me.TextInputPrompt})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TextInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Text Input"
        Me.ResumeLayout(False)

    End Sub

End Class
