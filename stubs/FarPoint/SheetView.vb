' Stand-in for the spreadsheet control library (written from this repository's callers): the sheet.
Imports System.Collections.Generic
Imports System.Data
Imports System.ComponentModel
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread
    ''' <summary>
    ''' One sheet: its cell store (data area and both header areas over shared row and column axes),
    ''' spans, selections, active cell and settings. Cells, Rows, Columns, headers and Models are views onto it.
    ''' </summary>
    Partial Public Class SheetView
        Implements ISupportInitialize
        Friend DataArea As CellArea
        Friend ColumnHeaderArea As CellArea
        Friend RowHeaderArea As CellArea
        Friend ReadOnly Selections As New List(Of CellRange)
        Friend ReadOnly RowViewports As New List(Of Viewport) From {New Viewport()}
        Friend ReadOnly ColumnViewports As New List(Of Viewport) From {New Viewport()}
        Friend ReadOnly SelectionModel As SheetSelectionModel
        ''' <summary>The control whose Sheets hold this sheet.</summary>
        Friend Owner As FpSpread
        ''' <summary>The sheet's settings; an unset one reads as its default.</summary>
        Friend ReadOnly Settings As New Dictionary(Of String, Object)
        Private _models As SheetModels
        Private _namedStyles As NamedStyleCollection
        Private _activeRow, _activeColumn As Integer
        Private _printInfo As PrintInfo

        Public Event PropertyChanged(ByVal sender As Object, ByVal e As SheetViewPropertyChangeEventArgs)
        Public Event Changed(ByVal sender As Object, ByVal e As SheetViewEventArgs)
        Public Event CellChanged(ByVal sender As Object, ByVal e As SheetViewEventArgs)
        Public Event RowChanged(ByVal sender As Object, ByVal e As SheetViewEventArgs)
        Public Event ColumnChanged(ByVal sender As Object, ByVal e As SheetViewEventArgs)

        Public Sub New()
            SelectionModel = New SheetSelectionModel(Me)
            Init()
        End Sub
        Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' Ignores info and context and builds a blank default sheet. The library's
            ' serialization constructor instead rebuilds the sheet's saved state from the
            ' SerializationInfo.
            Me.New()
        End Sub

        ''' <summary>Builds the store once; Reset empties it in place, so the models and their listeners stay.</summary>
        Private Sub Init()
            Dim rows As New Axis(0, 0), cols As New Axis(0, 0)
            DataArea = New CellArea(rows, cols)
            ColumnHeaderArea = New CellArea(New Axis(0, 0), cols)
            RowHeaderArea = New CellArea(rows, New Axis(0, 0))
            _models = New SheetModels(Me)
            HookAreas()
            Clear()
        End Sub
        ''' <summary>An empty store with the default counts and sizes.</summary>
        Private Sub Clear()
            DataArea.Rows.Reset(200, 20) : DataArea.Columns.Reset(26, 64)
            ColumnHeaderArea.Rows.Reset(1, 20) : RowHeaderArea.Columns.Reset(1, 40)
            For Each a As CellArea In {DataArea, ColumnHeaderArea, RowHeaderArea}
                a.Clear()
            Next
            _printInfo = New PrintInfo()
            Selections.Clear()
            _activeRow = 0 : _activeColumn = 0
        End Sub

        ''' <summary>Back to a blank sheet with default settings; the name, the owner and the named styles stay.</summary>
        Public Sub Reset()
            Dim name As String = SheetName
            Settings.Clear()
            Clear()
            Settings("SheetName") = name
            OnChanged("Reset")
        End Sub

        Friend Function GetSetting(Of T)(ByVal key As String, ByVal dflt As T) As T
            Dim v As Object = Nothing
            If Settings.TryGetValue(key, v) Then Return CType(v, T)
            Return dflt
        End Function
        Friend Sub SetSetting(ByVal key As String, ByVal value As Object)
            Settings(key) = value
            OnChanged(key)
        End Sub
        ''' <summary>Raises PropertyChanged and, for a change of content or settings (not of the active cell or selection), Changed.</summary>
        Friend Sub OnChanged(ByVal propertyName As String, Optional ByVal contentChanged As Boolean = True)
            RaiseEvent PropertyChanged(Me, New SheetViewPropertyChangeEventArgs(propertyName))
            If contentChanged Then RaiseEvent Changed(Me, New SheetViewEventArgs(Me))
        End Sub
        Friend Sub OnCellChanged()
            RaiseEvent CellChanged(Me, New SheetViewEventArgs(Me))
        End Sub
        Friend Sub OnRowChanged()
            RaiseEvent RowChanged(Me, New SheetViewEventArgs(Me))
        End Sub
        Friend Sub OnColumnChanged()
            RaiseEvent ColumnChanged(Me, New SheetViewEventArgs(Me))
        End Sub

        Public ReadOnly Property Models() As SheetModels
            Get
                Return _models
            End Get
        End Property
        Public ReadOnly Property DefaultStyle() As StyleInfo
            Get
                Return DataArea.DefaultStyle
            End Get
        End Property
        Public Property NamedStyles() As NamedStyleCollection
            Get
                Return _namedStyles
            End Get
            Set(ByVal value As NamedStyleCollection)
                _namedStyles = value
            End Set
        End Property
        Public ReadOnly Property ColumnHeader() As ColumnHeader
            Get
                Return New ColumnHeader(Me)
            End Get
        End Property
        Public ReadOnly Property RowHeader() As RowHeader
            Get
                Return New RowHeader(Me)
            End Get
        End Property
        Public Property PrintInfo() As PrintInfo
            Get
                Return _printInfo
            End Get
            Set(ByVal value As PrintInfo)
                _printInfo = value : OnChanged("PrintInfo")
            End Set
        End Property

        Public Property SheetName() As String
            Get
                Return GetSetting("SheetName", "Sheet1")
            End Get
            Set(ByVal value As String)
                SetSetting("SheetName", value)
            End Set
        End Property
        <DefaultValue(200)>
        Public Property RowCount() As Integer
            Get
                Return DataArea.Rows.Count
            End Get
            Set(ByVal value As Integer)
                DataArea.Rows.Count = value : DataArea.Rows.Model.Raise() : OnChanged("RowCount")
            End Set
        End Property
        <DefaultValue(26)>
        Public Property ColumnCount() As Integer
            Get
                Return DataArea.Columns.Count
            End Get
            Set(ByVal value As Integer)
                DataArea.Columns.Count = value : DataArea.Columns.Model.Raise() : OnChanged("ColumnCount")
            End Set
        End Property

        ' ---- active cell
        Public Property ActiveRowIndex() As Integer
            Get
                Return _activeRow
            End Get
            Set(ByVal value As Integer)
                SetActiveCell(value, _activeColumn)
            End Set
        End Property
        Public Property ActiveColumnIndex() As Integer
            Get
                Return _activeColumn
            End Get
            Set(ByVal value As Integer)
                SetActiveCell(_activeRow, value)
            End Set
        End Property
        Public Sub SetActiveCell(ByVal row As Integer, ByVal column As Integer)
            If row = _activeRow AndAlso column = _activeColumn Then Return
            _activeRow = row : _activeColumn = column
            OnChanged("ActiveCell", False)
        End Sub
        Public ReadOnly Property ActiveCell() As Cell
            Get
                If _activeRow < 0 OrElse _activeColumn < 0 Then Return Nothing
                Return Cells(_activeRow, _activeColumn)
            End Get
        End Property
        Public ReadOnly Property ActiveRow() As Row
            Get
                If _activeRow < 0 Then Return Nothing
                Return Rows(_activeRow)
            End Get
        End Property
        Public ReadOnly Property ActiveColumn() As Column
            Get
                If _activeColumn < 0 Then Return Nothing
                Return Columns(_activeColumn)
            End Get
        End Property

        ' ---- views
        Public ReadOnly Property Cells() As Cells
            Get
                Return New Cells(Me, DataArea)
            End Get
        End Property
        Public ReadOnly Property Rows() As Rows
            Get
                Return New Rows(Me, DataArea)
            End Get
        End Property
        Public ReadOnly Property Columns() As Columns
            Get
                Return New Columns(Me, DataArea)
            End Get
        End Property

        ' ---- selection
        Public ReadOnly Property SelectionCount() As Integer
            Get
                Return Selections.Count
            End Get
        End Property
        Public Function GetSelection(ByVal index As Integer) As CellRange
            If index < 0 OrElse index >= Selections.Count Then Return Nothing
            Return Selections(index)
        End Function
        Public Function GetSelections() As CellRange()
            Return Selections.ToArray()
        End Function
        Public Sub AddSelection(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            Selections.Add(New CellRange(row, column, rowCount, columnCount))
            OnChanged("Selection", False)
        End Sub
        ''' <summary>Whether a selection holds the cell; a row (column) of -1 asks for every row (column) selected.</summary>
        Public Function IsSelected(ByVal row As Integer, ByVal column As Integer) As Boolean
            For Each r As CellRange In Selections
                If If(row = -1, r.Row = -1, r.Contains(row, -2)) AndAlso If(column = -1, r.Column = -1, r.Contains(-2, column)) Then Return True
            Next
            Return False
        End Function
        Public Sub ClearSelection()
            Selections.Clear()
            OnChanged("Selection", False)
        End Sub

        ' ---- spans
        Public Sub AddSpanCell(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            DataArea.SetSpan(row, column, rowCount, columnCount)
        End Sub
        Public Sub RemoveSpanCell(ByVal row As Integer, ByVal column As Integer)
            DataArea.SetSpan(row, column, 1, 1)
        End Sub

        ' ---- rows and columns
        Public Sub AddRows(ByVal row As Integer, ByVal count As Integer)
            ShiftRows(row, count)
        End Sub
        Public Sub RemoveRows(ByVal row As Integer, ByVal count As Integer)
            ShiftRows(row, -count)
        End Sub
        Public Sub AddColumns(ByVal column As Integer, ByVal count As Integer)
            ShiftColumns(column, count)
        End Sub
        Public Sub RemoveColumns(ByVal column As Integer, ByVal count As Integer)
            ShiftColumns(column, -count)
        End Sub
        Private Sub ShiftRows(ByVal row As Integer, ByVal delta As Integer)
            DataArea.Shift(True, row, delta)
            RowHeaderArea.Shift(True, row, delta)
            DataArea.Rows.Shift(row, delta)
            OnChanged("RowCount")
        End Sub
        Private Sub ShiftColumns(ByVal column As Integer, ByVal delta As Integer)
            DataArea.Shift(False, column, delta)
            ColumnHeaderArea.Shift(False, column, delta)
            DataArea.Columns.Shift(column, delta)
            OnChanged("ColumnCount")
        End Sub

        ' ---- values
        Public Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
            Cells(row, column).Value = value
        End Sub
        Public Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object
            Return Cells(row, column).Value
        End Function
        ''' <summary>Empties the cells of a range (-1 = every row or column): their data, and with dataOnly False their settings too.</summary>
        Public Sub ClearRange(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer, ByVal dataOnly As Boolean)
            Dim r As New CellRange(row, column, rowCount, columnCount)
            For Each key As Point In New List(Of Point)(DataArea.Cells.Keys)
                If Not r.Contains(key.Y, key.X) Then Continue For
                If dataOnly Then
                    Dim d As CellData = DataArea.Cells(key)
                    d.Value = Nothing : d.Formula = Nothing
                Else
                    DataArea.Cells.Remove(key)
                End If
            Next
            DataArea.Data.Raise()
            If Not dataOnly Then DataArea.Style.Raise(SheetStyleModelEventType.CellsChanged)
        End Sub
        Public Function GetLastNonEmptyRow(ByVal type As NonEmptyItemFlag) As Integer
            Dim last As Integer = -1
            For Each kv As KeyValuePair(Of Point, CellData) In DataArea.Cells
                If IsNonEmpty(kv.Value, type) Then last = Math.Max(last, kv.Key.Y)
            Next
            Return last
        End Function
        Public Function GetLastNonEmptyColumn(ByVal type As NonEmptyItemFlag) As Integer
            Dim last As Integer = -1
            For Each kv As KeyValuePair(Of Point, CellData) In DataArea.Cells
                If IsNonEmpty(kv.Value, type) Then last = Math.Max(last, kv.Key.X)
            Next
            Return last
        End Function
        Private Shared Function IsNonEmpty(ByVal d As CellData, ByVal type As NonEmptyItemFlag) As Boolean
            If d.Value IsNot Nothing OrElse Not String.IsNullOrEmpty(d.Formula) Then Return True
            Return (type And NonEmptyItemFlag.Style) <> 0 AndAlso d.Style.Bag.Count > 0
        End Function
        Public ReadOnly Property NonEmptyRowCount() As Integer
            Get
                Return GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            End Get
        End Property
        Public ReadOnly Property NonEmptyColumnCount() As Integer
            Get
                Return GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1
            End Get
        End Property

        ' ---- data binding
        Public Property DataSource() As Object
            Get
                Return DataArea.Data.DataSource
            End Get
            Set(ByVal value As Object)
                DataArea.Data.DataSource = value : OnChanged("DataSource")
            End Set
        End Property
        Public Property DataMember() As String
            Get
                Return GetSetting(Of String)("DataMember", "")
            End Get
            Set(ByVal value As String)
                SetSetting("DataMember", value)
            End Set
        End Property
        Public Property AutoGenerateColumns() As Boolean
            Get
                Return DataArea.Data.AutoGenerateColumns
            End Get
            Set(ByVal value As Boolean)
                DataArea.Data.AutoGenerateColumns = value : OnChanged("AutoGenerateColumns")
            End Set
        End Property
        ''' <summary>The table a data source (DataTable, DataSet with member, DataView) stands for.</summary>
        Friend Shared Function TableOf(ByVal source As Object, ByVal member As String) As DataTable
            If TypeOf source Is DataTable Then Return CType(source, DataTable)
            If TypeOf source Is DataView Then Return CType(source, DataView).Table
            If TypeOf source Is DataSet Then
                Dim ds As DataSet = CType(source, DataSet)
                If Not String.IsNullOrEmpty(member) AndAlso ds.Tables.Contains(member) Then Return ds.Tables(member)
                If ds.Tables.Count > 0 Then Return ds.Tables(0)
            End If
            Return Nothing
        End Function

        ' ---- settings
        Public Property ColumnHeaderVisible() As Boolean
            Get
                Return ColumnHeader.Visible
            End Get
            Set(ByVal value As Boolean)
                ColumnHeader.Visible = value
            End Set
        End Property
        Public Property RowHeaderVisible() As Boolean
            Get
                Return RowHeader.Visible
            End Get
            Set(ByVal value As Boolean)
                RowHeader.Visible = value
            End Set
        End Property
        Public Property OperationMode() As OperationMode
            Get
                Return GetSetting(Of OperationMode)("OperationMode", OperationMode.Normal)
            End Get
            Set(ByVal value As OperationMode)
                SetSetting("OperationMode", value)
            End Set
        End Property
        Public Property SelectionPolicy() As Model.SelectionPolicy
            Get
                Return GetSetting(Of Model.SelectionPolicy)("SelectionPolicy", Model.SelectionPolicy.Range)
            End Get
            Set(ByVal value As Model.SelectionPolicy)
                SetSetting("SelectionPolicy", value)
            End Set
        End Property
        Public Property SelectionUnit() As Model.SelectionUnit
            Get
                Return GetSetting(Of Model.SelectionUnit)("SelectionUnit", Model.SelectionUnit.Cell)
            End Get
            Set(ByVal value As Model.SelectionUnit)
                SetSetting("SelectionUnit", value)
            End Set
        End Property
        Public Property RestrictColumns() As Boolean
            Get
                Return GetSetting(Of Boolean)("RestrictColumns", False)
            End Get
            Set(ByVal value As Boolean)
                SetSetting("RestrictColumns", value)
            End Set
        End Property
        Public Property RestrictRows() As Boolean
            Get
                Return GetSetting(Of Boolean)("RestrictRows", False)
            End Get
            Set(ByVal value As Boolean)
                SetSetting("RestrictRows", value)
            End Set
        End Property
        Public Property Protect() As Boolean
            Get
                Return GetSetting(Of Boolean)("Protect", False)
            End Get
            Set(ByVal value As Boolean)
                SetSetting("Protect", value)
            End Set
        End Property
        Public Property ZoomFactor() As Single
            Get
                Return GetSetting(Of Single)("ZoomFactor", 1.0F)
            End Get
            Set(ByVal value As Single)
                SetSetting("ZoomFactor", value)
            End Set
        End Property
        Public Property FrozenRowCount() As Integer
            Get
                Return GetSetting(Of Integer)("FrozenRowCount", 0)
            End Get
            Set(ByVal value As Integer)
                SetSetting("FrozenRowCount", value)
            End Set
        End Property
        Public Property FrozenColumnCount() As Integer
            Get
                Return GetSetting(Of Integer)("FrozenColumnCount", 0)
            End Get
            Set(ByVal value As Integer)
                SetSetting("FrozenColumnCount", value)
            End Set
        End Property
        Public Property SerializeModels() As Boolean
            Get
                Return GetSetting(Of Boolean)("SerializeModels", True)
            End Get
            Set(ByVal value As Boolean)
                SetSetting("SerializeModels", value)
            End Set
        End Property
        Public Property HorizontalGridLine() As GridLine
            Get
                Return GetSetting(Of GridLine)("HorizontalGridLine", New GridLine(GridLineType.Flat))
            End Get
            Set(ByVal value As GridLine)
                SetSetting("HorizontalGridLine", value)
            End Set
        End Property
        Public Property VerticalGridLine() As GridLine
            Get
                Return GetSetting(Of GridLine)("VerticalGridLine", New GridLine(GridLineType.Flat))
            End Get
            Set(ByVal value As GridLine)
                SetSetting("VerticalGridLine", value)
            End Set
        End Property
        Public Property RowHeaderHorizontalGridLine() As GridLine
            Get
                Return GetSetting(Of GridLine)("RowHeaderHorizontalGridLine", New GridLine(GridLineType.Flat))
            End Get
            Set(ByVal value As GridLine)
                SetSetting("RowHeaderHorizontalGridLine", value)
            End Set
        End Property
        Public Property RowHeaderVerticalGridLine() As GridLine
            Get
                Return GetSetting(Of GridLine)("RowHeaderVerticalGridLine", New GridLine(GridLineType.Flat))
            End Get
            Set(ByVal value As GridLine)
                SetSetting("RowHeaderVerticalGridLine", value)
            End Set
        End Property
        Public Property ColumnHeaderHorizontalGridLine() As GridLine
            Get
                Return GetSetting(Of GridLine)("ColumnHeaderHorizontalGridLine", New GridLine(GridLineType.Flat))
            End Get
            Set(ByVal value As GridLine)
                SetSetting("ColumnHeaderHorizontalGridLine", value)
            End Set
        End Property
        Public Property ColumnHeaderVerticalGridLine() As GridLine
            Get
                Return GetSetting(Of GridLine)("ColumnHeaderVerticalGridLine", New GridLine(GridLineType.Flat))
            End Get
            Set(ByVal value As GridLine)
                SetSetting("ColumnHeaderVerticalGridLine", value)
            End Set
        End Property
        Public Property ColumnHeaderAutoSortIndex() As Integer
            Get
                Return GetSetting(Of Integer)("ColumnHeaderAutoSortIndex", 0)
            End Get
            Set(ByVal value As Integer)
                SetSetting("ColumnHeaderAutoSortIndex", value)
            End Set
        End Property

        Public Property DataAutoSizeColumns() As Boolean
            Get
                Return GetSetting(Of Boolean)("DataAutoSizeColumns", True)
            End Get
            Set(ByVal value As Boolean)
                SetSetting("DataAutoSizeColumns", value)
            End Set
        End Property
        Public Property ReferenceStyle() As Model.ReferenceStyle
            Get
                Return GetSetting(Of Model.ReferenceStyle)("ReferenceStyle", Model.ReferenceStyle.A1)
            End Get
            Set(ByVal value As Model.ReferenceStyle)
                SetSetting("ReferenceStyle", value)
            End Set
        End Property
        Public Property AutoCalculation() As Boolean
            Get
                Return GetSetting(Of Boolean)("AutoCalculation", True)
            End Get
            Set(ByVal value As Boolean)
                SetSetting("AutoCalculation", value)
            End Set
        End Property
        Public Property Iteration() As Boolean
            Get
                Return GetSetting(Of Boolean)("Iteration", False)
            End Get
            Set(ByVal value As Boolean)
                SetSetting("Iteration", value)
            End Set
        End Property
        Public Property MaximumChange() As Double
            Get
                Return GetSetting(Of Double)("MaximumChange", 0.001)
            End Get
            Set(ByVal value As Double)
                SetSetting("MaximumChange", value)
            End Set
        End Property
        Public Property MaximumIterations() As Integer
            Get
                Return GetSetting(Of Integer)("MaximumIterations", 100)
            End Get
            Set(ByVal value As Integer)
                SetSetting("MaximumIterations", value)
            End Set
        End Property
        Public Property GrayAreaBackColor() As Color
            Get
                Return GetSetting(Of Color)("GrayAreaBackColor", SystemColors.ControlDark)
            End Get
            Set(ByVal value As Color)
                SetSetting("GrayAreaBackColor", value)
            End Set
        End Property
        Public Property LockBackColor() As Color
            Get
                Return GetSetting(Of Color)("LockBackColor", Color.Empty)
            End Get
            Set(ByVal value As Color)
                SetSetting("LockBackColor", value)
            End Set
        End Property
        Public Property LockForeColor() As Color
            Get
                Return GetSetting(Of Color)("LockForeColor", Color.Empty)
            End Get
            Set(ByVal value As Color)
                SetSetting("LockForeColor", value)
            End Set
        End Property
        Public Property SelectionBackColor() As Color
            Get
                Return GetSetting(Of Color)("SelectionBackColor", Color.Empty)
            End Get
            Set(ByVal value As Color)
                SetSetting("SelectionBackColor", value)
            End Set
        End Property
        Public Property SelectionForeColor() As Color
            Get
                Return GetSetting(Of Color)("SelectionForeColor", Color.Empty)
            End Get
            Set(ByVal value As Color)
                SetSetting("SelectionForeColor", value)
            End Set
        End Property
        Public Property ColumnHeaderAutoText() As HeaderAutoText
            Get
                Return GetSetting(Of HeaderAutoText)("ColumnHeaderAutoText", HeaderAutoText.Letters)
            End Get
            Set(ByVal value As HeaderAutoText)
                SetSetting("ColumnHeaderAutoText", value)
            End Set
        End Property
        Public Property RowHeaderAutoText() As HeaderAutoText
            Get
                Return GetSetting(Of HeaderAutoText)("RowHeaderAutoText", HeaderAutoText.Numbers)
            End Get
            Set(ByVal value As HeaderAutoText)
                SetSetting("RowHeaderAutoText", value)
            End Set
        End Property
        Public Property ColumnHeaderAutoTextIndex() As Integer
            Get
                Return GetSetting(Of Integer)("ColumnHeaderAutoTextIndex", -1)
            End Get
            Set(ByVal value As Integer)
                SetSetting("ColumnHeaderAutoTextIndex", value)
            End Set
        End Property
        Public Property RowHeaderAutoTextIndex() As Integer
            Get
                Return GetSetting(Of Integer)("RowHeaderAutoTextIndex", -1)
            End Get
            Set(ByVal value As Integer)
                SetSetting("RowHeaderAutoTextIndex", value)
            End Set
        End Property
        Public Property StartingColumnNumber() As Integer
            Get
                Return GetSetting(Of Integer)("StartingColumnNumber", 1)
            End Get
            Set(ByVal value As Integer)
                SetSetting("StartingColumnNumber", value)
            End Set
        End Property
        Public Property StartingRowNumber() As Integer
            Get
                Return GetSetting(Of Integer)("StartingRowNumber", 1)
            End Get
            Set(ByVal value As Integer)
                SetSetting("StartingRowNumber", value)
            End Set
        End Property
    End Class
End Namespace
