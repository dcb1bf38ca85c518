' A text-entry dialog that takes its caption, prompt and button labels from the shared resource
' manager when one is set, shows the help topic on F1, and can limit typing in its input box to
' numbers and control keys. Set NumbersOnly and HelpTopic before the user types or presses F1,
' because both are read only as keys arrive.
Imports System.Resources
Imports System.ComponentModel

Partial Public Class TextInput
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' With no resource manager, the labels keep their designer text.
        If Not common.rm Is Nothing Then
            Me.Text = common.rm.GetString("TextInputDlg")
            TextInputPrompt.Text = common.rm.GetString("TextInputPrompt")
            TextInputOkBtn.Text = common.rm.GetString("TextInputOkBtn")
            TextInputCancelBtn.Text = common.rm.GetString("TextInputCancelBtn")
        End If

    End Sub

    Private hlpTopic As String = ""
    Private numOnly As Boolean = False

    Public Property NumbersOnly() As Boolean
        Get
            Return numOnly
        End Get
        Set(ByVal Value As Boolean)
            numOnly = Value
        End Set
    End Property
    Public Property HelpTopic() As String
        Get
            Return hlpTopic
        End Get
        Set(ByVal Value As String)
            hlpTopic = Value
        End Set
    End Property
    Private Sub TextInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            e.Handled = True
            common.DisplayHelp(Me, hlpTopic)
        End If
    End Sub
    Private Sub TextInputInputBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextInputInputBox.KeyPress
        ' Control characters such as Backspace still pass, so editing works; Char.IsNumber also
        ' accepts non-ASCII numeric characters.
        If Me.NumbersOnly And (Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar))) Then
            e.Handled = True
        End If
    End Sub
End Class
