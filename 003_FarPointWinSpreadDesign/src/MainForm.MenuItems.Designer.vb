Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
	
	Protected Friend WithEvents tbReset As System.Windows.Forms.ToolBarButton
	#Region "Windows Form Designer generated code "
	Protected Friend WithEvents SpreadContextMenu As System.Windows.Forms.ContextMenu
	Protected Friend WithEvents ContextCut As System.Windows.Forms.MenuItem
	Protected Friend WithEvents ContextCopy As System.Windows.Forms.MenuItem
	Protected Friend WithEvents ContextPaste As System.Windows.Forms.MenuItem
	Protected Friend WithEvents SpreadWrapper1 As FarPoint.SpreadWrapper.SpreadWrapper
	Protected Friend WithEvents ContextSeparator1 As System.Windows.Forms.MenuItem
	Protected Friend WithEvents ContextClear As System.Windows.Forms.MenuItem
	Protected Friend WithEvents SpreadWrapper1_Sheet1 As FarPoint.Win.Spread.SheetView
	Protected Friend WithEvents ContextSelectAll As System.Windows.Forms.MenuItem
	Protected Friend WithEvents ContextSeparator2 As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuHelp As System.Windows.Forms.MenuItem
	Protected Friend WithEvents ObjectPanel As System.Windows.Forms.StatusBarPanel
	Protected Friend WithEvents SelectionPanel As System.Windows.Forms.StatusBarPanel
	Protected Friend WithEvents tbPreview As System.Windows.Forms.ToolBarButton
	Protected Friend WithEvents ContextSelectAllSheet As System.Windows.Forms.MenuItem
	Protected Friend WithEvents ContextSelectAllCells As System.Windows.Forms.MenuItem
	Protected Friend WithEvents ContextSelectAllData As System.Windows.Forms.MenuItem
	Protected Friend WithEvents ContextPasteAll As System.Windows.Forms.MenuItem
	Protected Friend WithEvents ContextPasteData As System.Windows.Forms.MenuItem
	Protected Friend WithEvents ContextPasteFormat As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuFileApply As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuFileApplyExit As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuPrefsApplySplits As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuFileOpen As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuFileSave As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuFileReset As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuFilePreferences As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuFileRevert As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuFileExit As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuEditCut As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuEdit As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuEditCopy As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuEditPaste As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuEditSelectAll As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuSeparator8 As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuEditSelectAllSheet As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuEditSelectAllCells As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuEditSelectAllData As System.Windows.Forms.MenuItem
	Protected Friend WithEvents MenuSeparator9 As System.Windows.Forms.MenuItem
	Protected Friend WithEvents SelectedObject As System.Windows.Forms.ComboBox
	Protected Friend WithEvents MenuSheets As System.Windows.Forms.MenuItem
	#End Region 
End Class
