' Adds to the designer form a field holding a clipboard change notifier whose events the class can
' handle.
#Region " Imports "
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports System.Windows.Forms
Imports FarPoint.SpreadWrapper
Imports Common
Imports System.Resources
Imports System.reflection
Imports System.drawing
Imports System.drawing.Drawing2D
Imports Microsoft.Win32
#End Region

Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form
    Implements IApplyEvents

    ''' <summary>
    ''' As a WithEvents field, assigning a new instance moves Handles-clause handlers onto it and
    ''' off the previous one.
    ''' </summary>
    Private WithEvents clipboardChange As ClipboardChangeNotifier
End Class
