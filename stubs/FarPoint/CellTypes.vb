' Stand-in for the spreadsheet control library (written from this repository's callers): cell types.
Namespace FarPoint.Win.Spread.CellType
    ''' <summary>What a cell holds and how it is shown and edited.</summary>
    Public Interface ICellType
    End Interface
End Namespace
