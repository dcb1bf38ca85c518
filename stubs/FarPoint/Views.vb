' Stand-in for the spreadsheet control library (written from this repository's callers):
' cells, rows, columns and headers, each a view onto a sheet's cell store. Reading takes the first
' cell (row, column) of the view; setting writes every one of them and raises the store's events.
Imports System.ComponentModel
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread
    ''' <summary>What cells, rows and columns share: the sheet and area they view, and the style settings each reads
    ''' from its first item and writes to all of them.</summary>
    Public MustInherit Class StyledView
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly Area As CellArea

        Friend Sub New(ByVal sheet As SheetView, ByVal area As CellArea)
            Me.Sheet = sheet : Me.Area = area
        End Sub
        Friend MustOverride Function OwnStyle() As StyleInfo
        Friend MustOverride Sub SetStyle(ByVal key As String, ByVal value As Object)

        ''' <summary>Repaints the control that shows the view.</summary>
        Public Sub Invalidate()
            If Sheet.Owner IsNot Nothing Then Sheet.Owner.Invalidate()
        End Sub

        <DefaultValue(CStr(Nothing))>
        Public Property CellType() As CellType.ICellType
            Get
                Return OwnStyle().CellType
            End Get
            Set(ByVal v As CellType.ICellType)
                SetStyle("CellType", v)
            End Set
        End Property
        <DefaultValue(False)>
        Public Property Locked() As Boolean
            Get
                Return OwnStyle().Locked
            End Get
            Set(ByVal v As Boolean)
                SetStyle("Locked", v)
            End Set
        End Property
        <DefaultValue(GetType(Color), "")>
        Public Property BackColor() As Color
            Get
                Return OwnStyle().BackColor
            End Get
            Set(ByVal v As Color)
                SetStyle("BackColor", v)
            End Set
        End Property
        <DefaultValue(GetType(Color), "")>
        Public Property ForeColor() As Color
            Get
                Return OwnStyle().ForeColor
            End Get
            Set(ByVal v As Color)
                SetStyle("ForeColor", v)
            End Set
        End Property
        <DefaultValue(CStr(Nothing))>
        Public Property Font() As Font
            Get
                Return OwnStyle().Font
            End Get
            Set(ByVal v As Font)
                SetStyle("Font", v)
            End Set
        End Property
        <DefaultValue(CellHorizontalAlignment.General)>
        Public Property HorizontalAlignment() As CellHorizontalAlignment
            Get
                Return OwnStyle().HorizontalAlignment
            End Get
            Set(ByVal v As CellHorizontalAlignment)
                SetStyle("HorizontalAlignment", v)
            End Set
        End Property
        <DefaultValue(CellVerticalAlignment.General)>
        Public Property VerticalAlignment() As CellVerticalAlignment
            Get
                Return OwnStyle().VerticalAlignment
            End Get
            Set(ByVal v As CellVerticalAlignment)
                SetStyle("VerticalAlignment", v)
            End Set
        End Property
        <DefaultValue(CStr(Nothing))>
        Public Property Border() As FarPoint.Win.IBorder
            Get
                Return OwnStyle().Border
            End Get
            Set(ByVal v As FarPoint.Win.IBorder)
                SetStyle("Border", v)
            End Set
        End Property
    End Class

    ''' <summary>A cell or a block of cells of a sheet's data area or of a header.</summary>
    Partial Public Class Cell
        Inherits StyledView
        Friend ReadOnly Row1, Column1, Row2, Column2 As Integer

        Friend Sub New(ByVal sheet As SheetView, ByVal area As CellArea, ByVal row1 As Integer, ByVal column1 As Integer, ByVal row2 As Integer, ByVal column2 As Integer)
            MyBase.New(sheet, area)
            Me.Row1 = row1 : Me.Column1 = column1 : Me.Row2 = row2 : Me.Column2 = column2
        End Sub

        Private Function Own() As CellData
            Return If(Area.GetCell(Row1, Column1, False), New CellData())
        End Function
        Private Sub Write(ByVal change As Action(Of CellData), ByVal isStyle As Boolean)
            For r As Integer = Row1 To Row2
                For c As Integer = Column1 To Column2
                    change(Area.GetCell(r, c, True))
                Next
            Next
            If isStyle Then Area.Style.Raise(SheetStyleModelEventType.CellsChanged) Else Area.Data.Raise()
            If Area Is Sheet.DataArea Then Sheet.OnCellChanged()
        End Sub
        Friend Overrides Function OwnStyle() As StyleInfo
            Return Own().Style
        End Function
        Friend Overrides Sub SetStyle(ByVal key As String, ByVal value As Object)
            Write(Sub(d) d.Style.Bag(key) = value, True)
        End Sub
        Public ReadOnly Property Row() As Row
            Get
                Return New Row(Sheet, Area, Row1, Row2)
            End Get
        End Property
        Public ReadOnly Property Column() As Column
            Get
                Return New Column(Sheet, Area, Column1, Column2)
            End Get
        End Property

        Public Property Value() As Object
            Get
                Return Own().Value
            End Get
            Set(ByVal v As Object)
                Write(Sub(d) d.Value = v, False)
            End Set
        End Property
        ''' <summary>
        ''' Reading gives the value as plain Convert.ToString text, and setting stores the string
        ''' itself as the cell's value. Real Spread differs on both: it formats the value through
        ''' the cell type for display, and it parses set text back into a value, so with a numeric
        ''' cell type a number is stored.
        ''' </summary>
        <DefaultValue("")>
        Public Property Text() As String
            Get
                Return If(Convert.ToString(Own().Value), "")
            End Get
            Set(ByVal v As String)
                Write(Sub(d) d.Value = v, False)
            End Set
        End Property
        <DefaultValue("")>
        Public Property Formula() As String
            Get
                Return If(Own().Formula, "")
            End Get
            Set(ByVal v As String)
                ' This only stores the formula text and leaves Value as it was, whereas real
                ' Spread calculates the formula and gives its result as the cell's value.
                Write(Sub(d) d.Formula = v, False)
            End Set
        End Property
        <DefaultValue("")>
        Public Property Note() As String
            Get
                Return If(Own().Note, "")
            End Get
            Set(ByVal v As String)
                Write(Sub(d) d.Note = v, False)
            End Set
        End Property
        Public Property Tag() As Object
            Get
                Return Own().Tag
            End Get
            Set(ByVal v As Object)
                Write(Sub(d) d.Tag = v, False)
            End Set
        End Property
        <DefaultValue("")>
        Public Property StyleName() As String
            Get
                Return Own().StyleName
            End Get
            Set(ByVal v As String)
                Write(Sub(d) d.StyleName = If(v, ""), True)
            End Set
        End Property
        <DefaultValue("")>
        Public Property ParentStyleName() As String
            Get
                Return If(Own().Style.Parent, "")
            End Get
            Set(ByVal v As String)
                SetStyle("Parent", v)
            End Set
        End Property
        Public Property Editor() As Object
            Get
                Return Own().Style.Editor
            End Get
            Set(ByVal v As Object)
                SetStyle("Editor", v)
            End Set
        End Property
        Public Property Formatter() As Object
            Get
                Return Own().Style.Formatter
            End Get
            Set(ByVal v As Object)
                SetStyle("Formatter", v)
            End Set
        End Property
        Public Property Renderer() As Object
            Get
                Return Own().Style.Renderer
            End Get
            Set(ByVal v As Object)
                SetStyle("Renderer", v)
            End Set
        End Property
        <DefaultValue(1)>
        Public Property RowSpan() As Integer
            Get
                Dim s As CellRange = Area.GetSpan(Row1, Column1)
                Return If(s Is Nothing, 1, s.RowCount)
            End Get
            Set(ByVal v As Integer)
                Area.SetSpan(Row1, Column1, v, ColumnSpan)
            End Set
        End Property
        <DefaultValue(1)>
        Public Property ColumnSpan() As Integer
            Get
                Dim s As CellRange = Area.GetSpan(Row1, Column1)
                Return If(s Is Nothing, 1, s.ColumnCount)
            End Get
            Set(ByVal v As Integer)
                Area.SetSpan(Row1, Column1, RowSpan, v)
            End Set
        End Property
    End Class

    ''' <summary>The cells of an area, by (row, column) or (row, column, row2, column2).</summary>
    Public Class Cells
        Private ReadOnly sheet As SheetView
        Private ReadOnly area As CellArea
        Friend Sub New(ByVal sheet As SheetView, ByVal area As CellArea)
            Me.sheet = sheet : Me.area = area
        End Sub
        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Cell
            Get
                Return [Get](row, column)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer, ByVal row2 As Integer, ByVal column2 As Integer) As Cell
            Get
                Return [Get](row, column, row2, column2)
            End Get
        End Property
        Public Function [Get](ByVal row As Integer, ByVal column As Integer) As Cell
            Return New Cell(sheet, area, row, column, row, column)
        End Function
        Public Function [Get](ByVal row As Integer, ByVal column As Integer, ByVal row2 As Integer, ByVal column2 As Integer) As Cell
            Return New Cell(sheet, area, row, column, row2, column2)
        End Function
    End Class

    ''' <summary>What rows and columns share: a view on items index1..index2 of one axis (-1: every item).</summary>
    Public MustInherit Class RowColumnBase
        Inherits StyledView
        Friend ReadOnly Index1, Index2 As Integer
        Friend MustOverride ReadOnly Property Axis() As Axis

        Friend Sub New(ByVal sheet As SheetView, ByVal area As CellArea, ByVal index1 As Integer, ByVal index2 As Integer)
            MyBase.New(sheet, area)
            Me.Index1 = index1 : Me.Index2 = index2
        End Sub
        Friend Function Own() As AxisData
            Return If(Axis.Item(Index1, False), New AxisData())
        End Function
        Friend Sub Write(ByVal change As Action(Of AxisData), ByVal isStyle As Boolean)
            For i As Integer = Index1 To Math.Max(Index1, Index2)
                change(Axis.Item(i, True))
            Next
            If isStyle Then Area.Style.Raise(SheetStyleModelEventType.CellsChanged) Else Axis.Model.Raise()
            OnChanged()
        End Sub
        Friend MustOverride Sub OnChanged()
        Friend Overrides Function OwnStyle() As StyleInfo
            Return Own().Style
        End Function
        Friend Overrides Sub SetStyle(ByVal key As String, ByVal value As Object)
            Write(Sub(d) d.Style.Bag(key) = value, True)
        End Sub
        Public ReadOnly Property Index() As Integer
            Get
                Return Index1
            End Get
        End Property
        <DefaultValue(True)>
        Public Property Visible() As Boolean
            Get
                Return Axis.Visible(Index1)
            End Get
            Set(ByVal v As Boolean)
                Write(Sub(d) d.Visible = v, False)
            End Set
        End Property
        <DefaultValue(True)>
        Public Property Resizable() As Boolean
            Get
                Return Own().Resizable
            End Get
            Set(ByVal v As Boolean)
                Write(Sub(d) d.Resizable = v, False)
            End Set
        End Property
        <DefaultValue(CStr(Nothing))>
        Public Property Label() As String
            Get
                Return Own().Label
            End Get
            Set(ByVal v As String)
                Write(Sub(d) d.Label = v, False)
            End Set
        End Property
        Public Property Tag() As Object
            Get
                Return Own().Tag
            End Get
            Set(ByVal v As Object)
                Write(Sub(d) d.Tag = v, False)
            End Set
        End Property
        <DefaultValue(CStr(Nothing))>
        Public Property Formula() As String
            Get
                Return Own().Formula
            End Get
            Set(ByVal v As String)
                Write(Sub(d) d.Formula = v, False)
            End Set
        End Property
    End Class

    Partial Public Class Row
        Inherits RowColumnBase
        Friend Sub New(ByVal sheet As SheetView, ByVal area As CellArea, ByVal index1 As Integer, ByVal index2 As Integer)
            MyBase.New(sheet, area, index1, index2)
        End Sub
        Friend Overrides ReadOnly Property Axis() As Axis
            Get
                Return Area.Rows
            End Get
        End Property
        Friend Overrides Sub OnChanged()
            Sheet.OnRowChanged()
        End Sub
        Public Property Height() As Single
            Get
                Return Axis.Size(Index1)
            End Get
            Set(ByVal v As Single)
                Write(Sub(d) d.Size = v, False)
            End Set
        End Property
        Public Function ShouldSerializeHeight() As Boolean
            Return Own().Size >= 0
        End Function
        Public Sub ResetHeight()
            Write(Sub(d) d.Size = -1, False)
        End Sub
    End Class

    Partial Public Class Column
        Inherits RowColumnBase
        Friend Sub New(ByVal sheet As SheetView, ByVal area As CellArea, ByVal index1 As Integer, ByVal index2 As Integer)
            MyBase.New(sheet, area, index1, index2)
        End Sub
        Friend Overrides ReadOnly Property Axis() As Axis
            Get
                Return Area.Columns
            End Get
        End Property
        Friend Overrides Sub OnChanged()
            Sheet.OnColumnChanged()
        End Sub
        Public Property Width() As Single
            Get
                Return Axis.Size(Index1)
            End Get
            Set(ByVal v As Single)
                Write(Sub(d) d.Size = v, False)
            End Set
        End Property
        Public Function ShouldSerializeWidth() As Boolean
            Return Own().Size >= 0
        End Function
        Public Sub ResetWidth()
            Write(Sub(d) d.Size = -1, False)
        End Sub
        <DefaultValue(False)>
        Public Property AllowAutoSort() As Boolean
            Get
                Return Own().AllowAutoSort
            End Get
            Set(ByVal v As Boolean)
                Write(Sub(d) d.AllowAutoSort = v, False)
            End Set
        End Property
    End Class

    ''' <summary>The rows of an area, by index or index range; -1 stands for every row.</summary>
    Public Class Rows
        Private ReadOnly sheet As SheetView
        Private ReadOnly area As CellArea
        Friend Sub New(ByVal sheet As SheetView, ByVal area As CellArea)
            Me.sheet = sheet : Me.area = area
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                Return [Get](index)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer, ByVal index2 As Integer) As Row
            Get
                Return [Get](index, index2)
            End Get
        End Property
        Public Function [Get](ByVal index As Integer) As Row
            Return New Row(sheet, area, index, index)
        End Function
        Public Function [Get](ByVal index As Integer, ByVal index2 As Integer) As Row
            Return New Row(sheet, area, index, index2)
        End Function
        Public ReadOnly Property Count() As Integer
            Get
                Return area.Rows.Count
            End Get
        End Property
        Public ReadOnly Property [Default]() As Row
            Get
                Return New Row(sheet, area, -1, -1)
            End Get
        End Property
    End Class

    ''' <summary>The columns of an area, by index or index range; -1 stands for every column.</summary>
    Public Class Columns
        Private ReadOnly sheet As SheetView
        Private ReadOnly area As CellArea
        Friend Sub New(ByVal sheet As SheetView, ByVal area As CellArea)
            Me.sheet = sheet : Me.area = area
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return [Get](index)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer, ByVal index2 As Integer) As Column
            Get
                Return [Get](index, index2)
            End Get
        End Property
        Public Function [Get](ByVal index As Integer) As Column
            Return New Column(sheet, area, index, index)
        End Function
        Public Function [Get](ByVal index As Integer, ByVal index2 As Integer) As Column
            Return New Column(sheet, area, index, index2)
        End Function
        Public ReadOnly Property Count() As Integer
            Get
                Return area.Columns.Count
            End Get
        End Property
        Public ReadOnly Property [Default]() As Column
            Get
                Return New Column(sheet, area, -1, -1)
            End Get
        End Property
    End Class

    ''' <summary>What the two headers share: a sheet's header area and the settings named after the header.</summary>
    Public MustInherit Class HeaderBase
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly Area As CellArea
        Private ReadOnly name As String
        Friend Sub New(ByVal sheet As SheetView, ByVal area As CellArea, ByVal name As String)
            Me.Sheet = sheet : Me.Area = area : Me.name = name
        End Sub
        Public Property Visible() As Boolean
            Get
                Return Sheet.GetSetting(name & "Visible", True)
            End Get
            Set(ByVal v As Boolean)
                Sheet.SetSetting(name & "Visible", v)
            End Set
        End Property
        Public ReadOnly Property Cells() As Cells
            Get
                Return New Cells(Sheet, Area)
            End Get
        End Property
        Public ReadOnly Property Rows() As Rows
            Get
                Return New Rows(Sheet, Area)
            End Get
        End Property
        Public ReadOnly Property Columns() As Columns
            Get
                Return New Columns(Sheet, Area)
            End Get
        End Property
        Public Property DefaultStyle() As StyleInfo
            Get
                Return Area.DefaultStyle
            End Get
            Set(ByVal v As StyleInfo)
                Area.DefaultStyle.Bag.Clear()
                Area.DefaultStyle.CopyFrom(v)
            End Set
        End Property
        Public Property DefaultStyleName() As String
            Get
                Return Sheet.GetSetting(name & "DefaultStyleName", "")
            End Get
            Set(ByVal v As String)
                Sheet.SetSetting(name & "DefaultStyleName", v)
            End Set
        End Property
    End Class

    ''' <summary>The column header of a sheet: its own rows over the sheet's columns.</summary>
    Public Class ColumnHeader
        Inherits HeaderBase
        Friend Sub New(ByVal sheet As SheetView)
            MyBase.New(sheet, sheet.ColumnHeaderArea, "ColumnHeader")
        End Sub
        Public Property RowCount() As Integer
            Get
                Return Area.Rows.Count
            End Get
            Set(ByVal v As Integer)
                Area.Rows.Count = v : Area.Rows.Model.Raise()
            End Set
        End Property
    End Class

    ''' <summary>The row header of a sheet: its own columns over the sheet's rows.</summary>
    Public Class RowHeader
        Inherits HeaderBase
        Friend Sub New(ByVal sheet As SheetView)
            MyBase.New(sheet, sheet.RowHeaderArea, "RowHeader")
        End Sub
        Public Property ColumnCount() As Integer
            Get
                Return Area.Columns.Count
            End Get
            Set(ByVal v As Integer)
                Area.Columns.Count = v : Area.Columns.Model.Raise()
            End Set
        End Property
    End Class
End Namespace
