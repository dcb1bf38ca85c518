' Stand-in for the spreadsheet control library (written from this repository's callers): the control.
Imports System.Collections.Generic
Imports System.ComponentModel

Namespace FarPoint.Win.Spread
    ''' <summary>
    ''' The spreadsheet control: its sheets (one active), named styles and control settings.
    ''' Painting, mouse and keys, files and printing are added in further Partial files.
    ''' </summary>
    Partial Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _sheets As SheetViewCollection
        Private _namedStyles As New NamedStyleCollection()
        Private _active As SheetView
        Private ReadOnly inputMaps As New Dictionary(Of String, InputMap)

        Public Event ActiveSheetChanging(ByVal sender As Object, ByVal e As ActiveSheetChangingEventArgs)
        Public Event ActiveSheetChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event SelectionChanging(ByVal sender As Object, ByVal e As SelectionChangingEventArgs)
        Public Event SelectionChanged(ByVal sender As Object, ByVal e As SelectionChangedEventArgs)
        Public Event CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs)
        Public Event CellDoubleClick(ByVal sender As Object, ByVal e As CellClickEventArgs)
        Public Event EnterCell(ByVal sender As Object, ByVal e As EnterCellEventArgs)
        Public Event EditChange(ByVal sender As Object, ByVal e As EditorNotifyEventArgs)
        Public Event EditModeOff(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ColumnWidthChanged(ByVal sender As Object, ByVal e As ColumnWidthChangedEventArgs)
        Public Event SheetTabClick(ByVal sender As Object, ByVal e As SheetTabClickEventArgs)
        Public Event SheetTabDoubleClick(ByVal sender As Object, ByVal e As SheetTabDoubleClickEventArgs)
        Public Event AutoSortingColumn(ByVal sender As Object, ByVal e As AutoSortingColumnEventArgs)
        Public Event ColumnViewportWidthChanged(ByVal sender As Object, ByVal e As ColumnViewportWidthChangedEventArgs)
        Public Event RowViewportHeightChanged(ByVal sender As Object, ByVal e As RowViewportHeightChangedEventArgs)
        Public Event PrintMessageBox(ByVal sender As Object, ByVal e As PrintMessageBoxEventArgs)

        Public Sub New()
            _sheets = New SheetViewCollection(Me)
        End Sub

        ' ---- sheets
        Public ReadOnly Property Sheets() As SheetViewCollection
            Get
                Return _sheets
            End Get
        End Property
        Public Property ActiveSheet() As SheetView
            Get
                Return _active
            End Get
            Set(ByVal value As SheetView)
                ActiveSheetIndex = _sheets.IndexOf(value)
            End Set
        End Property
        Public Property ActiveSheetIndex() As Integer
            Get
                Return _sheets.IndexOf(_active)
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < _sheets.Count Then Activate(_sheets(value))
            End Set
        End Property
        ''' <summary>Makes a sheet the active one, raising ActiveSheetChanging (which may cancel) and ActiveSheetChanged (not between BeginInit and EndInit).</summary>
        Private Sub Activate(ByVal sheet As SheetView)
            If sheet Is _active Then Return
            Dim e As New ActiveSheetChangingEventArgs()
            If _active IsNot Nothing Then
                RaiseEvent ActiveSheetChanging(Me, e)
                If e.Cancel AndAlso _sheets.Contains(_active) Then Return
            End If
            _active = sheet
            If Initializing = 0 Then RaiseEvent ActiveSheetChanged(Me, EventArgs.Empty)
            Invalidate()
        End Sub
        ''' <summary>Called by Sheets after each change: a new owner for added sheets, and a valid active sheet.</summary>
        Friend Sub OnSheetsChanged(ByVal oldIndex As Integer)
            For Each s As SheetView In _sheets
                s.Owner = Me
                If s.NamedStyles Is Nothing Then s.NamedStyles = _namedStyles
            Next
            If _sheets.Count = 0 Then
                _active = Nothing
            ElseIf _active Is Nothing OrElse Not _sheets.Contains(_active) Then
                Activate(_sheets(Math.Max(0, Math.Min(oldIndex, _sheets.Count - 1))))
            End If
            Invalidate()
        End Sub

        Public Property NamedStyles() As NamedStyleCollection
            Get
                Return _namedStyles
            End Get
            Set(ByVal value As NamedStyleCollection)
                _namedStyles = value
                For Each s As SheetView In _sheets
                    s.NamedStyles = value
                Next
            End Set
        End Property

        ' ---- control settings
        Public Property TabStripPolicy() As TabStripPolicy = TabStripPolicy.AsNeeded
        Public Property TabStripRatio() As Double = 0.5
        Public Property HorizontalScrollBarPolicy() As ScrollBarPolicy = ScrollBarPolicy.AsNeeded
        Public Property VerticalScrollBarPolicy() As ScrollBarPolicy = ScrollBarPolicy.AsNeeded
        Public Property ColumnSplitBoxPolicy() As SplitBoxPolicy = SplitBoxPolicy.AsNeeded
        Public Property RowSplitBoxPolicy() As SplitBoxPolicy = SplitBoxPolicy.AsNeeded
        Public Property ColumnSplitBoxAlignment() As SplitBoxAlignment = SplitBoxAlignment.Leading
        Public Property RowSplitBoxAlignment() As SplitBoxAlignment = SplitBoxAlignment.Leading
        Public Property ScrollBarTrackPolicy() As ScrollBarTrackPolicy
        Public Property ScrollTipPolicy() As ScrollTipPolicy
        Public Property ScrollBarMaxAlign() As Boolean = True
        Public Property ScrollBarShowMax() As Boolean = True
        Public Property AllowDragDrop() As Boolean
        Public Property AllowDragFill() As Boolean
        Public Property AllowUserFormulas() As Boolean
        Public Property AllowCellOverflow() As Boolean
        Public Property AllowEditOverflow() As Boolean
        Public Property EditModePermanent() As Boolean
        Public Property EditModeReplace() As Boolean
        Public Property MoveActiveOnFocus() As Boolean = True
        Public Property AutoClipboard() As Boolean = True
        Public Property ClipboardOptions() As ClipboardOptions
        Public Property RetainSelectionBlock() As Boolean = True
        Public Property ButtonDrawMode() As ButtonDrawModes
        Public Property SelectionBlockOptions() As SelectionBlockOptions = SelectionBlockOptions.Cells Or SelectionBlockOptions.Rows Or SelectionBlockOptions.Columns Or SelectionBlockOptions.Sheet
        Public Property CellNoteIndicatorVisible() As Boolean = True
        Public Property DataSource() As Object

        ' ---- editing (the editor is in Input.vb)
        Public Property EditMode() As Boolean
        ''' <summary>Ends editing the active cell, keeping what was typed (EditModeOff).</summary>
        Public Sub StopCellEditing()
            EndEdit(True)
        End Sub

        ''' <summary>The key map for a focus mode and operation mode.</summary>
        Public Function GetInputMap(ByVal mode As InputMapMode, Optional ByVal operationMode As OperationMode = OperationMode.Normal) As InputMap
            ' A map is created empty on first request for each mode pair, so it starts with no key
            ' bindings, while the library's input maps come with default actions for navigation
            ' and editing keys.
            Dim key As String = mode.ToString() & "/" & operationMode.ToString()
            If Not inputMaps.ContainsKey(key) Then inputMaps(key) = New InputMap()
            Return inputMaps(key)
        End Function

        ''' <summary>Back to one blank sheet, no named styles and default settings.</summary>
        Public Sub Reset()
            ' Only the sheets and named styles are reset here, so the control settings below keep
            ' their current values, while the library's Reset also restores the control's
            ' properties to their defaults.
            _sheets.Clear()
            NamedStyles = New NamedStyleCollection()
            _sheets.Add(New SheetView())
        End Sub

        ''' <summary>More than 0 between BeginInit and EndInit.</summary>
        Friend Initializing As Integer
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = Math.Max(0, Initializing - 1)
            Invalidate()
        End Sub

        ''' <summary>The mouse pointer shown over each part of the control.</summary>
        Friend ReadOnly CursorsByType As New Dictionary(Of CursorType, Cursor)
        Public Sub SetCursor(ByVal type As CursorType, ByVal cursor As Cursor)
            CursorsByType(type) = cursor
        End Sub

        ' ---- viewports (panes) of the active sheet: each row pane has a top row, each column pane a left column
        Public Function GetRowViewportCount() As Integer
            Return If(_active Is Nothing, 0, _active.RowViewports.Count)
        End Function
        Public Function GetColumnViewportCount() As Integer
            Return If(_active Is Nothing, 0, _active.ColumnViewports.Count)
        End Function
        ''' <summary>Splits before the row pane and/or the column pane of the given index (-1: none).</summary>
        Public Sub AddViewport(ByVal rowViewportIndex As Integer, ByVal columnViewportIndex As Integer)
            If rowViewportIndex >= 0 Then _active.RowViewports.Insert(Math.Min(rowViewportIndex, _active.RowViewports.Count), New Viewport())
            If columnViewportIndex >= 0 Then _active.ColumnViewports.Insert(Math.Min(columnViewportIndex, _active.ColumnViewports.Count), New Viewport())
            Invalidate()
        End Sub
        ''' <summary>Removes a row and/or column pane; -1 removes every pane but the first.</summary>
        Public Sub RemoveViewport(ByVal rowViewportIndex As Integer, ByVal columnViewportIndex As Integer)
            For Each panes As List(Of Viewport) In {_active.RowViewports, _active.ColumnViewports}
                Dim index As Integer = If(panes Is _active.RowViewports, rowViewportIndex, columnViewportIndex)
                If index = -1 Then
                    panes.RemoveRange(1, panes.Count - 1)
                ElseIf index < panes.Count AndAlso panes.Count > 1 Then
                    panes.RemoveAt(index)
                End If
            Next
            Invalidate()
        End Sub
        Public Function GetViewportTopRow(ByVal rowViewportIndex As Integer) As Integer
            Return _active.RowViewports(rowViewportIndex).Start
        End Function
        Public Sub SetViewportTopRow(ByVal rowViewportIndex As Integer, ByVal row As Integer)
            _active.RowViewports(rowViewportIndex).Start = row : Invalidate()
        End Sub
        Public Function GetViewportLeftColumn(ByVal columnViewportIndex As Integer) As Integer
            Return _active.ColumnViewports(columnViewportIndex).Start
        End Function
        Public Sub SetViewportLeftColumn(ByVal columnViewportIndex As Integer, ByVal column As Integer)
            _active.ColumnViewports(columnViewportIndex).Start = column : Invalidate()
        End Sub
        Public Function GetViewportPreferredHeight(ByVal rowViewportIndex As Integer) As Integer
            Return _active.RowViewports(rowViewportIndex).PreferredSize
        End Function
        Public Sub SetViewportPreferredHeight(ByVal rowViewportIndex As Integer, ByVal height As Integer)
            _active.RowViewports(rowViewportIndex).PreferredSize = height : Invalidate()
        End Sub
        Public Function GetViewportPreferredWidth(ByVal columnViewportIndex As Integer) As Integer
            Return _active.ColumnViewports(columnViewportIndex).PreferredSize
        End Function
        Public Sub SetViewportPreferredWidth(ByVal columnViewportIndex As Integer, ByVal width As Integer)
            _active.ColumnViewports(columnViewportIndex).PreferredSize = width : Invalidate()
        End Sub
        ''' <summary>The last row that the pane shows, from its top row, its height (or the control's) and the row heights.</summary>
        Public Function GetViewportBottomRow(ByVal rowViewportIndex As Integer) As Integer
            Dim pane As Viewport = _active.RowViewports(rowViewportIndex)
            Return LastShown(_active.DataArea.Rows, pane.Start, If(pane.PreferredSize > 0, pane.PreferredSize, ClientSize.Height))
        End Function
        ''' <summary>The last column that the pane shows, from its left column, its width (or the control's) and the column widths.</summary>
        Public Function GetViewportRightColumn(ByVal columnViewportIndex As Integer) As Integer
            Dim pane As Viewport = _active.ColumnViewports(columnViewportIndex)
            Return LastShown(_active.DataArea.Columns, pane.Start, If(pane.PreferredSize > 0, pane.PreferredSize, ClientSize.Width))
        End Function
        Private Function LastShown(ByVal axis As Axis, ByVal first As Integer, ByVal extent As Integer) As Integer
            Dim used As Single = 0, last As Integer = first
            For i As Integer = first To axis.Count - 1
                If Not axis.Visible(i) Then Continue For
                used += axis.Size(i) * _active.ZoomFactor
                last = i
                If used >= extent Then Exit For
            Next
            Return Math.Min(last, axis.Count - 1)
        End Function

        ' ---- raisers for the input work
        Protected Friend Overridable Sub OnSelectionChanging(ByVal e As SelectionChangingEventArgs)
            RaiseEvent SelectionChanging(Me, e)
        End Sub
        Protected Friend Overridable Sub OnSelectionChanged(ByVal e As SelectionChangedEventArgs)
            RaiseEvent SelectionChanged(Me, e)
        End Sub
        Protected Friend Overridable Sub OnCellClick(ByVal e As CellClickEventArgs)
            RaiseEvent CellClick(Me, e)
        End Sub
        Protected Friend Overridable Sub OnCellDoubleClick(ByVal e As CellClickEventArgs)
            RaiseEvent CellDoubleClick(Me, e)
        End Sub
        Protected Friend Overridable Sub OnEnterCell(ByVal e As EnterCellEventArgs)
            RaiseEvent EnterCell(Me, e)
        End Sub
        Protected Friend Overridable Sub OnEditChange(ByVal e As EditorNotifyEventArgs)
            RaiseEvent EditChange(Me, e)
        End Sub
        Protected Friend Overridable Sub OnEditModeOff(ByVal e As EventArgs)
            RaiseEvent EditModeOff(Me, e)
        End Sub
        Protected Friend Overridable Sub OnColumnWidthChanged(ByVal e As ColumnWidthChangedEventArgs)
            RaiseEvent ColumnWidthChanged(Me, e)
        End Sub
        Protected Friend Overridable Sub OnSheetTabClick(ByVal e As SheetTabClickEventArgs)
            RaiseEvent SheetTabClick(Me, e)
        End Sub
        Protected Friend Overridable Sub OnSheetTabDoubleClick(ByVal e As SheetTabDoubleClickEventArgs)
            RaiseEvent SheetTabDoubleClick(Me, e)
        End Sub
        Protected Friend Overridable Sub OnAutoSortingColumn(ByVal e As AutoSortingColumnEventArgs)
            RaiseEvent AutoSortingColumn(Me, e)
        End Sub
        Protected Friend Overridable Sub OnColumnViewportWidthChanged(ByVal e As ColumnViewportWidthChangedEventArgs)
            RaiseEvent ColumnViewportWidthChanged(Me, e)
        End Sub
        Protected Friend Overridable Sub OnRowViewportHeightChanged(ByVal e As RowViewportHeightChangedEventArgs)
            RaiseEvent RowViewportHeightChanged(Me, e)
        End Sub
        Protected Friend Overridable Sub OnPrintMessageBox(ByVal e As PrintMessageBoxEventArgs)
            RaiseEvent PrintMessageBox(Me, e)
        End Sub
    End Class

    ''' <summary>The sheets of a control; raises Changed (Add, Remove, Refresh) after each change.</summary>
    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Private ReadOnly owner As FpSpread
        Public Event Changed As CollectionChangeEventHandler

        Friend Sub New(ByVal owner As FpSpread)
            Me.owner = owner
        End Sub
        ''' <summary>Setting a larger count adds blank sheets named SheetN; a smaller one removes sheets from the end.</summary>
        Public Shadows Property Count() As Integer
            Get
                Return MyBase.Count
            End Get
            Set(ByVal value As Integer)
                Do While MyBase.Count < value
                    Add(New SheetView() With {.SheetName = "Sheet" & (MyBase.Count + 1)})
                Loop
                Do While MyBase.Count > Math.Max(0, value)
                    RemoveAt(MyBase.Count - 1)
                Loop
            End Set
        End Property
        Public Overloads Function Add(ByVal sheet As SheetView) As Integer
            MyBase.Add(sheet)
            Return Count - 1
        End Function
        Public Sub AddRange(ByVal sheets As SheetView())
            For Each s As SheetView In sheets
                MyBase.Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As SheetView)
            MyBase.InsertItem(index, item)
            owner.OnSheetsChanged(owner.ActiveSheetIndex)
            RaiseEvent Changed(Me, New CollectionChangeEventArgs(CollectionChangeAction.Add, item))
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim item As SheetView = Me(index)
            Dim active As Integer = owner.ActiveSheetIndex
            MyBase.RemoveItem(index)
            item.Owner = Nothing
            owner.OnSheetsChanged(active)
            RaiseEvent Changed(Me, New CollectionChangeEventArgs(CollectionChangeAction.Remove, item))
        End Sub
        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As SheetView)
            MyBase.SetItem(index, item)
            owner.OnSheetsChanged(index)
            RaiseEvent Changed(Me, New CollectionChangeEventArgs(CollectionChangeAction.Refresh, item))
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            owner.OnSheetsChanged(0)
            RaiseEvent Changed(Me, New CollectionChangeEventArgs(CollectionChangeAction.Refresh, Nothing))
        End Sub
    End Class

    ''' <summary>A pane of a sheet: its first row (column) and its preferred height (width), -1 for the rest of the control.</summary>
    Friend Class Viewport
        Public Start As Integer
        Public PreferredSize As Integer = -1
    End Class

    ''' <summary>A key with its modifiers.</summary>
    Public Structure Keystroke
        Public Sub New(ByVal keyCode As Keys, ByVal modifiers As Keys)
            Me.KeyCode = keyCode : Me.Modifiers = modifiers
        End Sub
        Public ReadOnly Property KeyCode() As Keys
        Public ReadOnly Property Modifiers() As Keys
    End Structure

    ''' <summary>Which action a keystroke runs.</summary>
    Public Class InputMap
        Friend ReadOnly Map As New Dictionary(Of Keystroke, Object)
        Public Sub Put(ByVal key As Keystroke, ByVal action As Object)
            Map(key) = action
        End Sub
    End Class

    ''' <summary>The names of the actions an input map can run.</summary>
    Public NotInheritable Class SpreadActions
        ''' <summary>
        ''' None is the only action defined here, while the library's SpreadActions defines an
        ''' action for each navigation, selection and editing command.
        ''' </summary>
        Public Shared ReadOnly None As Object = "None"
    End Class
End Namespace
