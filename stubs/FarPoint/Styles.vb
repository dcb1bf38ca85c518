' Stand-in for the spreadsheet control library (written from this repository's callers): styles, borders and grid lines.
Imports System.Collections.Generic

Namespace FarPoint.Win.Spread
    ''' <summary>A set of appearance settings. Only the settings made are held; an unset one reads as empty.</summary>
    Public Class StyleInfo
        Friend ReadOnly Bag As New Dictionary(Of String, Object)
        ''' <summary>Called after each change, so the owner (sheet or collection) can raise its events.</summary>
        Friend Notify As Action

        Public Sub New()
        End Sub
        Public Sub New(ByVal source As StyleInfo)
            If source IsNot Nothing Then CopyFrom(source)
        End Sub

        Friend Function GetV(Of T)(ByVal key As String, Optional ByVal dflt As T = Nothing) As T
            Dim v As Object = Nothing
            If Bag.TryGetValue(key, v) Then Return CType(v, T)
            Return dflt
        End Function
        Friend Sub SetV(ByVal key As String, ByVal v As Object)
            Bag(key) = v
            If Notify IsNot Nothing Then Notify()
        End Sub
        Friend Function IsSet(ByVal key As String) As Boolean
            Return Bag.ContainsKey(key)
        End Function
        Friend Sub CopyFrom(ByVal source As StyleInfo)
            For Each kv As KeyValuePair(Of String, Object) In source.Bag
                Bag(kv.Key) = kv.Value
            Next
            If Notify IsNot Nothing Then Notify()
        End Sub
        ''' <summary>Fills every setting this style leaves unset from the other style.</summary>
        Friend Sub Compose(ByVal under As StyleInfo)
            If under Is Nothing Then Return
            For Each kv As KeyValuePair(Of String, Object) In under.Bag
                If Not Bag.ContainsKey(kv.Key) Then Bag(kv.Key) = kv.Value
            Next
        End Sub

        Public Property Name() As String
            Get
                Return GetV(Of String)("Name")
            End Get
            Set(ByVal value As String)
                SetV("Name", value)
            End Set
        End Property
        Public Property Parent() As String
            Get
                Return GetV(Of String)("Parent")
            End Get
            Set(ByVal value As String)
                SetV("Parent", value)
            End Set
        End Property
        Public Property BackColor() As Color
            Get
                Return GetV(Of Color)("BackColor", Color.Empty)
            End Get
            Set(ByVal value As Color)
                SetV("BackColor", value)
            End Set
        End Property
        Public Property ForeColor() As Color
            Get
                Return GetV(Of Color)("ForeColor", Color.Empty)
            End Get
            Set(ByVal value As Color)
                SetV("ForeColor", value)
            End Set
        End Property
        Public Property Font() As Font
            Get
                Return GetV(Of Font)("Font")
            End Get
            Set(ByVal value As Font)
                SetV("Font", value)
            End Set
        End Property
        Public Property HorizontalAlignment() As CellHorizontalAlignment
            Get
                Return GetV(Of CellHorizontalAlignment)("HorizontalAlignment")
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                SetV("HorizontalAlignment", value)
            End Set
        End Property
        Public Property VerticalAlignment() As CellVerticalAlignment
            Get
                Return GetV(Of CellVerticalAlignment)("VerticalAlignment")
            End Get
            Set(ByVal value As CellVerticalAlignment)
                SetV("VerticalAlignment", value)
            End Set
        End Property
        Public Property Border() As FarPoint.Win.IBorder
            Get
                Return GetV(Of FarPoint.Win.IBorder)("Border")
            End Get
            Set(ByVal value As FarPoint.Win.IBorder)
                SetV("Border", value)
            End Set
        End Property
        Public Property CellType() As CellType.ICellType
            Get
                Return GetV(Of CellType.ICellType)("CellType")
            End Get
            Set(ByVal value As CellType.ICellType)
                SetV("CellType", value)
            End Set
        End Property
        Public Property Editor() As Object
            Get
                Return GetV(Of Object)("Editor")
            End Get
            Set(ByVal value As Object)
                SetV("Editor", value)
            End Set
        End Property
        Public Property Formatter() As Object
            Get
                Return GetV(Of Object)("Formatter")
            End Get
            Set(ByVal value As Object)
                SetV("Formatter", value)
            End Set
        End Property
        Public Property Renderer() As Object
            Get
                Return GetV(Of Object)("Renderer")
            End Get
            Set(ByVal value As Object)
                SetV("Renderer", value)
            End Set
        End Property
        Public Property Locked() As Boolean
            Get
                Return GetV(Of Boolean)("Locked")
            End Get
            Set(ByVal value As Boolean)
                SetV("Locked", value)
            End Set
        End Property
    End Class

    ''' <summary>A style kept under a name in a NamedStyleCollection.</summary>
    Public Class NamedStyle
        Inherits StyleInfo
        Public Sub New()
        End Sub
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class NamedStyleCollectionEventArgs
        Inherits EventArgs
        Public Sub New(ByVal style As NamedStyle)
            Me.Style = style
        End Sub
        Public ReadOnly Property Style() As NamedStyle
    End Class

    ''' <summary>The named styles of a control; raises Changed on every change to the list or to a style in it.</summary>
    Public Class NamedStyleCollection
        Inherits System.Collections.ObjectModel.Collection(Of NamedStyle)
        Public Event Changed(ByVal sender As Object, ByVal e As NamedStyleCollectionEventArgs)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As NamedStyle
            Get
                For Each s As NamedStyle In Me
                    If s.Name = name Then Return s
                Next
                Return Nothing
            End Get
        End Property
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As NamedStyle)
            MyBase.InsertItem(index, item)
            Hook(item)
        End Sub
        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As NamedStyle)
            MyBase.SetItem(index, item)
            Hook(item)
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim s As NamedStyle = Me(index)
            MyBase.RemoveItem(index)
            s.Notify = Nothing
            RaiseEvent Changed(Me, New NamedStyleCollectionEventArgs(s))
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, New NamedStyleCollectionEventArgs(Nothing))
        End Sub
        Private Sub Hook(ByVal s As NamedStyle)
            s.Notify = Sub() RaiseEvent Changed(Me, New NamedStyleCollectionEventArgs(s))
            RaiseEvent Changed(Me, New NamedStyleCollectionEventArgs(s))
        End Sub
    End Class

    ''' <summary>How a grid line is drawn.</summary>
    Public Class GridLine
        Public Sub New(ByVal type As GridLineType)
            Me.New(type, Color.LightGray, Color.Empty, Color.Empty, 1)
        End Sub
        Public Sub New(ByVal type As GridLineType, ByVal color As Color, ByVal highlightColor As Color, ByVal shadowColor As Color, ByVal width As Integer)
            Me.Type = type : Me.Color = color : Me.HighlightColor = highlightColor : Me.ShadowColor = shadowColor : Me.Width = width
        End Sub
        Public ReadOnly Property Type() As GridLineType
        Public ReadOnly Property Color() As Color
        Public ReadOnly Property HighlightColor() As Color
        Public ReadOnly Property ShadowColor() As Color
        Public ReadOnly Property Width() As Integer
    End Class
End Namespace

Namespace FarPoint.Win
    ''' <summary>A cell border.</summary>
    Public Interface IBorder
    End Interface

    Public Class BevelBorder
        Implements IBorder
        Public Sub New(ByVal type As BevelBorderType)
            Me.Type = type
        End Sub
        Public ReadOnly Property Type() As BevelBorderType
    End Class

    ''' <summary>The line styles of a border side.</summary>
    Public Enum ComplexBorderSideStyle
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
    End Enum

    ''' <summary>One side of a ComplexBorder: its line style and colour.</summary>
    Public Class ComplexBorderSide
        Public Sub New(ByVal style As ComplexBorderSideStyle)
            Me.New(style, Color.Black)
        End Sub
        Public Sub New(ByVal style As ComplexBorderSideStyle, ByVal color As Color)
            Me.Style = style : Me.Color = color
        End Sub
        Public ReadOnly Property Style() As ComplexBorderSideStyle
        Public ReadOnly Property Color() As Color
    End Class

    ''' <summary>A border with its own style on each side.</summary>
    Public Class ComplexBorder
        Implements IBorder
        Public Sub New(ByVal side As ComplexBorderSide)
            Me.New(side, side, side, side)
        End Sub
        Public Sub New(ByVal left As ComplexBorderSide, ByVal top As ComplexBorderSide, ByVal right As ComplexBorderSide, ByVal bottom As ComplexBorderSide)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
        Public ReadOnly Property Left() As ComplexBorderSide
        Public ReadOnly Property Top() As ComplexBorderSide
        Public ReadOnly Property Right() As ComplexBorderSide
        Public ReadOnly Property Bottom() As ComplexBorderSide
    End Class

    ''' <summary>An image with how it is placed in a cell.</summary>
    Public Class Picture
        Public Property Image() As Image
        Public Property AlignHorz() As FarPoint.Win.Spread.CellHorizontalAlignment
        Public Property AlignVert() As FarPoint.Win.Spread.CellVerticalAlignment
        Public Property Style() As FarPoint.Win.Spread.CellType.RenderStyle
        Public Property TransparencyColor() As Color = Color.Empty
    End Class

    ''' <summary>The images of a check box (or option) in each state: checked, unchecked, indeterminate; normal, pressed, disabled.</summary>
    Public Class CheckBoxPicture
        Public Property TrueNormal() As Image
        Public Property TruePressed() As Image
        Public Property TrueDisabled() As Image
        Public Property FalseNormal() As Image
        Public Property FalsePressed() As Image
        Public Property FalseDisabled() As Image
        Public Property IndeterminateNormal() As Image
        Public Property IndeterminatePressed() As Image
        Public Property IndeterminateDisabled() As Image
    End Class
End Namespace
