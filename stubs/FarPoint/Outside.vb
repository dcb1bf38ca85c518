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

    ''' <summary>A window to edit the active cell's formula as text; each edit raises ApplyChanged, Apply raises ApplyButtonClicked, OK closes with it.</summary>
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
    ''' <summary>
    ''' A window that lists a few named skins (colours of cells, headers and grid lines) and, on OK,
    ''' applies the chosen one to the active sheet, or to every sheet, of the control it is given.
    ''' </summary>
    Public Class SheetSkinsForm
        Inherits Form
        Public ReadOnly HelpBtn As New Button() With {.Text = "Help"}
        Private ReadOnly spread As FpSpread
        Private ReadOnly list As New ListBox() With {.Bounds = New Rectangle(12, 12, 200, 120)}
        Private ReadOnly allSheets As New CheckBox() With {.Text = "Apply to all sheets", .Bounds = New Rectangle(12, 138, 200, 22)}
        ''' <summary>Per skin: cell back and fore colours, header back and fore colours, grid line colour.</summary>
        Private Shared ReadOnly skins As New Dictionary(Of String, Color()) From {
            {"Default", {Color.Empty, Color.Empty, SystemColors.Control, SystemColors.ControlText, Color.LightGray}},
            {"Classic", {Color.White, Color.Black, Color.Silver, Color.Black, Color.Gray}},
            {"Ocean", {Color.AliceBlue, Color.Navy, Color.SteelBlue, Color.White, Color.LightSteelBlue}},
            {"Forest", {Color.Honeydew, Color.DarkGreen, Color.SeaGreen, Color.White, Color.DarkSeaGreen}},
            {"Sand", {Color.Cornsilk, Color.SaddleBrown, Color.Tan, Color.Black, Color.BurlyWood}},
            {"Midnight", {Color.FromArgb(32, 32, 48), Color.White, Color.Black, Color.Gold, Color.DimGray}}}

        Public Sub New(ByVal spread As FpSpread)
            Me.spread = spread
            Text = "Sheet Skins"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False : MinimizeBox = False
            ClientSize = New Size(310, 172)
            list.Items.AddRange(New List(Of String)(skins.Keys).ToArray())
            list.SelectedIndex = 0
            Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK, .Bounds = New Rectangle(224, 12, 75, 26)}
            Dim cancel As New Button() With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Bounds = New Rectangle(224, 44, 75, 26)}
            HelpBtn.Bounds = New Rectangle(224, 76, 75, 26)
            AddHandler ok.Click, Sub() Apply(skins(CStr(list.SelectedItem)))
            Controls.AddRange(New Control() {list, allSheets, ok, cancel, HelpBtn})
            AcceptButton = ok : CancelButton = cancel
            KeyPreview = True
        End Sub
        Private Sub Apply(ByVal c As Color())
            For Each sheet As SheetView In spread.Sheets
                If Not allSheets.Checked AndAlso sheet IsNot spread.ActiveSheet Then Continue For
                sheet.DefaultStyle.BackColor = c(0) : sheet.DefaultStyle.ForeColor = c(1)
                For Each header As StyleInfo In {sheet.ColumnHeader.DefaultStyle, sheet.RowHeader.DefaultStyle}
                    header.BackColor = c(2) : header.ForeColor = c(3)
                Next
                sheet.HorizontalGridLine = New GridLine(GridLineType.Flat, c(4), Color.Empty, Color.Empty, 1)
                sheet.VerticalGridLine = New GridLine(GridLineType.Flat, c(4), Color.Empty, Color.Empty, 1)
            Next
            spread.Invalidate()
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
