''' <summary>
''' Wraps a FarPoint SheetView and keeps its own copies of header visibility, operation mode,
''' selection unit and policy, and the restrict flags, apart from the base sheet's values. Code
''' using the wrapper's properties changes only those copies. SetOverridesFromBase reads the base
''' values into them, ApplyOverridesToBase writes them back to the base, and ResetOverrides puts
''' fixed values on the base alone. The copy constructor clones another sheet through an XML round
''' trip in CopyFrom, copies the stored settings when the source is also a wrapper, and then listens
''' for named-style changes. Base property changes to ActiveCell are raised again as
''' ActiveCellChanged.
''' </summary>
<Serializable(), System.ComponentModel.ToolboxItem(False)> _
Public Class SheetViewWrapper
    Inherits FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' Raised from the base PropertyChanged handler, only when the changed property name is exactly
    ''' "ActiveCell".
    ''' </summary>
    Public Event ActiveCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Only the copy constructor attaches the handler that raises this, so sheets built with the
    ''' other two constructors never raise it.
    ''' </summary>
    Public Event NamedStylesChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' The stored settings keep their field initializer values: both headers visible, Normal mode,
    ''' Range policy, Cell unit, no restriction.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The stored settings are not read from info here, so after deserialization they hold their
    ''' initializer values whatever the base state is.
    ''' </summary>
    Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

    Public Sub New(ByVal sheetView As FarPoint.Win.Spread.SheetView)
        MyBase.New()
        ' Field initializers have already run at this point, so a plain SheetView source leaves
        ' the stored settings at their defaults rather than the source's values;
        ' SetOverridesFromBase can capture them afterwards.
        CopyFrom(sheetView)

        ' When copying another wrapper, this wrapper's own selection, mode, header and restrict
        ' fields take the source wrapper's values.
        If TypeOf sheetView Is SheetViewWrapper Then
            Dim src As SheetViewWrapper = DirectCast(sheetView, SheetViewWrapper)
            selPolicy = src.selPolicy
            selUnit = src.selUnit
            opMode = src.opMode
            columnHdrVisible = src.columnHdrVisible
            rowHdrVisible = src.rowHdrVisible
            _restrictCols = src._restrictCols
            _restrictRows = src._restrictRows
        End If
        ' The handler goes onto the collection that CopyFrom assigned, so it follows that
        ' collection and not any collection set later.
        If Not NamedStyles Is Nothing Then
            AddHandler NamedStyles.Changed, AddressOf NamedStylesCollectionChanged
        End If

    End Sub

    ''' <summary>
    ''' The collection's event arguments are dropped; listeners get this sheet as sender and
    ''' EventArgs.Empty.
    ''' </summary>
    Private Sub NamedStylesCollectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.NamedStyleCollectionEventArgs)
        RaiseEvent NamedStylesChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The source's named styles are detached before serializing so they stay out of the XML. They
    ''' are then put back on the source and given to this sheet after the XML is applied.
    ''' </summary>
    Public Sub CopyFrom(ByVal sheetView As FarPoint.Win.Spread.SheetView)
        ' The reference is held so it can be restored to the source and shared with this sheet
        ' once the copy is done.
        Dim names As FarPoint.Win.Spread.NamedStyleCollection = sheetView.NamedStyles
        sheetView.NamedStyles = Nothing
        ' Reset runs first so this sheet starts from its defaults before the source's XML is
        ' applied over it.
        Me.Reset()
        ' The same "SheetView" element name is used for writing here and reading on the next line,
        ' so the two calls must match.
        Dim str As String = Win.Serializer.GetObjectXml(sheetView, "SheetView")
        Win.Serializer.SetObjectXml(DirectCast(Me, Win.ISerializeSupport), str, "SheetView")
        sheetView.NamedStyles = names
        ' SerializeModels is carried over directly after the XML round trip rather than taken from
        ' the XML.
        MyBase.SerializeModels = sheetView.SerializeModels
        MyBase.NamedStyles = names
    End Sub

    ''' <summary>
    ''' Copies the base sheet's current values into the stored settings, for example after CopyFrom
    ''' from a plain SheetView, so a later ApplyOverridesToBase keeps them.
    ''' </summary>
    Public Sub SetOverridesFromBase()
        columnHdrVisible = MyBase.ColumnHeaderVisible
        rowHdrVisible = MyBase.RowHeaderVisible
        opMode = MyBase.OperationMode
        selUnit = MyBase.selectionUnit
        selPolicy = MyBase.selectionPolicy
        _restrictCols = MyBase.RestrictColumns
        _restrictRows = MyBase.RestrictRows
    End Sub
    ''' <summary>
    ''' Only the base sheet changes; the stored settings stay as they were. The policy set here,
    ''' MultiRange, differs from the stored default, Range.
    ''' </summary>
    Public Sub ResetOverrides()
        MyBase.ColumnHeaderVisible = True
        MyBase.RowHeaderVisible = True
        MyBase.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
        MyBase.selectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Cell
        MyBase.selectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        MyBase.RestrictColumns = False
        MyBase.RestrictRows = False
    End Sub
    ''' <summary>
    ''' This is the only method that moves the stored settings onto the base sheet, so changes made
    ''' through the wrapper's properties take effect on the grid only after it runs.
    ''' </summary>
    Public Sub ApplyOverridesToBase()
        MyBase.ColumnHeaderVisible = columnHdrVisible
        MyBase.RowHeaderVisible = rowHdrVisible
        MyBase.OperationMode = opMode
        MyBase.selectionUnit = selUnit
        MyBase.selectionPolicy = selPolicy
        MyBase.RestrictColumns = _restrictCols
        MyBase.RestrictRows = _restrictRows
    End Sub

#Region " Designer Overrides"
    ''' <summary>
    ''' The fixed text is returned no matter what name the base holds; Browsable(False) hides it
    ''' from the property grid.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Name() As String
        Get
            Return "SheetView"
        End Get
    End Property

    ''' <summary>
    ''' Passes straight to the base; it is declared again only to hide it from the property grid.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Overloads Property [DataSource]() As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal Value As Object)
            MyBase.DataSource = Value
        End Set
    End Property

    ''' <summary>
    ''' This property and the others that use stored settings hide the base members by name. Code
    ''' holding a SheetView reference reads and writes the base values, and code holding a
    ''' SheetViewWrapper uses the stored fields.
    ''' </summary>
    Public Property SelectionUnit() As FarPoint.Win.Spread.Model.SelectionUnit
        Get
            Return selUnit
        End Get
        Set(ByVal Value As FarPoint.Win.Spread.Model.SelectionUnit)
            selUnit = Value
        End Set
    End Property

    Public Property SelectionPolicy() As FarPoint.Win.Spread.Model.SelectionPolicy
        Get
            Return selPolicy
        End Get
        Set(ByVal Value As FarPoint.Win.Spread.Model.SelectionPolicy)
            selPolicy = Value
        End Set
    End Property

    Public Property RestrictColumns() As Boolean
        Get
            Return _restrictCols
        End Get
        Set(ByVal Value As Boolean)
            _restrictCols = Value
        End Set
    End Property

    Public Property RestrictRows() As Boolean
        Get
            Return _restrictRows
        End Get
        Set(ByVal Value As Boolean)
            _restrictRows = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting a mode also overwrites the stored policy and unit. For example, ExtendedSelect gives
    ''' MultiRange and Row. Set SelectionPolicy or SelectionUnit after OperationMode, or this setter
    ''' overwrites them; a mode not listed leaves them unchanged.
    ''' </summary>
    Public Property OperationMode() As FarPoint.Win.Spread.OperationMode
        Get
            Return opMode
        End Get
        Set(ByVal Value As FarPoint.Win.Spread.OperationMode)
            opMode = Value
            Select Case opMode
                Case FarPoint.Win.Spread.OperationMode.Normal
                    selPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Range
                    selUnit = FarPoint.Win.Spread.Model.SelectionUnit.Cell
                ' Brackets are needed because ReadOnly is a Visual Basic keyword.
                Case FarPoint.Win.Spread.OperationMode.[ReadOnly]
                    selPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Range
                    selUnit = FarPoint.Win.Spread.Model.SelectionUnit.Cell
                Case FarPoint.Win.Spread.OperationMode.SingleSelect
                    selPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.[Single]
                    selUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                Case FarPoint.Win.Spread.OperationMode.RowMode
                    selPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.[Single]
                    selUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                Case FarPoint.Win.Spread.OperationMode.ExtendedSelect
                    selPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                    selUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                Case FarPoint.Win.Spread.OperationMode.MultiSelect
                    selPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                    selUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Restrict flags read by ApplyOverridesToBase and written by SetOverridesFromBase and the copy
    ''' constructor.
    ''' </summary>
    Private _restrictCols As Boolean = False
    Private _restrictRows As Boolean = False

    Private selPolicy As FarPoint.Win.Spread.Model.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Range
    Private selUnit As FarPoint.Win.Spread.Model.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Cell
    Private opMode As FarPoint.Win.Spread.OperationMode = FarPoint.Win.Spread.OperationMode.Normal

    ''' <summary>
    ''' The header objects come straight from the base; they are hidden so the grid shows the flat
    ''' header properties below instead.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ColumnHeader() As FarPoint.Win.Spread.ColumnHeader
        Get
            Return MyBase.ColumnHeader
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property RowHeader() As FarPoint.Win.Spread.RowHeader
        Get
            Return MyBase.RowHeader
        End Get
    End Property

    ''' <summary>
    ''' This property and the gridline, auto-sort and header style properties after it pass straight
    ''' to the base. They are declared again to show them under Appearance in the property grid.
    ''' </summary>
    <System.ComponentModel.Category("Appearance"), System.ComponentModel.Browsable(True)> _
    Public Overloads Property RowHeaderHorizontalGridLine() As FarPoint.Win.Spread.GridLine
        Get
            Return MyBase.RowHeaderHorizontalGridLine
        End Get
        Set(ByVal Value As FarPoint.Win.Spread.GridLine)
            MyBase.RowHeaderHorizontalGridLine = Value
        End Set
    End Property

    <System.ComponentModel.Category("Appearance"), System.ComponentModel.Browsable(True)> _
    Public Overloads Property RowHeaderVerticalGridLine() As FarPoint.Win.Spread.GridLine
        Get
            Return MyBase.RowHeaderVerticalGridLine
        End Get
        Set(ByVal Value As FarPoint.Win.Spread.GridLine)
            MyBase.RowHeaderVerticalGridLine = Value
        End Set
    End Property

    <System.ComponentModel.Category("Appearance"), System.ComponentModel.Browsable(True)> _
    Public Overloads Property ColumnHeaderHorizontalGridLine() As FarPoint.Win.Spread.GridLine
        Get
            Return MyBase.ColumnHeaderHorizontalGridLine
        End Get
        Set(ByVal Value As FarPoint.Win.Spread.GridLine)
            MyBase.ColumnHeaderHorizontalGridLine = Value
        End Set
    End Property

    <System.ComponentModel.Category("Appearance"), System.ComponentModel.Browsable(True)> _
    Public Overloads Property ColumnHeaderVerticalGridLine() As FarPoint.Win.Spread.GridLine
        Get
            Return MyBase.ColumnHeaderVerticalGridLine
        End Get
        Set(ByVal Value As FarPoint.Win.Spread.GridLine)
            MyBase.ColumnHeaderVerticalGridLine = Value
        End Set
    End Property

    <System.ComponentModel.Category("Appearance"), System.ComponentModel.Browsable(True)> _
    Public Overloads Property ColumnHeaderAutoSortIndex() As Integer
        Get
            Return MyBase.ColumnHeaderAutoSortIndex
        End Get
        Set(ByVal Value As Integer)
            MyBase.ColumnHeaderAutoSortIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from designer serialization so the StyleInfo object is not written into designer
    ''' code; the style-name properties below are left visible to it.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
   <System.ComponentModel.Category("Appearance"), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overloads Property ColumnHeaderDefaultStyle() As FarPoint.Win.Spread.StyleInfo
        Get
            Return MyBase.ColumnHeader.DefaultStyle
        End Get
        Set(ByVal Value As FarPoint.Win.Spread.StyleInfo)
            MyBase.ColumnHeader.DefaultStyle = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appearance"), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overloads Property RowHeaderDefaultStyle() As FarPoint.Win.Spread.StyleInfo
        Get
            Return MyBase.RowHeader.DefaultStyle
        End Get
        Set(ByVal Value As FarPoint.Win.Spread.StyleInfo)
            MyBase.RowHeader.DefaultStyle = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appearance"), System.ComponentModel.Description("Gets or sets the name of the default style for the column headers.")> _
    Public Overloads Property ColumnHeaderDefaultStyleName() As String
        Get
            Return MyBase.ColumnHeader.DefaultStyleName
        End Get
        Set(ByVal Value As String)
            MyBase.ColumnHeader.DefaultStyleName = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appearance"), System.ComponentModel.Description("Gets or sets the name of the default style for the row headers.")> _
    Public Overloads Property RowHeaderDefaultStyleName() As String
        Get
            Return MyBase.RowHeader.DefaultStyleName
        End Get
        Set(ByVal Value As String)
            MyBase.RowHeader.DefaultStyleName = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Stored header visibility, separate from the base sheet's ColumnHeaderVisible and
    ''' RowHeaderVisible.
    ''' </summary>
    Private columnHdrVisible As Boolean = True
    Private rowHdrVisible As Boolean = True

    ''' <summary>
    ''' Setting this leaves the base header as it is until ApplyOverridesToBase runs.
    ''' </summary>
    Public Property ColumnHeaderVisible() As Boolean
        Get
            Return Me.columnHdrVisible
        End Get
        Set(ByVal Value As Boolean)
            Me.columnHdrVisible = Value
        End Set
    End Property

    Public Property RowHeaderVisible() As Boolean
        Get
            Return Me.rowHdrVisible
        End Get
        Set(ByVal Value As Boolean)
            Me.rowHdrVisible = Value
        End Set
    End Property

    ''' <summary>
    ''' Set back to False at the end of every base PropertyChanged call.
    ''' </summary>
    Private ignorePropertyChange As Boolean = False
    ''' <summary>
    ''' Every base property change arrives here; only the property name is compared, so other
    ''' changes pass through without raising an event.
    ''' </summary>
    Private Sub SheetViewWrapper_PropertyChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewPropertyChangeEventArgs) Handles MyBase.PropertyChanged
        If e.PropertyName = "ActiveCell" Then
            FireActiveCellChanged()
        End If
        Me.ignorePropertyChange = False
    End Sub

    ''' <summary>
    ''' Listeners get this sheet as sender and EventArgs.Empty, not the base event's arguments.
    ''' </summary>
    Private Sub FireActiveCellChanged()
        RaiseEvent ActiveCellChanged(Me, EventArgs.Empty)
    End Sub

End Class
