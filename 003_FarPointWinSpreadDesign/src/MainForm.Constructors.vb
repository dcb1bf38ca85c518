' Constructors and disposal for the main spread design form. Each of the three constructors loads
' images, stores the control and designer (when given), runs InitializeComponent, and then sets
' StandAlone. The first constructor also marks the form as web-hosted when the designer is the
' ASP.NET ControlDesigner. Option Strict Off allows the late-bound Object comparisons used below.
Option Strict Off
Option Explicit On 
Imports FarPoint.Win.Spread
Imports System
Imports System.ComponentModel
Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Only the first constructor sets this True. The second constructor sets it False, which
    ''' matches its default.
    ''' </summary>
    Private iswebcontrol As Boolean = False

    Private invokedStandAlone As Boolean = True

	Private isDirty As Boolean = False
    Private myDialogResult As DialogResult = DialogResult.Cancel



	Private doSafetyLoad As Boolean = False

    Public Sub New(ByVal control As Object, ByVal designer As Object)
        MyBase.New()
        LoadImages()

        Me.designer = designer
        Me.control = control

        ' The check compares the exact full type name, so a designer type derived from
        ' ControlDesigner does not match.
        If (designer.GetType.FullName = "System.Web.UI.Design.ControlDesigner") Then
            iswebcontrol = True
        End If

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Both constructors that take a control always clear StandAlone, whatever the control is.
        Me.StandAlone = False

    End Sub

    Public Sub New(ByVal control As Object)
        MyBase.New()

        LoadImages()

        Me.designer = Nothing
        Me.control = control
        If TypeOf Me.control Is System.Windows.Forms.Control Then
            Me.iswebcontrol = False
        End If

        InitializeComponent()

        Me.StandAlone = False

    End Sub

	Public Sub New()
		MyBase.New()
		
		LoadImages()
		' This call is required by the Windows Form Designer.

		InitializeComponent()

        ' The comparison is late-bound on Object. StandAlone ends True when control is still
        ' Nothing after InitializeComponent.
        If (Me.control <> Nothing) Then
            Me.StandAlone = False
        Else
            Me.StandAlone = True
        End If

	End Sub
     
    ''' <summary>
    ''' The components container is released only when disposing is True. The base Dispose runs in
    ''' both cases.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' WithEvents lets Handles clauses bind these menu items and the sheet to event procedures.
    ''' </summary>
    Protected Friend WithEvents MenuFormatRowsInsert As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatRowsDelete As System.Windows.Forms.MenuItem
    Protected Friend WithEvents SheetView1 As SheetView
    Protected Friend WithEvents MenuFormatColumnsInsert As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatColumnsDelete As System.Windows.Forms.MenuItem


    Protected Friend WithEvents MenuFormatSpreadOptions As System.Windows.Forms.MenuItem

    Protected Friend WithEvents MenuFormatRowsHeight As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatRowsAutoFit As System.Windows.Forms.MenuItem

    Protected Friend WithEvents MenuEditClear As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatRowsHide As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatRowsUnhide As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatColumnsWidth As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatColumnsAutoFit As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuSeparator3 As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatColumnsHide As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatColumnsUnhide As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuHelpAbout As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuHelpFile As System.Windows.Forms.MenuItem

End Class
