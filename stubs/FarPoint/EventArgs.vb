' Stand-in for the spreadsheet control library (written from this repository's callers): event arguments.
Imports System.ComponentModel
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread
    Public Class SheetViewEventArgs
        Inherits EventArgs
        Public Sub New(ByVal view As SheetView)
            Me.View = view
        End Sub
        Public ReadOnly Property View() As SheetView
    End Class

    Public Class SheetViewPropertyChangeEventArgs
        Inherits EventArgs
        Public Sub New(ByVal propertyName As String)
            Me.PropertyName = propertyName
        End Sub
        Public ReadOnly Property PropertyName() As String
    End Class

    Public Class ActiveSheetChangingEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class SelectionChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal range As CellRange, ByVal currentRow As Integer, ByVal currentColumn As Integer)
            Me.Range = range : Me.CurrentRow = currentRow : Me.CurrentColumn = currentColumn
        End Sub
        Public ReadOnly Property Range() As CellRange
        Public ReadOnly Property CurrentRow() As Integer
        Public ReadOnly Property CurrentColumn() As Integer
    End Class

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal view As SheetView, ByVal range As CellRange)
            Me.View = view : Me.Range = range
        End Sub
        Public ReadOnly Property View() As SheetView
        Public ReadOnly Property Range() As CellRange
    End Class

    Public Class CellClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal view As SheetView, ByVal row As Integer, ByVal column As Integer, ByVal x As Integer, ByVal y As Integer, ByVal button As MouseButtons, ByVal rowHeader As Boolean, ByVal columnHeader As Boolean)
            Me.View = view : Me.Row = row : Me.Column = column : Me.X = x : Me.Y = y
            Me.Button = button : Me.RowHeader = rowHeader : Me.ColumnHeader = columnHeader
        End Sub
        Public ReadOnly Property View() As SheetView
        Public ReadOnly Property X() As Integer
        Public ReadOnly Property Y() As Integer
        Public ReadOnly Property Row() As Integer
        Public ReadOnly Property Column() As Integer
        Public ReadOnly Property Button() As MouseButtons
        Public ReadOnly Property RowHeader() As Boolean
        Public ReadOnly Property ColumnHeader() As Boolean
        Public Property Cancel() As Boolean
    End Class

    ''' <summary>
    ''' Only the row and column are carried here, while the library's arguments for EnterCell also
    ''' give the sheet view.
    ''' </summary>
    Public Class EnterCellEventArgs
        Inherits EventArgs
        Public Sub New(ByVal row As Integer, ByVal column As Integer)
            Me.Row = row : Me.Column = column
        End Sub
        Public ReadOnly Property Row() As Integer
        Public ReadOnly Property Column() As Integer
    End Class

    ''' <summary>
    ''' Only the row and column are carried here, while the library's arguments for EditChange also
    ''' give the sheet view and the editing control that handlers read the typed text from.
    ''' </summary>
    Public Class EditorNotifyEventArgs
        Inherits EventArgs
        Public Sub New(ByVal row As Integer, ByVal column As Integer)
            Me.Row = row : Me.Column = column
        End Sub
        Public ReadOnly Property Row() As Integer
        Public ReadOnly Property Column() As Integer
    End Class

    Public Class ColumnWidthChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal column As Integer)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column() As Integer
    End Class

    Public Class SheetTabClickEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal sheetTabIndex As Integer)
            Me.SheetTabIndex = sheetTabIndex
        End Sub
        Public ReadOnly Property SheetTabIndex() As Integer
    End Class

    Public Class SheetTabDoubleClickEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal sheetTabIndex As Integer)
            Me.SheetTabIndex = sheetTabIndex
        End Sub
        Public ReadOnly Property SheetTabIndex() As Integer
    End Class

    Public Class AutoSortingColumnEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal column As Integer)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column() As Integer
    End Class

    Public Class ColumnViewportWidthChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class RowViewportHeightChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class PrintMessageBoxEventArgs
        Inherits EventArgs
        Public Sub New(ByVal beginPrinting As Boolean)
            Me.BeginPrinting = beginPrinting
        End Sub
        Public ReadOnly Property BeginPrinting() As Boolean
    End Class
End Namespace
