Partial Class AboutJp
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose( _
        ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents button1 As System.Windows.Forms.Button
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents pictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents label13 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents pictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents linkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents label9 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.pictureBox3 = New System.Windows.Forms.PictureBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.pictureBox4 = New System.Windows.Forms.PictureBox()
        Me.pictureBox6 = New System.Windows.Forms.PictureBox()
        Me.label9 = New System.Windows.Forms.Label()
        Me.pictureBox7 = New System.Windows.Forms.PictureBox()
        Me.linkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.label10 = New System.Windows.Forms.Label()
        Me.pictureBox5 = New System.Windows.Forms.PictureBox()
        Me.label13 = New System.Windows.Forms.Label()
        Me.button1 = New System.Windows.Forms.Button()
        Me.panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.White
        Me.panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.pictureBox1, Me.label1, Me.label2})
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel1.Location = New System.Drawing.Point(0, 0)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(416, 64)
        Me.panel1.TabIndex = 0
        '
        'pictureBox1
        '
        Me.pictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.pictureBox1.TabIndex = 0
        Me.pictureBox1.TabStop = False
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font(System.Drawing.SystemFonts.DefaultFont, System.Drawing.FontStyle.Bold)
        Me.label1.Location = New System.Drawing.Point(64, 12)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(340, 20)
        Me.label1.TabIndex = 1
        Me.label1.Text = "Spreadsheet Designer"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(64, 36)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(340, 20)
        Me.label2.TabIndex = 2
        Me.label2.Text = "Version"
        '
        'pictureBox3
        '
        Me.pictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pictureBox3.Location = New System.Drawing.Point(8, 72)
        Me.pictureBox3.Name = "pictureBox3"
        Me.pictureBox3.Size = New System.Drawing.Size(400, 2)
        Me.pictureBox3.TabIndex = 1
        Me.pictureBox3.TabStop = False
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(16, 82)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(384, 18)
        Me.label4.TabIndex = 2
        Me.label4.Text = "Designs spreadsheet layouts, cell types and styles."
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(16, 102)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(384, 18)
        Me.label5.TabIndex = 3
        Me.label5.Text = "Opens and saves XML and Excel files."
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(16, 122)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(384, 18)
        Me.label6.TabIndex = 4
        Me.label6.Text = "Runs on its own or on a control handed in by a host."
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(16, 142)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(384, 18)
        Me.label7.TabIndex = 5
        Me.label7.Text = "Press F1 in any window for help."
        '
        'pictureBox4
        '
        Me.pictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pictureBox4.Location = New System.Drawing.Point(8, 166)
        Me.pictureBox4.Name = "pictureBox4"
        Me.pictureBox4.Size = New System.Drawing.Size(400, 2)
        Me.pictureBox4.TabIndex = 6
        Me.pictureBox4.TabStop = False
        '
        'pictureBox6
        '
        Me.pictureBox6.Location = New System.Drawing.Point(16, 176)
        Me.pictureBox6.Name = "pictureBox6"
        Me.pictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.pictureBox6.TabIndex = 7
        Me.pictureBox6.TabStop = False
        '
        'label9
        '
        Me.label9.Location = New System.Drawing.Point(40, 176)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(360, 18)
        Me.label9.TabIndex = 8
        Me.label9.Text = "Updates and support:"
        '
        'pictureBox7
        '
        Me.pictureBox7.Location = New System.Drawing.Point(16, 198)
        Me.pictureBox7.Name = "pictureBox7"
        Me.pictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.pictureBox7.TabIndex = 9
        Me.pictureBox7.TabStop = False
        '
        'linkLabel1
        '
        Me.linkLabel1.Location = New System.Drawing.Point(40, 198)
        Me.linkLabel1.Name = "linkLabel1"
        Me.linkLabel1.Size = New System.Drawing.Size(360, 18)
        Me.linkLabel1.TabIndex = 10
        Me.linkLabel1.TabStop = True
        Me.linkLabel1.Text = "Visit the support web site"
        '
        'label10
        '
        Me.label10.Location = New System.Drawing.Point(40, 220)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(360, 18)
        Me.label10.TabIndex = 11
        Me.label10.Text = "for updates and answers."
        '
        'pictureBox5
        '
        Me.pictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pictureBox5.Location = New System.Drawing.Point(8, 246)
        Me.pictureBox5.Name = "pictureBox5"
        Me.pictureBox5.Size = New System.Drawing.Size(400, 2)
        Me.pictureBox5.TabIndex = 12
        Me.pictureBox5.TabStop = False
        '
        'label13
        '
        Me.label13.Location = New System.Drawing.Point(16, 256)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(296, 32)
        Me.label13.TabIndex = 13
        Me.label13.Text = "All rights reserved."
        '
        'button1
        '
        Me.button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.button1.Location = New System.Drawing.Point(328, 260)
        Me.button1.Name = "button1"
        Me.button1.TabIndex = 14
        Me.button1.Text = "OK"
        '
        'AboutJp
        '
        Me.AcceptButton = Me.button1
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.button1
        Me.ClientSize = New System.Drawing.Size(416, 296)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.button1, Me.label13, Me.pictureBox5, Me.label10, Me.linkLabel1, Me.pictureBox7, Me.label9, Me.pictureBox6, Me.pictureBox4, Me.label7, Me.label6, Me.label5, Me.label4, Me.pictureBox3, Me.panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutJp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
