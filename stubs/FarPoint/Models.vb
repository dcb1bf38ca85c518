' Stand-in for the spreadsheet control library (written from this repository's callers):
' the sheet models, each a view on the sheet's cell store that raises Changed when that part changes.
Imports System.Collections.Generic
Imports System.Data

Namespace FarPoint.Win.Spread.Model
    ''' <summary>A block of cells; -1 for a row (column) index and count means every row (column).</summary>
    Public Class CellRange
        Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            Me.Row = row : Me.Column = column : Me.RowCount = rowCount : Me.ColumnCount = columnCount
        End Sub
        Public ReadOnly Property Row() As Integer
        Public ReadOnly Property Column() As Integer
        Public ReadOnly Property RowCount() As Integer
        Public ReadOnly Property ColumnCount() As Integer
        ''' <summary>Whether the range holds the cell; -2 for row or column leaves that axis unchecked.</summary>
        Friend Function Contains(ByVal row As Integer, ByVal column As Integer) As Boolean
            Return (row = -2 OrElse Me.Row = -1 OrElse (row >= Me.Row AndAlso row < Me.Row + RowCount)) AndAlso
                   (column = -2 OrElse Me.Column = -1 OrElse (column >= Me.Column AndAlso column < Me.Column + ColumnCount))
        End Function
    End Class

    Public Class SheetDataModelEventArgs
        Inherits EventArgs
    End Class

    Public Class SheetStyleModelEventArgs
        Inherits EventArgs
        Public Sub New(ByVal type As SheetStyleModelEventType)
            Me.Type = type
        End Sub
        Public ReadOnly Property Type() As SheetStyleModelEventType
    End Class

    Public Class SheetSpanModelEventArgs
        Inherits EventArgs
    End Class

    Public Class SheetAxisModelEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>The values of an area; also keeps the sheet's data binding settings.</summary>
    Public Class SheetDataModel
        Implements IDataSourceSupport
        Public Event Changed(ByVal sender As Object, ByVal e As SheetDataModelEventArgs)
        Private ReadOnly area As CellArea
        Private ReadOnly boundFields As New Dictionary(Of Integer, String)

        Friend Sub New(ByVal area As CellArea)
            Me.area = area
        End Sub
        Friend Sub Raise()
            RaiseEvent Changed(Me, New SheetDataModelEventArgs())
        End Sub

        Friend Property DataSource() As Object
        Public Property AutoGenerateColumns() As Boolean = True Implements IDataSourceSupport.AutoGenerateColumns
        Public Function IsColumnBound(ByVal column As Integer) As Boolean Implements IDataSourceSupport.IsColumnBound
            Return DataSource IsNot Nothing AndAlso GetDataColumnName(column) IsNot Nothing
        End Function
        Public Function GetDataColumnName(ByVal column As Integer) As String Implements IDataSourceSupport.GetDataColumnName
            Dim name As String = Nothing
            If boundFields.TryGetValue(column, name) Then Return name
            Dim t As DataTable = SheetView.TableOf(DataSource, Nothing)
            If AutoGenerateColumns AndAlso t IsNot Nothing AndAlso column < t.Columns.Count Then Return t.Columns(column).ColumnName
            Return Nothing
        End Function
        Public Sub SetModelDataColumn(ByVal column As Integer, ByVal name As String) Implements IDataSourceSupport.SetModelDataColumn
            boundFields(column) = name
            Raise()
        End Sub
    End Class

    ''' <summary>How an area's columns are bound to the fields of its data source.</summary>
    Public Interface IDataSourceSupport
        Property AutoGenerateColumns() As Boolean
        Function IsColumnBound(ByVal column As Integer) As Boolean
        Function GetDataColumnName(ByVal column As Integer) As String
        Sub SetModelDataColumn(ByVal column As Integer, ByVal name As String)
    End Interface

    Public Class SheetStyleModel
        Public Event Changed(ByVal sender As Object, ByVal e As SheetStyleModelEventArgs)
        Friend Sub Raise(ByVal type As SheetStyleModelEventType)
            RaiseEvent Changed(Me, New SheetStyleModelEventArgs(type))
        End Sub
    End Class

    Public Class SheetSpanModel
        Public Event Changed(ByVal sender As Object, ByVal e As SheetSpanModelEventArgs)
        Friend Sub Raise()
            RaiseEvent Changed(Me, New SheetSpanModelEventArgs())
        End Sub
    End Class

    Public Class SheetAxisModel
        Public Event Changed(ByVal sender As Object, ByVal e As SheetAxisModelEventArgs)
        Friend Sub Raise()
            RaiseEvent Changed(Me, New SheetAxisModelEventArgs())
        End Sub
    End Class

    ''' <summary>The selected ranges of a sheet.</summary>
    Public Class SheetSelectionModel
        Private ReadOnly sheet As SheetView
        Friend Sub New(ByVal sheet As SheetView)
            Me.sheet = sheet
        End Sub
        Public Function IsSelected(ByVal row As Integer, ByVal column As Integer) As Boolean
            For Each r As CellRange In sheet.Selections
                If r.Contains(row, column) Then Return True
            Next
            Return False
        End Function
    End Class

    ''' <summary>The models of a sheet: data, style, span and axis of the data area and of both headers, and the selection.</summary>
    Public Class SheetModels
        Private ReadOnly sheet As SheetView
        Friend Sub New(ByVal sheet As SheetView)
            Me.sheet = sheet
        End Sub
        Public ReadOnly Property Data() As SheetDataModel
            Get
                Return sheet.DataArea.Data
            End Get
        End Property
        Public ReadOnly Property Style() As SheetStyleModel
            Get
                Return sheet.DataArea.Style
            End Get
        End Property
        Public ReadOnly Property Span() As SheetSpanModel
            Get
                Return sheet.DataArea.Span
            End Get
        End Property
        Public ReadOnly Property ColumnHeaderData() As SheetDataModel
            Get
                Return sheet.ColumnHeaderArea.Data
            End Get
        End Property
        Public ReadOnly Property ColumnHeaderStyle() As SheetStyleModel
            Get
                Return sheet.ColumnHeaderArea.Style
            End Get
        End Property
        Public ReadOnly Property ColumnHeaderSpan() As SheetSpanModel
            Get
                Return sheet.ColumnHeaderArea.Span
            End Get
        End Property
        Public ReadOnly Property RowHeaderData() As SheetDataModel
            Get
                Return sheet.RowHeaderArea.Data
            End Get
        End Property
        Public ReadOnly Property RowHeaderStyle() As SheetStyleModel
            Get
                Return sheet.RowHeaderArea.Style
            End Get
        End Property
        Public ReadOnly Property RowHeaderSpan() As SheetSpanModel
            Get
                Return sheet.RowHeaderArea.Span
            End Get
        End Property
        Public ReadOnly Property RowAxis() As SheetAxisModel
            Get
                Return sheet.DataArea.Rows.Model
            End Get
        End Property
        Public ReadOnly Property ColumnAxis() As SheetAxisModel
            Get
                Return sheet.DataArea.Columns.Model
            End Get
        End Property
        Public ReadOnly Property ColumnHeaderRowAxis() As SheetAxisModel
            Get
                Return sheet.ColumnHeaderArea.Rows.Model
            End Get
        End Property
        Public ReadOnly Property RowHeaderColumnAxis() As SheetAxisModel
            Get
                Return sheet.RowHeaderArea.Columns.Model
            End Get
        End Property
        Public ReadOnly Property Selection() As SheetSelectionModel
            Get
                Return sheet.SelectionModel
            End Get
        End Property
    End Class
End Namespace

Namespace FarPoint.Win.Spread
    ''' <summary>One key of a sort: the column (or row) compared and the order (the callers pass no comparer).</summary>
    Public Class SortInfo
        ''' <summary>
        ''' The comparer argument is discarded and no property exposes it, unlike the library's
        ''' SortInfo, which keeps the comparer it is given for the sort to use.
        ''' </summary>
        Public Sub New(ByVal index As Integer, ByVal ascending As Boolean, Optional ByVal comparer As System.Collections.IComparer = Nothing)
            Me.Index = index : Me.Ascending = ascending
        End Sub
        Public ReadOnly Property Index() As Integer
        Public ReadOnly Property Ascending() As Boolean
    End Class
End Namespace
