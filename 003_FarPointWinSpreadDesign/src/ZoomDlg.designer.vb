Partial Class ZoomDlg
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents numZoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents rdoZoom As System.Windows.Forms.RadioButton
    Friend WithEvents rdo25 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo50 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo75 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo100 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo200 As System.Windows.Forms.RadioButton
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents pictureBox2 As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.label2 = New System.Windows.Forms.Label
        Me.numZoom = New System.Windows.Forms.NumericUpDown
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.rdoZoom = New System.Windows.Forms.RadioButton
        Me.rdo25 = New System.Windows.Forms.RadioButton
        Me.rdo50 = New System.Windows.Forms.RadioButton
        Me.rdo75 = New System.Windows.Forms.RadioButton
        Me.rdo100 = New System.Windows.Forms.RadioButton
        Me.rdo200 = New System.Windows.Forms.RadioButton
        Me.pictureBox2 = New System.Windows.Forms.PictureBox
        Me.pictureBox1 = New System.Windows.Forms.PictureBox
        Me.label1 = New System.Windows.Forms.Label
        CType(Me.numZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'label2
        '
        Me.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.label2.Location = New System.Drawing.Point(170, 159)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(16, 21)
        Me.label2.TabIndex = 8
        Me.label2.Text = "%"
        '
        'numZoom
        '
        Me.numZoom.Location = New System.Drawing.Point(110, 159)
        Me.numZoom.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.numZoom.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numZoom.Name = "numZoom"
        Me.numZoom.Size = New System.Drawing.Size(58, 20)
        Me.numZoom.TabIndex = 7
        Me.numZoom.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(110, 197)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 30)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK.Location = New System.Drawing.Point(22, 197)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        '
        'rdoZoom
        '
        Me.rdoZoom.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoZoom.Location = New System.Drawing.Point(22, 159)
        Me.rdoZoom.Name = "rdoZoom"
        Me.rdoZoom.Size = New System.Drawing.Size(85, 20)
        Me.rdoZoom.TabIndex = 6
        Me.rdoZoom.Text = "Zoom(&Z)"
        '
        'rdo25
        '
        Me.rdo25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdo25.Location = New System.Drawing.Point(22, 131)
        Me.rdo25.Name = "rdo25"
        Me.rdo25.Size = New System.Drawing.Size(112, 20)
        Me.rdo25.TabIndex = 5
        Me.rdo25.Text = "25%(&2)"
        '
        'rdo50
        '
        Me.rdo50.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdo50.Location = New System.Drawing.Point(22, 107)
        Me.rdo50.Name = "rdo50"
        Me.rdo50.Size = New System.Drawing.Size(112, 20)
        Me.rdo50.TabIndex = 4
        Me.rdo50.Text = "50%(&5)"
        '
        'rdo75
        '
        Me.rdo75.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdo75.Location = New System.Drawing.Point(22, 81)
        Me.rdo75.Name = "rdo75"
        Me.rdo75.Size = New System.Drawing.Size(112, 20)
        Me.rdo75.TabIndex = 3
        Me.rdo75.Text = "75%(&7)"
        '
        'rdo100
        '
        Me.rdo100.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdo100.Location = New System.Drawing.Point(22, 59)
        Me.rdo100.Name = "rdo100"
        Me.rdo100.Size = New System.Drawing.Size(112, 20)
        Me.rdo100.TabIndex = 2
        Me.rdo100.Text = "100%(&1)"
        '
        'rdo200
        '
        Me.rdo200.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdo200.Location = New System.Drawing.Point(22, 36)
        Me.rdo200.Name = "rdo200"
        Me.rdo200.Size = New System.Drawing.Size(112, 20)
        Me.rdo200.TabIndex = 1
        Me.rdo200.Text = "200%(&0)"
        '
        'pictureBox2
        '
        Me.pictureBox2.BackColor = System.Drawing.Color.White
        Me.pictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pictureBox2.Location = New System.Drawing.Point(95, 23)
        Me.pictureBox2.Name = "pictureBox2"
        Me.pictureBox2.Size = New System.Drawing.Size(85, 1)
        Me.pictureBox2.TabIndex = 16
        Me.pictureBox2.TabStop = False
        '
        'pictureBox1
        '
        Me.pictureBox1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pictureBox1.Location = New System.Drawing.Point(95, 23)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(85, 2)
        Me.pictureBox1.TabIndex = 15
        Me.pictureBox1.TabStop = False
        '
        'label1
        '
        Me.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.label1.Location = New System.Drawing.Point(15, 15)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(84, 20)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Zoom Factor"
        '
        'ZoomDlg
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(204, 249)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.label2, Me.numZoom, Me.btnCancel, Me.btnOK, Me.rdoZoom, Me.rdo25, Me.rdo50, Me.rdo75, Me.rdo100, Me.rdo200, Me.pictureBox2, Me.pictureBox1, Me.label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ZoomDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zoom"
        CType(Me.numZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
