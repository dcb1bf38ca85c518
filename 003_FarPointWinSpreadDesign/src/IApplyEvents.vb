''' <summary>
''' What DesignerMain offers to the windows that change its sheet for it (the cell type dialog,
''' the formula editor): apply a cell type, a formula or a value to the selection, mark the
''' designer dirty, and the events raised around applying to the host control.
''' </summary>
Public Interface IApplyEvents
    Event Applied As EventHandler
    Event Applying As EventHandler
    Sub SetDirty(ByVal dirtyFlag As Boolean)
    Sub ApplyCellType(ByVal ct As FarPoint.Win.Spread.CellType.ICellType, ByVal locked As Boolean)
    Sub ApplyFormula(ByVal formula As String)
    Sub ApplyData(ByVal data As Object)
End Interface
