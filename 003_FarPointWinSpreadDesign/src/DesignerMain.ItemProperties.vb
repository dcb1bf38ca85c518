' Applies toolbar formatting actions to the object selected in the property grid (a Cell, Column,
' Row or StyleInfo) and reads its font and colors back for the toolbar. The toolbar button's Tag
' chooses the property to change. Bold, italic and underline toggles build a new Font from the
' element's own font. When the element has no font, they fall back to the active sheet's default
' style font and then to the spread control's font. SetPropOnItem and an accepted sheet skin
' dialog both set the shared isDirty flag. The rest of the file reports the cell type of the
' property grid selection, and previews the designer's sheet by saving it to a memory stream and
' opening that stream in a separate dialog before restoring the designer.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form
    Implements IApplyEvents



#Region " Windows Form Designer generated code "


#End Region


    ''' <summary>
    ''' Applies one toolbar action to element. The kind of value depends on the button Tag: a Font
    ''' for tbnFont, a Color for tbnBackColor and tbnForeColor, and a Boolean for the style toggles
    ''' and the three alignment buttons, where True turns the setting on. The element is checked in
    ''' this order: Cell, Column, Row, StyleInfo. Any other element type or unrecognised Tag changes
    ''' nothing, but isDirty is still set at the end. A value of the wrong kind makes CType or CBool
    ''' throw before anything is assigned.
    ''' </summary>
    Private Sub SetPropOnItem(ByVal buttonPressed As ToolBarButton, ByRef element As Object, ByVal value As Object)

        ' Holds the alignment to apply in the alignment cases only. Each of those cases assigns it
        ' before use, so its starting value is never applied.
        Dim alignment As CellHorizontalAlignment
        Dim isFont As System.Drawing.Font

        ' Shared "turn on" value that every style toggle compares against, whether the toggle is
        ' bold, italic or underline. CBool(value) = True adds the flag, and any False value
        ' removes it.
        Const bolding As Boolean = True
        ' The four type branches below repeat the same Select Case. A new toolbar action must be
        ' added to each branch that should support it.
        If TypeOf element Is Cell Then
            Select Case buttonPressed.Tag
                Case "tbnFont"
                    ' Replaces the whole font, including family, size and style, with the Font
                    ' chosen by the caller.
                    CType(element, Cell).Font = CType(value, System.Drawing.Font)
                Case "tbnBold"
                    ' A Font cannot be changed in place, so each toggle builds a new Font from a
                    ' prototype that keeps its family and size and changes only the style flags.
                    ' Example: an italic font has style 2; turning bold on gives 2 Or 1 = 3 (bold
                    ' italic); turning it off gives 3 And Not 1 = 2, so italic survives.
                    isFont = CType(element, Cell).Font
                    If Not isFont Is Nothing Then
                        If CBool(value) = bolding Then
                            CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Bold)
                        Else : CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Bold)
                        End If
                    Else
                        ' The element has no font of its own, so the toggle starts from the active
                        ' sheet's default style font. The result is stored on the element, which
                        ' then holds an explicit font from this point on.
                        isFont = SpreadWrapper1.ActiveSheet.DefaultStyle.Font
                        If Not isFont Is Nothing Then
                            If CBool(value) = bolding Then
                                CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Bold)
                            Else : CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Bold)
                            End If
                        Else
                            ' Last fallback when neither the element nor the sheet default style
                            ' has a font. The control's Font property supplies the font the spread
                            ' control itself draws with.
                            isFont = SpreadWrapper1.Font
                            If CBool(value) = bolding Then
                                CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Bold)
                            Else : CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Bold)
                            End If
                        End If
                    End If

                ' Same three-level fallback as bold, but flipping the Italic flag (value 2). Other
                ' style flags already on the font are kept.
                Case "tbnItalic"
                    isFont = CType(element, Cell).Font
                    If Not isFont Is Nothing Then
                        If CBool(value) = bolding Then
                            CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Italic)
                        Else : CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Italic)
                        End If
                    Else
                        isFont = SpreadWrapper1.ActiveSheet.DefaultStyle.Font
                        If Not isFont Is Nothing Then
                            If CBool(value) = bolding Then
                                CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Italic)
                            Else : CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Italic)
                            End If
                        Else
                            isFont = SpreadWrapper1.Font
                            If CBool(value) = bolding Then
                                CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Italic)
                            Else : CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Italic)
                            End If
                        End If
                    End If

                ' Same pattern for the Underline flag (value 4). Example: bold with underline on
                ' gives 1 Or 4 = 5, and turning underline off returns to 1.
                Case "tbnUdrLine"
                    isFont = CType(element, Cell).Font
                    If Not isFont Is Nothing Then
                        If CBool(value) = bolding Then
                            CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Underline)
                        Else : CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Underline)
                        End If
                    Else
                        isFont = SpreadWrapper1.ActiveSheet.DefaultStyle.Font
                        If Not isFont Is Nothing Then
                            If CBool(value) = bolding Then
                                CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Underline)
                            Else : CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Underline)
                            End If
                        Else
                            isFont = SpreadWrapper1.Font
                            If CBool(value) = bolding Then
                                CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Underline)
                            Else : CType(element, Cell).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Underline)
                            End If
                        End If
                    End If

                ' Colors are assigned directly; no fallback is needed because nothing is derived
                ' from the old value.
                Case "tbnBackColor"
                    CType(element, Cell).BackColor = CType(value, System.Drawing.Color)
                Case "tbnForeColor"
                    CType(element, Cell).ForeColor = CType(value, System.Drawing.Color)
                ' The three alignment buttons share one case. A False value means the pressed
                ' button was released, so alignment goes back to General whichever button it was.
                Case "tbnLeft", "tbnCenter", "tbnRight"
                    If Not CBool(value) Then
                        alignment = CellHorizontalAlignment.General
                    Else
                        ' With a True value, the Tag chooses the alignment. Example: tbnCenter
                        ' pressed down gives CellHorizontalAlignment.Center.
                        If buttonPressed.Tag = "tbnLeft" Then
                            alignment = CellHorizontalAlignment.Left
                        ElseIf buttonPressed.Tag = "tbnCenter" Then
                            alignment = CellHorizontalAlignment.Center
                        ElseIf buttonPressed.Tag = "tbnRight" Then
                            alignment = CellHorizontalAlignment.Right
                        End If
                    End If
                    CType(element, Cell).HorizontalAlignment = alignment
                    ' The resulting alignment, passed as its numeric enum value, goes to
                    ' ChangeAlignmentToolbarButtons after it is set on the element, so the toolbar
                    ' is updated from the value actually applied.
                    ChangeAlignmentToolbarButtons(CInt(alignment))
            End Select
        ElseIf TypeOf element Is Column Then
            Select Case buttonPressed.Tag
                Case "tbnFont"
                    CType(element, Column).Font = CType(value, System.Drawing.Font)
                Case "tbnBold"
                    ' The column's current font is the prototype. If it is Nothing, the sheet
                    ' default style font and then the control font are used, as for cells.
                    isFont = CType(element, Column).Font
                    If Not isFont Is Nothing Then
                        If CBool(value) = bolding Then
                            CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Bold)
                        Else : CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Bold)
                        End If
                    Else
                        isFont = SpreadWrapper1.ActiveSheet.DefaultStyle.Font
                        If Not isFont Is Nothing Then
                            If CBool(value) = bolding Then
                                CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Bold)
                            Else : CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Bold)
                            End If
                        Else
                            isFont = SpreadWrapper1.Font
                            If CBool(value) = bolding Then
                                CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Bold)
                            Else : CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Bold)
                            End If
                        End If
                    End If

                Case "tbnItalic"
                    isFont = CType(element, Column).Font
                    If Not isFont Is Nothing Then
                        If CBool(value) = bolding Then
                            CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Italic)
                        Else : CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Italic)
                        End If
                    Else
                        isFont = SpreadWrapper1.ActiveSheet.DefaultStyle.Font
                        If Not isFont Is Nothing Then
                            If CBool(value) = bolding Then
                                CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Italic)
                            Else : CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Italic)
                            End If
                        Else
                            isFont = SpreadWrapper1.Font
                            If CBool(value) = bolding Then
                                CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Italic)
                            Else : CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Italic)
                            End If
                        End If
                    End If

                Case "tbnUdrLine"
                    isFont = CType(element, Column).Font
                    If Not isFont Is Nothing Then
                        If CBool(value) = bolding Then
                            CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Underline)
                        Else : CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Underline)
                        End If
                    Else
                        isFont = SpreadWrapper1.ActiveSheet.DefaultStyle.Font
                        If Not isFont Is Nothing Then
                            If CBool(value) = bolding Then
                                CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Underline)
                            Else : CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Underline)
                            End If
                        Else
                            isFont = SpreadWrapper1.Font
                            If CBool(value) = bolding Then
                                CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Underline)
                            Else : CType(element, Column).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Underline)
                            End If
                        End If
                    End If

                Case "tbnBackColor"
                    CType(element, Column).BackColor = CType(value, System.Drawing.Color)
                Case "tbnForeColor"
                    CType(element, Column).ForeColor = CType(value, System.Drawing.Color)
                ' The column alignment follows the same rules as for a cell: a False value clears
                ' it to General, and the toolbar buttons are updated from the value set.
                Case "tbnLeft", "tbnCenter", "tbnRight"
                    If Not CBool(value) Then
                        alignment = CellHorizontalAlignment.General
                    Else
                        If buttonPressed.Tag = "tbnLeft" Then
                            alignment = CellHorizontalAlignment.Left
                        ElseIf buttonPressed.Tag = "tbnCenter" Then
                            alignment = CellHorizontalAlignment.Center
                        ElseIf buttonPressed.Tag = "tbnRight" Then
                            alignment = CellHorizontalAlignment.Right
                        End If
                    End If
                    CType(element, Column).HorizontalAlignment = alignment
                    ChangeAlignmentToolbarButtons(CInt(alignment))
            End Select
        ElseIf TypeOf element Is Row Then
            Select Case buttonPressed.Tag
                Case "tbnFont"
                    CType(element, Row).Font = CType(value, System.Drawing.Font)
                Case "tbnBold"
                    ' The row's font feeds the bold toggle, with the same fallback to the sheet
                    ' default style and then the control font.
                    isFont = CType(element, Row).Font
                    If Not isFont Is Nothing Then
                        If CBool(value) = bolding Then
                            CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Bold)
                        Else : CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Bold)
                        End If
                    Else
                        isFont = SpreadWrapper1.ActiveSheet.DefaultStyle.Font
                        If Not isFont Is Nothing Then
                            If CBool(value) = bolding Then
                                CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Bold)
                            Else : CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Bold)
                            End If
                        Else
                            isFont = SpreadWrapper1.Font
                            If CBool(value) = bolding Then
                                CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Bold)
                            Else : CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Bold)
                            End If
                        End If
                    End If

                Case "tbnItalic"
                    isFont = CType(element, Row).Font
                    If Not isFont Is Nothing Then
                        If CBool(value) = bolding Then
                            CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Italic)
                        Else : CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Italic)
                        End If
                    Else
                        isFont = SpreadWrapper1.ActiveSheet.DefaultStyle.Font
                        If Not isFont Is Nothing Then
                            If CBool(value) = bolding Then
                                CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Italic)
                            Else : CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Italic)
                            End If
                        Else
                            isFont = SpreadWrapper1.Font
                            If CBool(value) = bolding Then
                                CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Italic)
                            Else : CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Italic)
                            End If
                        End If
                    End If

                Case "tbnUdrLine"
                    isFont = CType(element, Row).Font
                    If Not isFont Is Nothing Then
                        If CBool(value) = bolding Then
                            CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Underline)
                        Else : CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Underline)
                        End If
                    Else
                        isFont = SpreadWrapper1.ActiveSheet.DefaultStyle.Font
                        If Not isFont Is Nothing Then
                            If CBool(value) = bolding Then
                                CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Underline)
                            Else : CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Underline)
                            End If
                        Else
                            isFont = SpreadWrapper1.Font
                            If CBool(value) = bolding Then
                                CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Underline)
                            Else : CType(element, Row).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Underline)
                            End If
                        End If
                    End If

                Case "tbnBackColor"
                    CType(element, Row).BackColor = CType(value, System.Drawing.Color)
                Case "tbnForeColor"
                    CType(element, Row).ForeColor = CType(value, System.Drawing.Color)
                ' Row alignment: a released button gives General, and a pressed button gives its
                ' own alignment.
                Case "tbnLeft", "tbnCenter", "tbnRight"
                    If Not CBool(value) Then
                        alignment = CellHorizontalAlignment.General
                    Else
                        If buttonPressed.Tag = "tbnLeft" Then
                            alignment = CellHorizontalAlignment.Left
                        ElseIf buttonPressed.Tag = "tbnCenter" Then
                            alignment = CellHorizontalAlignment.Center
                        ElseIf buttonPressed.Tag = "tbnRight" Then
                            alignment = CellHorizontalAlignment.Right
                        End If
                    End If
                    CType(element, Row).HorizontalAlignment = alignment
                    ChangeAlignmentToolbarButtons(CInt(alignment))
            End Select
        ElseIf TypeOf element Is StyleInfo Then
            Select Case buttonPressed.Tag
                Case "tbnFont"
                    CType(element, StyleInfo).Font = CType(value, System.Drawing.Font)
                Case "tbnBold"
                    ' The style's own font is the prototype. Without one, the sheet default style
                    ' font and then the control font are used.
                    isFont = CType(element, StyleInfo).Font
                    If Not isFont Is Nothing Then
                        If CBool(value) = bolding Then
                            CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Bold)
                        Else : CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Bold)
                        End If
                    Else
                        isFont = SpreadWrapper1.ActiveSheet.DefaultStyle.Font
                        If Not isFont Is Nothing Then
                            If CBool(value) = bolding Then
                                CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Bold)
                            Else : CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Bold)
                            End If
                        Else
                            isFont = SpreadWrapper1.Font
                            If CBool(value) = bolding Then
                                CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Bold)
                            Else : CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Bold)
                            End If
                        End If
                    End If

                Case "tbnItalic"
                    isFont = CType(element, StyleInfo).Font
                    If Not isFont Is Nothing Then
                        If CBool(value) = bolding Then
                            CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Italic)
                        Else : CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Italic)
                        End If
                    Else
                        isFont = SpreadWrapper1.ActiveSheet.DefaultStyle.Font
                        If Not isFont Is Nothing Then
                            If CBool(value) = bolding Then
                                CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Italic)
                            Else : CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Italic)
                            End If
                        Else
                            isFont = SpreadWrapper1.Font
                            If CBool(value) = bolding Then
                                CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Italic)
                            Else : CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Italic)
                            End If
                        End If
                    End If

                Case "tbnUdrLine"
                    isFont = CType(element, StyleInfo).Font
                    If Not isFont Is Nothing Then
                        If CBool(value) = bolding Then
                            CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Underline)
                        Else : CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Underline)
                        End If
                    Else
                        isFont = SpreadWrapper1.ActiveSheet.DefaultStyle.Font
                        If Not isFont Is Nothing Then
                            If CBool(value) = bolding Then
                                CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Underline)
                            Else : CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Underline)
                            End If
                        Else
                            isFont = SpreadWrapper1.Font
                            If CBool(value) = bolding Then
                                CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style Or FontStyle.Underline)
                            Else : CType(element, StyleInfo).Font = New System.Drawing.Font(isFont, isFont.Style And Not FontStyle.Underline)
                            End If
                        End If
                    End If

                Case "tbnBackColor"
                    CType(element, StyleInfo).BackColor = CType(value, System.Drawing.Color)
                Case "tbnForeColor"
                    CType(element, StyleInfo).ForeColor = CType(value, System.Drawing.Color)
                ' The alignment is stored on the style object. The toolbar buttons are updated in
                ' the same way as for the other element types.
                Case "tbnLeft", "tbnCenter", "tbnRight"
                    If Not CBool(value) Then
                        alignment = CellHorizontalAlignment.General
                    Else
                        If buttonPressed.Tag = "tbnLeft" Then
                            alignment = CellHorizontalAlignment.Left
                        ElseIf buttonPressed.Tag = "tbnCenter" Then
                            alignment = CellHorizontalAlignment.Center
                        ElseIf buttonPressed.Tag = "tbnRight" Then
                            alignment = CellHorizontalAlignment.Right
                        End If
                    End If
                    CType(element, StyleInfo).HorizontalAlignment = alignment
                    ChangeAlignmentToolbarButtons(CInt(alignment))
            End Select
        End If
        ' Reached on every return from this method, whether or not a case matched, so any toolbar
        ' action marks the document as changed.
        isDirty = True
    End Sub

    ''' <summary>
    ''' Reads the current font or color of a Cell, Column or Row into value so the toolbar can start
    ''' from it, for example as the initial choice of a font or color picker. StyleInfo elements,
    ''' other element types and other Tags leave value exactly as the caller passed it, so the
    ''' caller must set a sensible default first.
    ''' </summary>
    Private Sub GetPropOnItem(ByVal buttonPressed As ToolBarButton, ByVal element As Object, ByRef value As Object)

        If TypeOf element Is Cell Then
            Select Case buttonPressed.Tag
                Case "tbnFont" : value = CType(element, Cell).Font
                Case "tbnBackColor" : value = CType(element, Cell).BackColor
                Case "tbnForeColor" : value = CType(element, Cell).ForeColor
            End Select
        ElseIf TypeOf element Is Column Then
            Select Case buttonPressed.Tag
                Case "tbnFont" : value = CType(element, Column).Font
                Case "tbnBackColor" : value = CType(element, Column).BackColor
                Case "tbnForeColor" : value = CType(element, Column).ForeColor
            End Select
        ElseIf TypeOf element Is Row Then
            Select Case buttonPressed.Tag
                Case "tbnFont" : value = CType(element, Row).Font
                Case "tbnBackColor" : value = CType(element, Row).BackColor
                Case "tbnForeColor" : value = CType(element, Row).ForeColor
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Key handler attached to the sheet skin dialog in SkinDesigner. F1 opens the skin editor help
    ''' topic. Setting Handled stops the dialog from processing the key any further.
    ''' </summary>
    Private Sub SkinDesigner_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            e.Handled = True
            ' Shows the help topic, with this designer form passed as the owner.
            common.DisplayHelp(Me, "SDSheetSkinEditor.html")
        End If
    End Sub

    ''' <summary>
    ''' Click handler for the skin dialog's help button. It opens the same help topic as F1.
    ''' </summary>
    Private Sub SkinDesigner_HelpClick(ByVal sender As Object, ByVal e As System.EventArgs)

        common.DisplayHelp(Me, "SDSheetSkinEditor.html")

    End Sub

    ''' <summary>
    ''' Opens the sheet skin editor modally on the designer's spread control. The two help handlers
    ''' are attached before ShowDialog so that they work while the dialog is open.
    ''' </summary>
    Private Sub SkinDesigner()

        Dim sk As New SheetSkinsForm(SpreadWrapper1)
        AddHandler sk.KeyDown, AddressOf SkinDesigner_KeyDown
        AddHandler sk.HelpBtn.Click, AddressOf SkinDesigner_HelpClick

        ' Only an OK result counts as a change. Cancelling leaves isDirty as it was.
        If sk.ShowDialog() = DialogResult.OK Then isDirty = True

        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after its result has been read.
        sk.Dispose()

    End Sub

    ' Name:        SelectionCellType
    ' Description: Return the cell type of the cells in the selection
    '
    Private Function SelectionCellType() As String
        ' Stays True until a cell whose CellType reference differs from the first cell's is found.
        Dim homogeneous As Boolean = True
        Dim oneCellItem As Object
        ' Reference cell type taken from the first selected cell. It stays Nothing when the first
        ' cell has no cell type of its own.
        Dim goodCellType As Object = Nothing
        Dim goodCellTypeName As String = Nothing

        ' Multiple selection: only handled when the grid's primary object is a Cell. A
        ' multi-selection of rows or columns returns Nothing.
        If propGrid.SelectedObjects.GetLength(0) > 1 Then
            If TypeOf propGrid.SelectedObject Is Cell Then
                For Each oneCellItem In propGrid.SelectedObjects
                    ' Comparison is by reference, so two separate cell type instances count as
                    ' different even if their settings are equal. Cells whose CellType is Nothing
                    ' match a first cell that also has Nothing, without entering this block.
                    If CType(oneCellItem, Cell).CellType IsNot goodCellType Then
                        ' The first cell's type becomes the reference that the remaining
                        ' cells are compared against.
                        If oneCellItem Is propGrid.SelectedObjects(0) Then
                            goodCellType = CType(oneCellItem, Cell).CellType
                        Else
                            homogeneous = False
                            Exit For
                        End If
                    End If
                Next oneCellItem

                ' Example results: three cells sharing one cell type instance give that instance's
                ' ToString text; three cells with no cell type give an empty string; any mismatch
                ' gives the fixed marker string "heterogeneous_selection".
                If homogeneous = True Then
                    If goodCellType Is Nothing Then
                        goodCellTypeName = ""
                    Else
                        goodCellTypeName = goodCellType.ToString()
                    End If
                Else
                    goodCellTypeName = "heterogeneous_selection"
                End If
            End If
        Else
            ' Single selection, or none: a Cell, Row or Column gives its own CellType. Any other
            ' selected object, or no selection, leaves goodCellType as Nothing.
            If TypeOf propGrid.SelectedObject Is Cell Then
                goodCellType = CType(propGrid.SelectedObject, Cell).CellType
            ElseIf TypeOf propGrid.SelectedObject Is Row Then
                goodCellType = CType(propGrid.SelectedObject, Row).CellType
            ElseIf TypeOf propGrid.SelectedObject Is Column Then
                goodCellType = CType(propGrid.SelectedObject, Column).CellType
            End If

            ' With no cell type found, the function returns Nothing, which is distinct from the
            ' empty string returned for a uniform multi-cell selection without a cell type.
            If goodCellType IsNot Nothing Then
                goodCellTypeName = goodCellType.ToString()
            End If
        End If

        Return goodCellTypeName

    End Function

    ''' <summary>
    ''' Shows the current sheet in a separate preview dialog. The sheet is saved to a memory stream
    ''' and opened in the dialog's own spread control, so changes made in the preview do not reach
    ''' the designer's spread control. The designer is hidden while the dialog is open and restored
    ''' afterwards.
    ''' </summary>
    Private Sub Preview()
        ' Compared with EditMode: when a cell is being edited, editing is stopped so the pending
        ' edit is part of what gets saved.
        Const saveDirty As Boolean = True

        If SpreadWrapper1.EditMode = saveDirty Then SpreadWrapper1.StopCellEditing()
        ' Remembers the focused control so that focus can be returned to it after the modal dialog
        ' closes.
        Dim cActive As Control = Me.ActiveControl

        Cursor.Current = Cursors.WaitCursor

        ' Clears the designer sheet's selection before the save, so the preview's sheet does not
        ' open with that selection.
        If Not SpreadWrapper1.ActiveSheet Is Nothing Then SpreadWrapper1.ActiveSheet.ClearSelection()

        SpreadWrapper1.Visible = False

        Dim dlgPreview As New PreviewDlg
        Dim ms As New System.IO.MemoryStream

        ' ApplyOverridesToBase is called before Save and ResetOverrides after the preview closes.
        ' Everything between these two calls runs with the overrides applied.
        SpreadWrapper1.ApplyOverridesToBase()
        SpreadWrapper1.Save(ms, False)
        ' Save leaves the stream position at the end. Rewinding lets FixSaveAsBaseTypeMemoryStream
        ' work on the saved content from its start.
        ms.Seek(0, System.IO.SeekOrigin.Begin)

        SpreadWrapper1.FixSaveAsBaseTypeMemoryStream(ms)
        ' Rewound again after FixSaveAsBaseTypeMemoryStream so that Open reads the stream from its
        ' first byte.
        ms.Seek(0, System.IO.SeekOrigin.Begin)

        ' Loads the saved copy into the preview dialog's own spread control.
        dlgPreview.FpSpread1.Open(ms)

        ' Gives the preview window the same size as the designer's spread control.
        dlgPreview.Width = SpreadWrapper1.Width
        dlgPreview.Height = SpreadWrapper1.Height

        If Not dlgPreview.FpSpread1.ActiveSheet Is Nothing Then
            dlgPreview.FpSpread1.ActiveSheet.ClearSelection()
            ' Puts the preview's active cell at the first row and column, so the preview opens at
            ' the top left of the sheet.
            dlgPreview.FpSpread1.ActiveSheet.ActiveRowIndex = 0
            dlgPreview.FpSpread1.ActiveSheet.ActiveColumnIndex = 0
        End If

        dlgPreview.FpSpread1.Visible = True
        ' Modal with this form as owner. The code below runs only after the preview is closed, and
        ' then the dialog is disposed.
        dlgPreview.ShowDialog(Me)
        dlgPreview.Dispose()

        Cursor.Current = Cursors.Default

        ' Removes the overrides applied before the save, then shows the designer's spread control
        ' again after it was hidden for the preview.
        SpreadWrapper1.ResetOverrides()
        SpreadWrapper1.Visible = True

        ' If the remembered control lies inside the spread control, focus goes to the spread
        ' control itself; otherwise it goes back to the control that had focus before the preview.
        If SpreadWrapper1.Contains(cActive) Then
            SpreadWrapper1.Focus()
        Else
            cActive.Focus()
        End If

        ' The stream is closed only after the preview dialog is gone, since the dialog's spread
        ' control was loaded from it.
        ms.Close()

    End Sub

End Class
