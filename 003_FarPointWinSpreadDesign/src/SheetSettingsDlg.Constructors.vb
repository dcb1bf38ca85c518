' Builds the sheet settings dialog: both constructors create its controls, one also keeps the
' given designer form, and disposal frees the component container before the base form.
Imports System.ComponentModel

Partial Public Class SheetSettingsDlg
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    'designer main
    Private bGrayBack As Boolean = False
    Private bLockFore As Boolean = False
    Private bLockBack As Boolean = False
    Private bSelFore As Boolean = False
    Private bSelBack As Boolean = False

    Public Sub New(ByVal dForm As DesignerMain)
        MyBase.New()
        InitializeComponent()
        designForm = dForm
    End Sub

    ''' <summary>
    ''' Unlike the other constructor, this one leaves designForm unassigned.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The check skips disposal when components is Nothing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
