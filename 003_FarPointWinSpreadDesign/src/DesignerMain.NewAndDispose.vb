#Region " Imports "
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.ComponentModel.Design
#End Region

Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form
    Implements IApplyEvents
#Region " Declarations "

    ' holds the current fileniame

#End Region

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        If control = Nothing Then
            ' No host control is set, so the editor runs on its own rather than from inside the
            ' IDE.
            StandAlone = True
        Else
            StandAlone = False
        End If


    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are released only on an explicit Dispose; during finalization they may
        ' already have been collected.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region


End Class
