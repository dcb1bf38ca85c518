Imports System.ComponentModel
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.XmlIO

Partial Public Class DesignerMain
	Inherits Form
	Implements FarPoint.Win.Spread.Design.IApplyEvents

#Region " Windows Form Designer generated code "

#End Region

	''' <summary>
	''' Opens the editor for a control that has a designer. The designer must not be Nothing,
	''' because its type is read below.
	''' </summary>
	Public Sub New(ByVal control As Object, ByVal designer As Object)
		MyBase.New()
		LoadImages()
		Me.designer = designer
		Me.control = control
		' This compares exact types, so a designer that only derives from this type leaves
		' iswebcontrol False.
		If designer.GetType().FullName = "System.Web.UI.Design.ControlDesigner" Then
			iswebcontrol = True
		End If
		'This call is required by the Win Form Designer.
		InitializeComponent()
		' Both constructors set StandAlone after InitializeComponent, so the form's controls
		' already exist when it is set.
		StandAlone = False
		'Add any initialization after the InitializeComponent() call
	End Sub

	''' <summary>
	''' Opens the editor for a control without a designer, so designer stays Nothing. The
	''' control must not be Nothing, because its type is read below.
	''' </summary>
	Public Sub New(ByVal control As Object)
		MyBase.New()
		LoadImages()
		Me.designer = Nothing
		Me.control = control
		If TypeOf Me.control Is System.Windows.Forms.Control Then
			iswebcontrol = False
		End If
		'This call is required by the Win Form Designer.
		InitializeComponent()
		StandAlone = False
		'Add any initialization after the InitializeComponent() call
	End Sub

	Private ignoreEnterCell As Boolean = False
	Private refreshPropGrid As Boolean = False
	Private iswebcontrol As Boolean = False
	''' <summary>
	''' Starts True, and both constructors here then set StandAlone to False.
	''' </summary>
	Private invokedStandAlone As Boolean = True
	Private isDirty As Boolean = False
	Private changesApplied As Boolean = False
	''' <summary>
	''' Stays Cancel until code sets another result.
	''' </summary>
	Private myDialogResult As DialogResult = DialogResult.Cancel
	Private doSafetyLoad As Boolean = False
End Class
