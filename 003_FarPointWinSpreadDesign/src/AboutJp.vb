' Shows an about dialog. On load it replaces the caption, button and label texts with strings from
' the shared resource manager when one is set, and then attaches a link to the link label.
' Clicking the link passes its stored data to the operating system to open, and the button closes
' the form.
Imports System.Diagnostics
Imports System.Windows.Forms

Public Class AboutJp
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles button1.Click
        Me.Close()
    End Sub
    Private Sub linkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkLabel1.LinkClicked
        Process.Start(e.Link.LinkData.ToString)
    End Sub


    Private Sub AboutJp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the resource manager is Nothing, the texts set in the designer stay as they are.
        If Not common.rm Is Nothing Then
            Me.Text = common.rm.GetString("AboutJp")
            Me.button1.Text = common.rm.GetString("AboutJp_button1")
            Me.label4.Text = common.rm.GetString("AboutJp_label4")
            Me.label5.Text = common.rm.GetString("AboutJp_label5")
            Me.label6.Text = common.rm.GetString("AboutJp_label6")
            Me.label7.Text = common.rm.GetString("AboutJp_label7")
            Me.linkLabel1.Text = common.rm.GetString("AboutJp_linkLabel1")
            Me.label9.Text = common.rm.GetString("AboutJp_label9")
            Me.label10.Text = common.rm.GetString("AboutJp_label10")
            Me.label13.Text = common.rm.GetString("AboutJp_label13")
            Me.label2.Text = common.rm.GetString("AboutJp_label2")
            Me.label1.Text = common.rm.GetString("AboutJp_label1")
        End If

        ' Marks the first 24 characters of the link label's text, after any localized text has
        ' been applied, as the link whose data the click handler opens.
        Me.linkLabel1.Links.Add(0, 24, "www.grapecity.com")

    End Sub

End Class
