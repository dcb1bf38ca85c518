' Provides a spreadsheet cell type that shows a combo button and, when editing starts, opens a
' borderless calendar form at a fixed screen position to pick a date. StartEditing builds the
' calendar form at the stored coordinates, seeds it with the value last passed to SetEditorValue,
' registers it as the sub-editor and shows it modally. Picking a day, or pressing Enter or Escape,
' stores a date, raises CloseUp and closes the form. The cell type answers CloseUp by raising its
' own ValueChanged with that date, and then detaches its handler and disposes the form.
Option Strict On

Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.ComponentModel.Design.Serialization

Imports FarPoint.Win.Spread
Imports FarPoint.Win

Public Class DropDownCalendar
    Inherits System.Windows.Forms.Form
    Implements CellType.ISubEditor

    Event ValueChanged As EventHandler Implements CellType.ISubEditor.ValueChanged
    Public Event CloseUp As EventHandler Implements CellType.ISubEditor.CloseUp
    Private calendar As FarPoint.PluginCalendar.WinForms.FpCalendar
    ''' <summary>
    ''' Kept so that GetLocation returns the constructor's position.
    ''' </summary>
    Private xx As Integer
    Private yy As Integer
    ''' <summary>
    ''' GetDateSelected reads this value, which stays at construction time until a day is picked or
    ''' Enter or Escape is pressed.
    ''' </summary>
    Private selDate As DateTime = DateTime.Now

    Public Sub New(ByVal x As Integer, ByVal y As Integer)
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' KeyPreview lets OnKeyDown see Enter and Escape before the focused calendar control
        ' handles them.
        Me.KeyPreview = True
        ' A manual start position makes the form use the Location set below.
        Me.StartPosition = FormStartPosition.Manual
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ControlBox = False
        xx = x
        yy = y
        Me.Location = New Point(x, y)
        Me.Size = New Size(200, 150)

        calendar = New FarPoint.PluginCalendar.WinForms.FpCalendar
        calendar.Location = New Point(0, 0)
        calendar.Dock = DockStyle.Fill
        calendar.CurrentDate = DateTime.Now
        Me.Controls.Add(calendar)

        AddHandler calendar.DaySelected, New FarPoint.PluginCalendar.WinForms.DaySelectedEventHandler(AddressOf DaySelected)

    End Sub

    Public Function GetDateSelected() As DateTime
        Return selDate
    End Function

    ''' <summary>
    ''' The date is stored before CloseUp is raised because the listener reads it through
    ''' GetDateSelected during the event.
    ''' </summary>
    Private Sub DaySelected(ByVal sender As Object, ByVal e As FarPoint.PluginCalendar.WinForms.DaySelectedEventArgs)
        selDate = e.SelectedDate
        RaiseEvent CloseUp(Me, EventArgs.Empty)
        Me.Close()
    End Sub

#Region "SubEditor Methods"

    ''' <summary>
    ''' Ignores rect and returns the coordinates given to the constructor.
    ''' </summary>
    Public Function GetLocation(ByVal rect As System.Drawing.Rectangle) As System.Drawing.Point Implements CellType.ISubEditor.GetLocation
        Return New Point(xx, yy)
    End Function

    Public Function GetPreferredSize() As System.Drawing.Size Implements CellType.ISubEditor.GetPreferredSize
        Return New Size(200, 150)
    End Function

    Public Function GetSubEditorControl() As System.Windows.Forms.Control Implements CellType.ISubEditor.GetSubEditorControl
        Return Me
    End Function

    ''' <summary>
    ''' Returns the calendar's current date, which can differ from selDate until a pick or a key
    ''' press copies it over.
    ''' </summary>
    Public Function GetValue() As Object Implements CellType.ISubEditor.GetValue
        Return calendar.CurrentDate
    End Function

    Public Sub SetValue(ByVal value As Object) Implements CellType.ISubEditor.SetValue
        ' CDate fails on values that cannot convert to a date, and turns Nothing into the default
        ' Date.
        calendar.CurrentDate = CDate(value)
    End Sub

#End Region

    ''' <summary>
    ''' Enter and Escape are handled the same way: each keeps the calendar's current date and closes
    ''' the form.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            selDate = calendar.CurrentDate
            RaiseEvent CloseUp(Me, EventArgs.Empty)
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            selDate = calendar.CurrentDate
            RaiseEvent CloseUp(Me, EventArgs.Empty)
            Me.Close()
        End If
    End Sub
End Class

Public Class CustomDropCellType
    Inherits CellType.EditBaseCellType

    ''' <summary>
    ''' Screen position for the drop-down, which SetNewLocation changes for later edits.
    ''' </summary>
    Private xx As Integer = 0
    Private yy As Integer = 0

    ''' <summary>
    ''' Holds the last value from SetEditorValue and seeds the calendar on the next edit.
    ''' </summary>
    Private myvalue As Object

    Event ValueChanged(ByVal sender As Object, ByVal e As ComponentChangedEventArgs)

#Region "New CellType"
    Public Sub New(ByVal x As Integer, ByVal y As Integer)
        MyBase.New()
        xx = x
        yy = y
    End Sub
#End Region

    Public Sub SetNewLocation(ByVal x As Integer, ByVal y As Integer)
        xx = x
        yy = y
    End Sub

#Region "Paint Cell"
    Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, _
                                  ByVal r As System.Drawing.Rectangle, _
                                  ByVal appearance As Appearance, _
                                  ByVal value As Object, _
                                  ByVal isSelected As Boolean, _
                                  ByVal isLocked As Boolean, _
                                  ByVal zoomFactor As Single)

        ' A missing value draws a normal button; otherwise CBool decides, so True draws Normal and
        ' False draws Pushed.
        If value Is Nothing Then
            ControlPaint.DrawComboButton(g, _
                                         New Rectangle(r.Left, r.Top, r.Width, r.Height), _
                                         ButtonState.Normal)
        Else
            Dim state As ButtonState
            If CBool(value) = True Then
                state = ButtonState.Normal
            Else
                state = ButtonState.Pushed
            End If
            ControlPaint.DrawComboButton(g, _
                                         New Rectangle(r.Left, r.Top, r.Width, r.Height), _
                                         state)
        End If

    End Sub
#End Region

    Private Sub DDCalCloseUp(ByVal sender As Object, ByVal e As EventArgs)
        ' sender is the calendar form, and its selected date becomes NewValue, with no member and
        ' no old value.
        Dim cE As New ComponentChangedEventArgs(Me, Nothing, Nothing, CType(sender, DropDownCalendar).GetDateSelected())
        RaiseEvent ValueChanged(Me, cE)
    End Sub

    Public Overrides Sub StartEditing(ByVal e As System.EventArgs, ByVal selectAll As Boolean, ByVal autoClipboard As Boolean)
        Dim dd As New DropDownCalendar(xx, yy)
        AddHandler dd.CloseUp, New EventHandler(AddressOf DDCalCloseUp)
        dd.SetValue(myvalue)
        Me.SubEditor = dd
        ' ShowDialog blocks until the form closes, so CloseUp has already fired before the handler
        ' is removed and the form disposed.
        dd.ShowDialog()
        ' A new delegate for the same method and instance still removes the earlier handler.
        RemoveHandler dd.CloseUp, New EventHandler(AddressOf DDCalCloseUp)
        dd.Dispose()
    End Sub

    Public Overrides Sub SetEditorValue(ByVal value As Object)
        myvalue = value
    End Sub
End Class
