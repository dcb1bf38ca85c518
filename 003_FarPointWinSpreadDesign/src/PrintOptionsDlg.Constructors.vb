Option Strict Off
Option Explicit On 
Imports System.Drawing.Printing

#Region " Windows Form Designer generated code "

Partial Public Class PrintOptionsDlg
       Inherits System.Windows.Forms.Form

       Protected WithEvents prt_Out_Orientation As System.Windows.Forms.ComboBox
       Protected WithEvents prt_OKButton As System.Windows.Forms.Button
	Protected WithEvents prt_Out_ShowPrintDialog As System.Windows.Forms.CheckBox
       Protected WithEvents prt_CancelButton As System.Windows.Forms.Button
	Protected WithEvents prt_Out_ShowBorder As System.Windows.Forms.CheckBox
	Protected WithEvents prt_Out_ShowColor As System.Windows.Forms.CheckBox
       Protected WithEvents prt_Out_ShowShadows As System.Windows.Forms.CheckBox
	Protected WithEvents prt_Out_ShowColumnHeaders As System.Windows.Forms.CheckBox
	Protected WithEvents prt_Out_TypeLabel As System.Windows.Forms.Label
	Protected WithEvents prt_Out_ShowGrid As System.Windows.Forms.CheckBox
	Protected WithEvents prt_Out_OrientationLabel As System.Windows.Forms.Label

	Public Sub New(ByVal spread As FarPoint.SpreadWrapper.SpreadWrapper)
		MyBase.New()
		' A new, empty rules collection is made for each dialog that starts from a sheet.
		rulesCollection = New SmartPrintRulesCollection()
		Me.SpreadWrapper1 = spread
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
	End Sub
	
	''' <summary>
	''' This constructor leaves SpreadWrapper1 and rulesCollection as Nothing, so code that uses
	''' them must allow for that.
	''' </summary>
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
	End Sub

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' Contained components are released only on an explicit Dispose, not during
		' finalization. components stays Nothing when the designer adds none, hence the check.
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	
	'Required by the Windows Form Designer
	
   End Class
#End Region
