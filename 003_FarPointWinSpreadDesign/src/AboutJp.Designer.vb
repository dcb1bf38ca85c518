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
End Class
