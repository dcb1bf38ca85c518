' Backs the minimum and maximum date limits of the cell type dialog and sets up the dialog for an
' incoming cell type. Each limit uses a one-row spread: column 0 holds the date and column 1 is a
' flag cell whose cell type also acts as an editor. Clicks in column 1 and edits set that flag to
' True, while the component-change handlers write new dates into column 0. InitValues records the
' cell type and data, maps the type to an index and then calls SetInitValues.
Imports FarPoint.Win.Spread.CellType
Imports System.ComponentModel.Design
Imports System.ComponentModel

Partial Public Class CellTypeDlg
    Inherits System.Windows.Forms.Form

    Private Sub MaxDateClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles ct_dtm_MaximumDateSpread.CellClick
        ' Only clicks on the flag column react; clicks on the date column are ignored.
        If e.Column = 1 Then

            ' An empty flag cell becomes True; otherwise the stored Boolean is inverted.
            If ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 1).Value = Nothing Then
                ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 1).Value = True
            Else
                ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 1).Value = Not (ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 1).Value)
            End If

            ct_dtm_MaximumDateSpread.Invalidate()

            CType(ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 1).CellType, IEditor).SetEditorValue(ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 0).Value)
            CType(ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 1).CellType, IEditor).StartEditing(System.EventArgs.Empty, False, False)
            ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 1).Value = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the component's new value into the maximum spread's date cell in column 0.
    ''' </summary>
    Private Sub SetMaxDateValue(ByVal sender As Object, ByVal e As System.ComponentModel.Design.ComponentChangedEventArgs)
        ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 0).Value = e.NewValue
    End Sub

    Private Sub SetMinDateValue(ByVal sender As Object, ByVal e As System.ComponentModel.Design.ComponentChangedEventArgs)
        ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 0).Value = e.NewValue
    End Sub

    ''' <summary>
    ''' Any edit in the spread marks the maximum limit as set.
    ''' </summary>
    Private Sub MaxDateEditChanged(ByVal sender As Object, ByVal e As EditorNotifyEventArgs) Handles ct_dtm_MaximumDateSpread.EditChange
        ct_dtm_MaximumDateSpread.ActiveSheet.Cells(0, 1).Value = True
    End Sub

    Private Sub MinDateEditChanged(ByVal sender As Object, ByVal e As EditorNotifyEventArgs) Handles ct_dtm_MinimumDateSpread.EditChange
        ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 1).Value = True
    End Sub

    ''' <summary>
    ''' Same steps as MaxDateClicked, applied to the minimum spread.
    ''' </summary>
    Private Sub MinDateClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles ct_dtm_MinimumDateSpread.CellClick
        If e.Column = 1 Then

            If ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 1).Value = Nothing Then
                ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 1).Value = True
            Else
                ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 1).Value = Not (ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 1).Value)
            End If

            ct_dtm_MinimumDateSpread.Invalidate()

            CType(ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 1).CellType, IEditor).SetEditorValue(ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 0).Value)
            CType(ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 1).CellType, IEditor).StartEditing(System.EventArgs.Empty, False, False)
            ct_dtm_MinimumDateSpread.ActiveSheet.Cells(0, 1).Value = True
        End If
    End Sub

    ''' <summary>
    ''' Stores the cell type and data so later code can use them, then chooses iCellTypeIndex by the
    ''' first TypeOf test that matches.
    ''' </summary>
    Public Sub InitValues(ByVal celltype As ICellType, ByVal data As Object)
        ' Used below to compare the Static and ReadOnly flags.
        Dim bTrue As Boolean = True
        initialCellType = celltype
        initialData = data

        If TypeOf celltype Is ButtonCellType Then
            iCellTypeIndex = 0
        ElseIf TypeOf celltype Is CheckBoxCellType Then
            iCellTypeIndex = 1
        ElseIf TypeOf celltype Is ComboBoxCellType Then
            iCellTypeIndex = 2
        ElseIf TypeOf celltype Is CurrencyCellType Then
            iCellTypeIndex = 3
        ElseIf TypeOf celltype Is DateTimeCellType Then
            iCellTypeIndex = 4
        ElseIf TypeOf celltype Is GeneralCellType Then
            iCellTypeIndex = 5
        ElseIf TypeOf celltype Is HyperLinkCellType Then
            iCellTypeIndex = 6
        ElseIf TypeOf celltype Is MaskCellType Then
            iCellTypeIndex = 9
        ElseIf TypeOf celltype Is MultiOptionCellType Then
            iCellTypeIndex = 10
        ElseIf TypeOf celltype Is NumberCellType Then
            iCellTypeIndex = 11
        ElseIf TypeOf celltype Is PercentCellType Then
            iCellTypeIndex = 12
        ElseIf TypeOf celltype Is ProgressCellType Then
            iCellTypeIndex = 13
        ElseIf TypeOf celltype Is SliderCellType Then
            iCellTypeIndex = 14

        ElseIf TypeOf celltype Is TextCellType Then
            ' A TextCellType that is both Static and ReadOnly gets index 8. For example, Static
            ' True with ReadOnly False gets 15.
            If CType(celltype, TextCellType).Static = bTrue And CType(celltype, TextCellType).ReadOnly = bTrue Then
                iCellTypeIndex = 8
            Else
                iCellTypeIndex = 15

            End If

        End If

        ' Runs on every call. If no type matched, iCellTypeIndex keeps its previous value.
        SetInitValues(celltype, data)

    End Sub

End Class
