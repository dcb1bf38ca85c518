' Stand-in for the spreadsheet control library (written from this repository's callers): cell types.
Namespace FarPoint.Win.Spread
    ''' <summary>How a cell is drawn (handed to a cell type's PaintCell).</summary>
    Public Class Appearance
    End Class
End Namespace

Namespace FarPoint.Win.Spread.CellType
    ''' <summary>What a cell holds and how it is shown and edited.</summary>
    Public Interface ICellType
    End Interface

    ''' <summary>A pop-up editor that a cell type shows while its cell is edited.</summary>
    Public Interface ISubEditor
        Event ValueChanged As EventHandler
        Event CloseUp As EventHandler
        Function GetLocation(ByVal rect As Rectangle) As Point
        Function GetPreferredSize() As Size
        Function GetSubEditorControl() As Control
        Function GetValue() As Object
        Sub SetValue(ByVal value As Object)
    End Interface

    ''' <summary>A cell type that edits its cell's value.</summary>
    Public Interface IEditor
        Sub StartEditing(ByVal e As EventArgs, ByVal selectAll As Boolean, ByVal autoClipboard As Boolean)
        Sub SetEditorValue(ByVal value As Object)
    End Interface

    ''' <summary>Base of the cell types that edit their value, drawing and editing through overridable members.</summary>
    Public MustInherit Class EditBaseCellType
        Implements ICellType, IEditor
        Public Property SubEditor() As ISubEditor
        Public Overridable Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
            ' This stub ignores the appearance, selection, lock state and zoom factor, and draws
            ' the value's text in black with the default control font. The library's cell types
            ' instead paint using the appearance they are given.
            TextRenderer.DrawText(g, Convert.ToString(value), Control.DefaultFont, r, Color.Black, TextFormatFlags.VerticalCenter)
        End Sub
        ''' <summary>
        ''' The body is empty here, so overriding types get no base behaviour and nothing starts
        ''' editing. In the library, this call begins the cell's editor.
        ''' </summary>
        Public Overridable Sub StartEditing(ByVal e As EventArgs, ByVal selectAll As Boolean, ByVal autoClipboard As Boolean) Implements IEditor.StartEditing
        End Sub
        ''' <summary>
        ''' The body is empty here, so the value is dropped. In the library, the value is put into
        ''' the cell's editing control.
        ''' </summary>
        Public Overridable Sub SetEditorValue(ByVal value As Object) Implements IEditor.SetEditorValue
        End Sub
    End Class

    ''' <summary>Base of the cell types below: each shows its class name.</summary>
    Public MustInherit Class CellTypeBase
        Implements ICellType
        Public Overrides Function ToString() As String
            Return [GetType]().Name
        End Function
    End Class

    ' The settings below are those the cell type dialog (CellTypeDlg) has a control for, one
    ' property per control, typed after the control: check box Boolean, text String, number
    ' box number, colour button Color, picture box Image, list an enumeration.

    ''' <summary>How text runs in a cell.</summary>
    Public Enum TextOrientation
        Horizontal
    End Enum
    ''' <summary>Which arrow keys the editor keeps instead of moving to another cell.</summary>
    Public Enum AcceptsArrowKeys
        None
    End Enum
    ''' <summary>Where text stands next to a picture.</summary>
    Public Enum ButtonTextAlign
        TextBottomPictureTop
    End Enum
    ''' <summary>Which list of a combo box cell the value holds.</summary>
    Public Enum EditorValue
        Index
        [String]
    End Enum
    Public Enum ListAlignment
        Left
        Right
    End Enum
    ''' <summary>How typing finds an item of a combo box cell.</summary>
    Public Enum AutoSearch
        None
    End Enum
    ''' <summary>Whether a number shows a zero before the decimal point.</summary>
    Public Enum LeadingZero
        UseRegional
    End Enum
    Public Enum DateTimeFormat
        ShortDate
    End Enum
    Public Enum CharacterSet
        Ascii
    End Enum
    ''' <summary>The direction a progress bar fills.</summary>
    Public Enum FillDirection
        LeftToRight
        RightToLeft
        TopToBottom
        BottomToTop
    End Enum
    ''' <summary>How a picture is drawn in its place.</summary>
    Public Enum RenderStyle
        Normal
    End Enum

    Public Class ButtonCellType
        Inherits CellTypeBase
        Public Property Text() As String
        Public Property TextDown() As String
        Public Property TextAlign() As ButtonTextAlign
        Public Property TextOrientation() As TextOrientation
        Public Property WordWrap() As Boolean
        Public Property TwoState() As Boolean
        Public Property ShadowSize() As Integer = 1
        Public Property ButtonColor() As Color = SystemColors.Control
        Public Property DarkColor() As Color = SystemColors.ControlDark
        Public Property LightColor() As Color = SystemColors.ControlLightLight
        Public Property TextColor() As Color = SystemColors.ControlText
        Public Property Picture() As Image
        Public Property PictureDown() As Image
    End Class

    ''' <summary>A cell showing an image, placed as the settings say.</summary>
    Public Class ImageCellType
        Inherits CellTypeBase
        Public Property Image() As Image
        Public Property Style() As RenderStyle
        Public Property AlignHorz() As FarPoint.Win.Spread.CellHorizontalAlignment
        Public Property AlignVert() As FarPoint.Win.Spread.CellVerticalAlignment
        Public Property TransparencyColor() As Color = Color.Empty
    End Class

    Public Class CheckBoxCellType
        Inherits CellTypeBase
        Public Property Caption() As String
        Public Property TextTrue() As String
        Public Property TextFalse() As String
        Public Property TextIndeterminate() As String
        Public Property TextAlign() As ButtonTextAlign
        Public Property ThreeState() As Boolean
        Public Property Picture() As FarPoint.Win.CheckBoxPicture
        Public Property BackgroundImage() As FarPoint.Win.Picture
    End Class

    Public Class ComboBoxCellType
        Inherits CellTypeBase
        Public Property Items() As String()
        Public Property Editable() As Boolean
        Public Property EditorValue() As EditorValue
        Public Property ListAlignment() As ListAlignment
        Public Property ListOffset() As Integer
        Public Property ListWidth() As Integer
        Public Property MaxDrop() As Integer = 8
        Public Property MaxLength() As Integer
        Public Property AutoSearch() As AutoSearch
        Public Property AcceptsArrowKeys() As AcceptsArrowKeys
        Public Property BackgroundImage() As FarPoint.Win.Picture
    End Class

    ''' <summary>What the text-like cells share.</summary>
    Public MustInherit Class EditTextCellType
        Inherits CellTypeBase
        Public Property AcceptsArrowKeys() As AcceptsArrowKeys
        Public Property StringTrim() As StringTrimming
        Public Property TextOrientation() As TextOrientation
        Public Property WordWrap() As Boolean
        Public Property BackgroundImage() As FarPoint.Win.Picture
    End Class

    ''' <summary>What number, currency and percent cells share.</summary>
    Public MustInherit Class NumericCellType
        Inherits EditTextCellType
        Public Property DecimalPlaces() As Integer = 2
        Public Property DecimalSeparator() As String
        Public Property Separator() As String
        Public Property ShowSeparator() As Boolean
        Public Property FixedPoint() As Boolean = True
        Public Property LeadingZero() As LeadingZero
        Public Property NegativeFormat() As Integer
        Public Property NegativeRed() As Boolean
        Public Property MinimumValue() As Double = -99999999999999.0
        Public Property MaximumValue() As Double = 99999999999999.0
        Public Property SpinButton() As Boolean
        Public Property SpinWrap() As Boolean
        Public Property SpinIntegerIncrement() As Decimal = 1
        Public Property SpinDecimalIncrement() As Decimal = 0.1D
    End Class
    Public Class NumberCellType
        Inherits NumericCellType
    End Class
    Public Class CurrencyCellType
        Inherits NumericCellType
        Public Property CurrencySymbol() As String
        Public Property ShowCurrencySymbol() As Boolean = True
        Public Property PositiveFormat() As Integer
    End Class
    Public Class PercentCellType
        Inherits NumericCellType
        Public Property PercentSign() As String
        Public Property PositiveFormat() As Integer
    End Class

    Public Class TextCellType
        Inherits EditTextCellType
        Public Property [ReadOnly]() As Boolean
        Public Property [Static]() As Boolean
        Public Property Multiline() As Boolean
        Public Property MaxLength() As Integer = 255
        Public Property PasswordChar() As Char
        Public Property CharacterCasing() As CharacterCasing
        Public Property CharacterSet() As CharacterSet
        Public Property HotkeyPrefix() As System.Drawing.Text.HotkeyPrefix
        Public Property ScrollBars() As ScrollBars
        ''' <summary>A static, read-only text cell is the designer's label kind (CellTypeDlg.InitValues).</summary>
        Public Overrides Function ToString() As String
            Return If([Static] AndAlso [ReadOnly], "LabelCellType", MyBase.ToString())
        End Function
    End Class
    Public Class GeneralCellType
        Inherits EditTextCellType
        Public Property FormatString() As String
        Public Property IsDateFormat() As Boolean
        Public Property NegativeRed() As Boolean
        Public Property NumberFormat() As System.Globalization.NumberFormatInfo
        Public Property DateTimeFormat() As System.Globalization.DateTimeFormatInfo
    End Class
    Public Class MaskCellType
        Inherits EditTextCellType
        Public Property Mask() As String
        Public Property MaskChar() As Char = "_"c
    End Class
    Public Class DateTimeCellType
        Inherits EditTextCellType
        Public Property DateTimeFormat() As DateTimeFormat
        Public Property UserDefinedFormat() As String
        Public Property Calendar() As System.Globalization.Calendar
        Public Property DateSeparator() As String
        Public Property TimeSeparator() As String
        Public Property AMString() As String
        Public Property PMString() As String
        Public Property DayNames() As String()
        Public Property ShortDayNames() As String()
        Public Property MonthNames() As String()
        Public Property ShortMonthNames() As String()
        Public Property MinimumDate() As Date = Date.MinValue
        Public Property MaximumDate() As Date = Date.MaxValue
        Public Property MinimumTime() As TimeSpan = TimeSpan.Zero
        Public Property MaximumTime() As TimeSpan = New TimeSpan(23, 59, 59)
        Public Property SpinButton() As Boolean
    End Class

    Public Class HyperLinkCellType
        Inherits CellTypeBase
        Public Property Text() As String
        Public Property Link() As String
        Public Property LinkArea() As LinkArea
        Public Property LinkColor() As Color = Color.Blue
        Public Property VisitedLinkColor() As Color = Color.Purple
        Public Property BackgroundImage() As FarPoint.Win.Picture
    End Class

    Public Class MultiOptionCellType
        Inherits CellTypeBase
        Public Property Items() As String()
        Public Property Orientation() As Orientation
        Public Property TextAlign() As ButtonTextAlign
        Public Property UseMnemonic() As Boolean
        Public Property Picture() As FarPoint.Win.CheckBoxPicture
        Public Property BackgroundImage() As FarPoint.Win.Picture
    End Class

    Public Class ProgressCellType
        Inherits CellTypeBase
        Public Property MinimumValue() As Integer
        Public Property MaximumValue() As Integer = 100
        Public Property Value() As Integer
        Public Property FillDirection() As FillDirection
        Public Property FillColor() As Color = SystemColors.Highlight
        Public Property FillTextColor() As Color = SystemColors.HighlightText
        Public Property ShowText() As Boolean = True
        Public Property BackgroundImage() As FarPoint.Win.Picture
    End Class

    Public Class SliderCellType
        Inherits CellTypeBase
        Public Property MinimumValue() As Integer
        Public Property MaximumValue() As Integer = 100
        Public Property Value() As Integer
        Public Property TickSpacing() As Integer = 10
        Public Property Orientation() As Orientation
        Public Property ChangeOnFocus() As Boolean
        Public Property KnobColor() As Color = SystemColors.Control
        Public Property KnobWidth() As Integer = 8
        Public Property KnobPicture() As New FarPoint.Win.Picture()
        Public Property TrackColor() As Color = SystemColors.ControlDark
        Public Property TrackWidth() As Integer = 4
        Public Property TrackPicture() As New FarPoint.Win.Picture()
        Public Property BackgroundImage() As FarPoint.Win.Picture
    End Class
End Namespace
