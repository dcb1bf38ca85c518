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
            TextRenderer.DrawText(g, Convert.ToString(value), Control.DefaultFont, r, Color.Black, TextFormatFlags.VerticalCenter)
        End Sub
        Public Overridable Sub StartEditing(ByVal e As EventArgs, ByVal selectAll As Boolean, ByVal autoClipboard As Boolean) Implements IEditor.StartEditing
        End Sub
        Public Overridable Sub SetEditorValue(ByVal value As Object) Implements IEditor.SetEditorValue
        End Sub
    End Class
    Public Class ButtonCellType
        Implements ICellType
    End Class
    Public Class CheckBoxCellType
        Implements ICellType
    End Class
    Public Class ComboBoxCellType
        Implements ICellType
    End Class
    Public Class CurrencyCellType
        Implements ICellType
    End Class
    Public Class DateTimeCellType
        Implements ICellType
    End Class
    Public Class GeneralCellType
        Implements ICellType
    End Class
    Public Class HyperLinkCellType
        Implements ICellType
    End Class
    Public Class MaskCellType
        Implements ICellType
    End Class
    Public Class MultiOptionCellType
        Implements ICellType
    End Class
    Public Class NumberCellType
        Implements ICellType
    End Class
    Public Class PercentCellType
        Implements ICellType
    End Class
    Public Class ProgressCellType
        Implements ICellType
    End Class
    Public Class SliderCellType
        Implements ICellType
    End Class
    Public Class TextCellType
        Implements ICellType
        Public Property [ReadOnly]() As Boolean
        Public Property [Static]() As Boolean
    End Class
End Namespace
