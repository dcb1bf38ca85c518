' Holds border settings for a preview: a line style and a color for each outer edge and for the
' inner horizontal and vertical lines, outline and inside flags, a preview style, and an optional
' custom border object. Setting Style, Outline or Inside repaints the control. The edge style and
' color setters instead discard the custom border, and assigning a custom border discards the
' stored border that BorderInternal reports. Painting draws a dark frame around the client area
' and fills it with white inside a 10-pixel margin.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel.Design
Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' Members carry no explicit values, so None is 0 and each following member is one higher, up to
''' Custom after DoubleLine.
''' </summary>
Public Enum LineStyle
    None
    HairLine
    Dotted
    DashDotDot
    DashDot
    Dashed
    ThinLine
    MediumDashDotDot
    SlantedDashDot
    MediumDashDot
    MediumDashed
    MediumLine
    ThickLine
    DoubleLine

    Custom
End Enum

''' <summary>
''' Explicit values run from 0 to 3, and the control starts in Cell style.
''' </summary>
Public Enum BorderPreviewStyle
    Cell = 0
    Column = 1
    Row = 2
    Range = 3
End Enum

<ToolboxItem(False)> _
 Public Class BorderPreviewControl
    Inherits Control
    Private bOutline As Boolean = False
    Private bInside As Boolean = False
    ''' <summary>
    ''' Every edge and inner line starts with no line style, and every color starts as the system
    ''' window-frame color.
    ''' </summary>
    Private nRight As LineStyle = LineStyle.None
    Private nLeft As LineStyle = LineStyle.None
    Private nTop As LineStyle = LineStyle.None
    Private nBottom As LineStyle = LineStyle.None
    Private nHorz As LineStyle = LineStyle.None
    Private nVert As LineStyle = LineStyle.None
    Private clrRight As System.Drawing.Color = SystemColors.WindowFrame
    Private clrLeft As System.Drawing.Color = SystemColors.WindowFrame
    Private clrTop As System.Drawing.Color = SystemColors.WindowFrame
    Private clrBottom As System.Drawing.Color = SystemColors.WindowFrame
    Private clrHorz As System.Drawing.Color = SystemColors.WindowFrame
    Private clrVert As System.Drawing.Color = SystemColors.WindowFrame
    Private previewstyle As BorderPreviewStyle = BorderPreviewStyle.Cell


    ''' <summary>
    ''' Both start as Nothing. CustomBorderInternal clears myBorder, and each edge style or color
    ''' setter clears customBorder.
    ''' </summary>
    Private myBorder As FarPoint.Win.IBorder = Nothing
    Private customBorder As FarPoint.Win.IBorder = Nothing
    ''' <summary>
    ''' Invalidate queues a repaint, so the preview redraws after the style changes; Outline and
    ''' Inside do the same.
    ''' </summary>
    Public Property Style() As BorderPreviewStyle
        Get
            Return Me.previewstyle
        End Get
        Set(ByVal Value As BorderPreviewStyle)
            Me.previewstyle = Value
            Invalidate()
        End Set
    End Property
    Public Property Outline() As Boolean
        Get
            Return Me.bOutline
        End Get
        Set(ByVal Value As Boolean)
            Me.bOutline = Value
            Invalidate()
        End Set
    End Property
    Public Property Inside() As Boolean
        Get
            Return Me.bInside
        End Get
        Set(ByVal Value As Boolean)
            Me.bInside = Value
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' After any edge style or color setter runs, this getter returns Nothing until a custom border
    ''' is assigned again.
    ''' </summary>
    Public Property CustomBorderInternal() As FarPoint.Win.IBorder
        Get
            Return customBorder
        End Get
        Set(ByVal Value As FarPoint.Win.IBorder)
            customBorder = Value
            myBorder = Nothing
        End Set
    End Property
    Public ReadOnly Property BorderInternal() As FarPoint.Win.IBorder
        Get
            Return Me.myBorder
        End Get
    End Property

    ''' <summary>
    ''' These setters store the value and drop the custom border but do not call Invalidate, so the
    ''' control is not repainted until something else invalidates it.
    ''' </summary>
    Public Property BorderHorizontal() As LineStyle
        Get
            Return nHorz
        End Get
        Set(ByVal Value As LineStyle)
            nHorz = Value
            customBorder = Nothing
        End Set
    End Property
    Public Property BorderVertical() As LineStyle
        Get
            Return nVert
        End Get
        Set(ByVal Value As LineStyle)
            nVert = Value
            customBorder = Nothing
        End Set
    End Property

    Public Property BorderTop() As LineStyle
        Get
            Return nTop
        End Get
        Set(ByVal Value As LineStyle)
            nTop = Value
            customBorder = Nothing
        End Set
    End Property
    Public Property BorderBottom() As LineStyle
        Get
            Return nBottom
        End Get
        Set(ByVal Value As LineStyle)
            nBottom = Value
            customBorder = Nothing
        End Set
    End Property

    Public Property BorderLeft() As LineStyle
        Get
            Return nLeft
        End Get
        Set(ByVal Value As LineStyle)
            nLeft = Value
            customBorder = Nothing
        End Set
    End Property
    Public Property BorderRight() As LineStyle
        Get
            Return nRight
        End Get
        Set(ByVal Value As LineStyle)
            nRight = Value
            customBorder = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Colors follow the same rule as line styles: storing one discards the custom border without a
    ''' repaint.
    ''' </summary>
    Public Property BorderHorizontalColor() As Color
        Get
            Return clrHorz
        End Get
        Set(ByVal Value As Color)
            clrHorz = Value
            customBorder = Nothing
        End Set
    End Property
    Public Property BorderVerticalColor() As Color
        Get
            Return clrVert
        End Get
        Set(ByVal Value As Color)
            clrVert = Value
            customBorder = Nothing
        End Set
    End Property

    Public Property BorderTopColor() As Color
        Get
            Return clrTop
        End Get
        Set(ByVal Value As Color)
            clrTop = Value
            customBorder = Nothing
        End Set
    End Property
    Public Property BorderBottomColor() As Color
        Get
            Return clrBottom
        End Get
        Set(ByVal Value As Color)
            clrBottom = Value
            customBorder = Nothing
        End Set
    End Property

    Public Property BorderLeftColor() As Color
        Get
            Return clrLeft
        End Get
        Set(ByVal Value As Color)
            clrLeft = Value
            customBorder = Nothing
        End Set
    End Property
    Public Property BorderRightColor() As Color
        Get
            Return clrRight
        End Get
        Set(ByVal Value As Color)
            clrRight = Value
            customBorder = Nothing
        End Set
    End Property
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        ' Layout is taken from the whole client area, not from e.ClipRectangle, the area
        ' being repainted.
        Dim rectangle As Rectangle = Me.ClientRectangle
        Dim ySize As SizeF = g.MeasureString("Text", [Font])
        Dim height As Integer
        Dim width As Integer
        ' These are the midpoints of the client area. The / operator is floating-point division
        ' and CInt rounds halves to the nearest even number, so Top 0 and Bottom 101 give 50.5,
        ' which becomes 50.
        height = CInt(rectangle.Top + ((rectangle.Bottom - rectangle.Top) / 2))
        width = CInt(rectangle.Left + ((rectangle.Right - rectangle.Left) / 2))

        ' The 4-pixel pen is centered on the rectangle's outline, so about half its width on each
        ' side falls outside the client area and is clipped; Using disposes the pen after drawing.
        Using framePen As New Pen(SystemColors.ControlDark, 4)
            g.DrawRectangle(framePen, rectangle)
        End Using

        ' Leaves a 10-pixel margin on each side inside the frame: a 100 by 60 client area gives a
        ' white 80 by 40 area starting at (10, 10).
        g.FillRectangle(Brushes.White, rectangle.Left + 10, rectangle.Top + 10, rectangle.Width - 20, rectangle.Height - 20)

    End Sub

End Class
