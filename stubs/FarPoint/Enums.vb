' Stand-in for the spreadsheet control library (written from this repository's callers): the enumerations.
Namespace FarPoint.Win
    ''' <summary>
    ''' Only Normal is defined here, while the library's CursorType also has members for the
    ''' headers, resize areas and other parts of the control, so SetCursor can set the pointer for
    ''' just one part.
    ''' </summary>
    Public Enum BevelBorderType
        Raised
        Lowered
    End Enum
End Namespace

Namespace FarPoint.Win.Spread
    <Flags()> Public Enum SelectionBlockOptions
        None = 0
        Cells = 1
        Rows = 2
        Columns = 4
        Sheet = 8
    End Enum
    Public Enum TabStripPolicy
        AsNeeded
        Always
        Never
    End Enum
    Public Enum ScrollBarPolicy
        AsNeeded
        Always
        Never
    End Enum
    Public Enum SplitBoxPolicy
        AsNeeded
        Always
        Never
    End Enum
    Public Enum SplitBoxAlignment
        Leading
        Trailing
    End Enum
    <Flags()> Public Enum ScrollBarTrackPolicy
        Off = 0
        Vertical = 1
        Horizontal = 2
        Both = 3
    End Enum
    <Flags()> Public Enum ScrollTipPolicy
        Off = 0
        Vertical = 1
        Horizontal = 2
        Both = 3
    End Enum
    <Flags()> Public Enum ButtonDrawModes
        Always = 0
        CurrentCell = 1
        CurrentColumn = 2
        CurrentRow = 4
        AlwaysPrimary = 8
        AlwaysSecondary = 16
    End Enum
    Public Enum OperationMode
        Normal
        [ReadOnly]
        RowMode
        SingleSelect
        MultiSelect
        ExtendedSelect
    End Enum
    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum
    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
    End Enum
    Public Enum GridLineType
        None
        Flat
        Raised
        Lowered
    End Enum
    Public Enum HeaderAutoText
        Blank
        Numbers
        Letters
    End Enum
    Public Enum ClipboardPasteOptions
        All
        Values
        Formatting
        Formulas
        AsLink
        AsString
    End Enum
    Public Enum InputMapMode
        WhenFocused
        WhenAncestorOfFocused
    End Enum
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Enum SelectionPolicy
        [Single]
        Range
        MultiRange
    End Enum
    Public Enum SelectionUnit
        Cell
        Row
        Column
    End Enum
    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum
    Public Enum IncludeHeaders
        None
        ColumnHeadersCustomOnly
        RowHeadersCustomOnly
        BothCustomOnly
    End Enum
    Public Enum SheetStyleModelEventType
        CellsChanged
        ChangeAll
    End Enum
End Namespace

Namespace FarPoint.Win.Spread
    <Flags()> Public Enum ClipboardOptions
        NoHeaders = 0
        RowHeaders = 1
        ColumnHeaders = 2
    End Enum
    <Flags()> Public Enum NonEmptyItemFlag
        Data = 1
        Style = 2
    End Enum
End Namespace

Namespace FarPoint.Win.Spread
    ''' <summary>The parts of the control that have their own mouse pointer.</summary>
    Public Enum CursorType
        Normal
    End Enum
End Namespace
