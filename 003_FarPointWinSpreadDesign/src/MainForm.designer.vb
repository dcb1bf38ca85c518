#Region "Using directives"
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Security
Imports System.Environment
Imports System.Math
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FPUtility.StringService
Imports FPUtility.MathService

#End Region


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ContextHeaders As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFormatRowsHeaders As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFormatColumnsHeaders As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSeparator11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSeparator10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSeparator12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFormatSheetSkin As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Protected Friend WithEvents MenuFormat As System.Windows.Forms.MenuItem
    Protected Friend WithEvents RenameTextBox As System.Windows.Forms.TextBox
    Protected Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Protected Friend WithEvents tbImage As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents tbBackColor As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents tbFont As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents tbSave As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents tbOpen As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents tbApply As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents PropGridContextMenu As System.Windows.Forms.ContextMenu
    Protected Friend WithEvents toolBar As System.Windows.Forms.ToolBar
    Protected Friend WithEvents statusBar As System.Windows.Forms.StatusBar
    Protected Friend WithEvents mainMenu As System.Windows.Forms.MainMenu
    Protected Friend WithEvents PGContextReset As System.Windows.Forms.MenuItem

    Dim designer As Object
    Dim control As Object

    Private spreadPreview As FpSpread()
    Dim tbImages As ImageList

    Dim colPaneCount As Integer, rowPaneCount As Integer, sheetCount As Integer, styleCount As Integer
    Dim glbFileName As String

    Dim components As System.ComponentModel.IContainer

End Class
