' Stand-in for the spreadsheet control library (written from this repository's callers): print settings.
Imports System.Collections.ObjectModel

Namespace FarPoint.Win.Spread
    Public Enum PrintOrientation
        Auto
        Portrait
        Landscape
    End Enum
    Public Enum PrintType
        All
        CellRange
        CurrentPage
        PageRange
    End Enum
    Public Enum PrintPageOrder
        Auto
        DownThenOver
        OverThenDown
    End Enum
    Public Enum ResetOption
        None
        Current
        All
    End Enum

    ''' <summary>How a sheet is printed. Page, row and column limits of -1 mean no limit.</summary>
    Public Class PrintInfo
        Public Property Preview() As Boolean
        Public Property UseMax() As Boolean = True
        Public Property Printer() As String
        Public Property JobName() As String
        ''' <summary>
        ''' This stub never shows AbortMessage, while the library shows it in the box that lets a
        ''' running print job be cancelled.
        ''' </summary>
        Public Property AbortMessage() As String
        Public Property BestFitCols() As Boolean
        Public Property BestFitRows() As Boolean
        Public Property ZoomFactor() As Single = 1
        Public Property ShowBorder() As Boolean = True
        Public Property ShowColor() As Boolean = True
        Public Property ShowColumnHeaders() As Boolean = True
        Public Property ShowRowHeaders() As Boolean = True
        Public Property ShowGrid() As Boolean = True
        Public Property ShowPrintDialog() As Boolean
        Public Property ShowShadows() As Boolean = True
        Public Property PrintType() As PrintType
        Public Property Orientation() As PrintOrientation
        Public Property PageOrder() As PrintPageOrder
        Public Property Header() As String
        Public Property Footer() As String
        ''' <summary>
        ''' In this stub no printing code reads UseSmartPrint or SmartPrintRules, so the rules never
        ''' change a printout, while the library fits the printout to pages by these rules when
        ''' UseSmartPrint is True.
        ''' </summary>
        Public Property UseSmartPrint() As Boolean
        Public Property SmartPrintRules() As New SmartPrintRulesCollection()
        Public Property FirstPageNumber() As Integer = 1
        Public Property PageStart() As Integer = -1
        Public Property PageEnd() As Integer = -1
        Public Property RowStart() As Integer = -1
        Public Property RowEnd() As Integer = -1
        Public Property ColStart() As Integer = -1
        Public Property ColEnd() As Integer = -1
        ''' <summary>In hundredths of an inch.</summary>
        Public Property Margin() As New PrintMargin()
    End Class

    ''' <summary>Page margins in hundredths of an inch.</summary>
    Public Class PrintMargin
        Public Property Top() As Integer = 50
        Public Property Left() As Integer = 50
        Public Property Right() As Integer = 50
        Public Property Bottom() As Integer = 50
        Public Property Header() As Integer = 25
        Public Property Footer() As Integer = 25
    End Class

    ''' <summary>A rule that fits the printout to pages; ResetOption says which rules start over on a new page.</summary>
    Public MustInherit Class SmartPrintRule
        Protected Sub New(ByVal resetOption As ResetOption)
            Me.ResetOption = resetOption
        End Sub
        Public ReadOnly Property ResetOption() As ResetOption
    End Class
    ''' <summary>Shrinks the printout from StartFactor to EndFactor in steps of Interval.</summary>
    Public Class ScaleRule
        Inherits SmartPrintRule
        Public Sub New(ByVal resetOption As ResetOption, ByVal startFactor As Single, ByVal endFactor As Single, ByVal interval As Single)
            MyBase.New(resetOption)
            Me.StartFactor = startFactor : Me.EndFactor = endFactor : Me.Interval = interval
        End Sub
        Public ReadOnly Property StartFactor() As Single
        Public ReadOnly Property EndFactor() As Single
        Public ReadOnly Property Interval() As Single
    End Class
    Public Class LandscapeRule
        Inherits SmartPrintRule
        Public Sub New(ByVal resetOption As ResetOption)
            MyBase.New(resetOption)
        End Sub
    End Class
    Public Class BestFitColumnRule
        Inherits SmartPrintRule
        Public Sub New(ByVal resetOption As ResetOption)
            MyBase.New(resetOption)
        End Sub
    End Class
    Public Class SmartPrintRulesCollection
        Inherits Collection(Of SmartPrintRule)
    End Class
End Namespace
