Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class CellTypeDlg
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
        InitTabArray()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call. During finalization they may
        ' already be collected, so they are left alone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Base disposal runs on both paths so the form's own resources are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
End Class
