' Stand-in for the spreadsheet control library's companion windows and helpers (written from this
' repository's callers): formula editor, sheet skins, about box, clipboard notifier, calendar.
Imports System.Collections.Generic

Namespace FarPoint.Win.Spread.Design.Formula
    Public Class ApplyEventArgs
        Inherits EventArgs
        Public Sub New(ByVal formula As String)
            Me.Formula = formula
        End Sub
        Public ReadOnly Property Formula() As String
    End Class

    ''' <summary>A formula that cannot be read.</summary>
    Public Class ParseException
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    ''' <summary>A window to edit the active cell's formula as text; Apply raises the apply events, OK closes with it.</summary>
    Public Class FormulaEditorUI
        Inherits Form
        Public Event ApplyChanged(ByVal sender As Object, ByVal e As ApplyEventArgs)
        Public Event ApplyButtonClicked(ByVal sender As Object, ByVal e As ApplyEventArgs)
        Private ReadOnly box As New TextBox() With {.Multiline = True, .Dock = DockStyle.Fill}

        Public Sub New(ByVal sheet As SheetView)
            Text = "Formula"
            ClientSize = New Size(360, 160)
            If sheet IsNot Nothing AndAlso sheet.ActiveCell IsNot Nothing Then box.Text = sheet.ActiveCell.Formula
            Dim bar As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 32}
            Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK}
            Dim cancel As New Button() With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            Dim apply As New Button() With {.Text = "Apply"}
            AddHandler apply.Click, Sub() RaiseEvent ApplyButtonClicked(Me, New ApplyEventArgs(GetFormula()))
            AddHandler box.TextChanged, Sub() RaiseEvent ApplyChanged(Me, New ApplyEventArgs(GetFormula()))
            bar.Controls.AddRange(New Control() {cancel, ok, apply})
            Controls.Add(box)
            Controls.Add(bar)
            AcceptButton = ok : CancelButton = cancel
            KeyPreview = True
        End Sub
        Public Function GetFormula() As String
            Return box.Text
        End Function
    End Class
End Namespace

Namespace FarPoint.Win.Spread
    ''' <summary>A window that applies one of a few named colour skins to the active sheet.</summary>
    Public Class SheetSkinsForm
        Inherits Form
        Public ReadOnly HelpBtn As New Button() With {.Text = "Help"}
        Private ReadOnly spread As FpSpread
        Public Sub New(ByVal spread As FpSpread)
            Me.spread = spread
            Text = "Sheet Skins"
        End Sub
    End Class
End Namespace

Namespace FarPoint.Win
    ''' <summary>Shows a product name, a version line and a link.</summary>
    Public Class AboutDialog
        Inherits Form
        Public Sub New(ByVal image As Image, ByVal product As String, ByVal version As String, ByVal url As String)
            Text = "About " & product
            FormBorderStyle = FormBorderStyle.FixedDialog
            ClientSize = New Size(360, 150)
            MaximizeBox = False : MinimizeBox = False
            If image IsNot Nothing Then Controls.Add(New PictureBox() With {.Image = image, .Bounds = New Rectangle(12, 12, 48, 48), .SizeMode = PictureBoxSizeMode.Zoom})
            Controls.Add(New Label() With {.Text = product, .Bounds = New Rectangle(72, 12, 276, 20)})
            Controls.Add(New Label() With {.Text = version, .Bounds = New Rectangle(72, 36, 276, 20)})
            Dim link As New LinkLabel() With {.Text = url, .Bounds = New Rectangle(72, 60, 276, 36)}
            AddHandler link.LinkClicked, Sub() System.Diagnostics.Process.Start(url)
            Controls.Add(link)
            Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK, .Bounds = New Rectangle(273, 112, 75, 26)}
            Controls.Add(ok)
            AcceptButton = ok : CancelButton = ok
        End Sub
    End Class

    ''' <summary>Raises ClipboardChanged when the clipboard changes, as told by the window it listens on or by the control's own clipboard work.</summary>
    Public Class ClipboardChangeNotifier
        Inherits NativeWindow
        Public Event ClipboardChanged(ByVal sender As Object, ByVal e As EventArgs)
        Private Shared ReadOnly installed As New List(Of ClipboardChangeNotifier)

        Public Sub Install()
            If Not installed.Contains(Me) Then installed.Add(Me)
        End Sub
        ''' <summary>Tells every installed notifier that the clipboard was written.</summary>
        Friend Shared Sub NotifyAll()
            For Each n As ClipboardChangeNotifier In installed.ToArray()
                n.OnClipboardChanged()
            Next
        End Sub
        Private Sub OnClipboardChanged()
            RaiseEvent ClipboardChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub WndProc(ByRef m As Message)
            Const WM_DRAWCLIPBOARD As Integer = &H308, WM_CLIPBOARDUPDATE As Integer = &H31D
            If m.Msg = WM_DRAWCLIPBOARD OrElse m.Msg = WM_CLIPBOARDUPDATE Then OnClipboardChanged()
            If m.Msg = &H2 Then installed.Remove(Me)
            MyBase.WndProc(m)
        End Sub
    End Class
End Namespace

Namespace FarPoint.PluginCalendar.WinForms
    Public Class DaySelectedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal selectedDate As Date)
            Me.SelectedDate = selectedDate
        End Sub
        Public ReadOnly Property SelectedDate() As Date
    End Class
    Public Delegate Sub DaySelectedEventHandler(ByVal sender As Object, ByVal e As DaySelectedEventArgs)

    ''' <summary>A month calendar; picking a day raises DaySelected.</summary>
    Public Class FpCalendar
        Inherits MonthCalendar
        Public Event DaySelected As DaySelectedEventHandler
        Public Sub New()
            MaxSelectionCount = 1
        End Sub
        Public Property CurrentDate() As Date
            Get
                Return SelectionStart
            End Get
            Set(ByVal value As Date)
                SetDate(value)
            End Set
        End Property
        Protected Overrides Sub OnDateSelected(ByVal e As DateRangeEventArgs)
            MyBase.OnDateSelected(e)
            RaiseEvent DaySelected(Me, New DaySelectedEventArgs(e.Start))
        End Sub
    End Class
End Namespace
