' Implements a border dialog for a FarPoint spread. It reads the target sheet's captured
' selections and existing corner borders. The user builds a border on a small preview spread, and
' the result is written back to the target sheet. Edge, inside, preset and preview-click handlers
' update per-side LineStyle and colour fields and mirror them into a BorderPreviewControl. They
' also rewrite the ComplexBorder of up to four dummy cells, (2,2), (2,4), (4,2) and (4,4), on the
' preview sheet that matches the selection's shape. On OK, ApplyBorderAlternate maps those dummy
' borders onto every cell, row or column of each captured selection, or applies a custom border
' over the start and count properties. Callers use the spread constructor and set StartRow and
' StartColumn before RowCount and ColumnCount, because each count setter at once reads the starts,
' the counts and the target spread.
Imports System.ComponentModel

Public Class BorderEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Line style chosen for each outer side and for the inside horizontal and vertical lines. The
    ''' Border_*_Click handlers toggle them, PreviewUpdate copies them into the preview control, and
    ''' the btn*_Click helpers cast them to Short to build ComplexBorderSide objects, so their
    ''' numeric values are used directly as side styles.
    ''' </summary>
    Private nRight, nLeft, nTop, nBottom, nHorz, nVert As LineStyle
    ''' <summary>
    ''' Colour paired with each side in the field above. Each toggle handler compares the stored
    ''' colour with the current swatch, so a side only toggles off when both style and colour match
    ''' the current choice; the None preset resets them all to Color.Empty.
    ''' </summary>
    Private clrRight, clrLeft, clrTop, clrBottom, clrHorz, clrVert As Color
    ''' <summary>
    ''' rCount and cCount hold the raw counts given by the caller, where -1 is handled specially;
    ''' theRows and theColumns are those counts folded to 1 or 2 and only tell SetRowsColumns
    ''' whether the target is one or several cells deep in each direction. Example: RowCount = 7
    ''' gives rCount 7 and theRows 2; RowCount = -1 gives rCount -1 and theRows 1.
    ''' </summary>
    Private theRows As Integer = 1, rCount As Integer = 1, theColumns As Integer = 1, cCount As Integer = 1
    ''' <summary>
    ''' Top-left of the target. A StartRow of -1 makes SetRowsColumns, ApplyBorder and the custom
    ''' branch of ApplyBorderAlternate work on whole columns; a StartColumn of -1 makes them work on
    ''' whole rows.
    ''' </summary>
    Private rStart As Integer = 0, cStart As Integer = 0
    ''' <summary>
    ''' Style of the list item currently picked. The item index is cast straight to LineStyle, so
    ''' the list order fixes which style each item produces.
    ''' </summary>
    Private selStyle As LineStyle = LineStyle.None
    ''' <summary>
    ''' Spread whose active sheet supplies the selections and existing borders and receives the
    ''' result on OK or clear. It stays Nothing with the parameterless constructor, and
    ''' SetRowsColumns reads through it, so the count setters need the spread constructor.
    ''' </summary>
    Private theControl As FarPoint.Win.Spread.FpSpread = Nothing
    ''' <summary>
    ''' Preview control that holds the side styles, the Outline and Inside flags and any custom
    ''' border. Load places it over Border_Preview but hides it again at the end, so the FpSpread1
    ''' preview sheet is the surface the user sees and clicks.
    ''' </summary>
    Private prvw As BorderPreviewControl = Nothing
    ''' <summary>
    ''' Set only by the None preset and cleared by every other edit. While it is set,
    ''' ApplyBorderAlternate writes Nothing, or the raw top-left preview border, instead of building
    ''' combined borders.
    ''' </summary>
    Private noBorders As Boolean = False
    ''' <summary>
    ''' Selections of the target sheet, captured once in the spread constructor, so later selection
    ''' changes on the target are not seen. ApplyBorderAlternate walks these when there is no custom
    ''' border, while ApplyBorder and the custom branch use the start and count properties instead.
    ''' </summary>
    Private cellranges As FarPoint.Win.Spread.Model.CellRange()
    ''' <summary>
    ''' Loop variable of the For Each in ApplyBorderAlternate, held as a field; after OK it still
    ''' refers to the last selection processed.
    ''' </summary>
    Private cr As FarPoint.Win.Spread.Model.CellRange

    ''' <summary>
    ''' Builds the form and a preview control and hooks the custom border button by hand, because
    ''' that button has no Handles clause. theControl and cellranges stay Nothing on this path.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        prvw = New BorderPreviewControl
        AddHandler BorderCustom_Border.Click, AddressOf Custom_Border_Click
    End Sub

    ''' <summary>
    ''' Main constructor. It chains to New() so the form is built and the custom button is wired,
    ''' then records the target spread and snapshots the selections of its active sheet.
    ''' </summary>
    Public Sub New(ByVal spread As FpSpread)
        Me.New()
        theControl = spread
        cellranges = theControl.ActiveSheet.GetSelections
        ' Replaces the preview control made by New(). Neither one is in Controls until Load adds
        ' this instance, so the earlier one is simply dropped.
        prvw = New BorderPreviewControl
    End Sub

    ''' <summary>
    ''' Number of rows in the target. Setting it recomputes the preview shape and resamples the
    ''' target's borders at once. StartRow and StartColumn should therefore already hold their final
    ''' values, and the result is complete only after the other count has been set as well.
    ''' </summary>
    Public Overridable Property RowCount() As Integer
        Get
            Return rCount
        End Get
        Set(ByVal Value As Integer)
            rCount = Value
            ' -1 counts as one row when choosing the preview shape.
            If rCount = -1 Then
                theRows = 1
            Else
                ' Any count of two or more folds to 2, because the preview only tells one row
                ' apart from many. Example: 1 stays 1, 5 becomes 2.
                theRows = Math.Min(Value, 2)
            End If
            SetRowsColumns()
        End Set
    End Property

    ''' <summary>
    ''' Read by SetRowsColumns and by the apply methods. Setting it does not refresh the preview;
    ''' only the count setters do that.
    ''' </summary>
    Public Overridable Property StartRow() As Integer
        Get
            Return rStart
        End Get
        Set(ByVal Value As Integer)
            rStart = Value
        End Set
    End Property

    ''' <summary>
    ''' Column counterpart of RowCount, with the same -1 handling, the same folding to 2 and the
    ''' same immediate call to SetRowsColumns.
    ''' </summary>
    Public Overridable Property ColumnCount() As Integer
        Get
            Return cCount
        End Get
        Set(ByVal Value As Integer)
            cCount = Value
            If cCount = -1 Then
                theColumns = 1
            Else
                theColumns = Math.Min(Value, 2)
            End If
            SetRowsColumns()
        End Set
    End Property

    Public Overridable Property StartColumn() As Integer
        Get
            Return cStart
        End Get
        Set(ByVal Value As Integer)
            cStart = Value
        End Set
    End Property

    ''' <summary>
    ''' Both separator labels are painted by the shared helper in common.
    ''' </summary>
    Private Sub Label_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BorderLabel_Presets.Paint, BorderLabel_Border.Paint
        common.PaintSeparator(sender, e)
    End Sub
    ''' <summary>
    ''' Pushes the six side styles and colours into the preview control and then repaints it.
    ''' </summary>
    Private Sub PreviewUpdate()
        ' After Custom_Border_Click marks all four outer sides Custom, the preview keeps its
        ' custom state and is not overwritten from these fields.
        If nTop = LineStyle.Custom And nBottom = LineStyle.Custom And nRight = LineStyle.Custom And nLeft = LineStyle.Custom Then
            Exit Sub
        End If
        prvw.BorderTop = nTop
        prvw.BorderBottom = nBottom
        prvw.BorderLeft = nLeft
        prvw.BorderRight = nRight
        prvw.BorderHorizontal = nHorz
        prvw.BorderVertical = nVert
        prvw.BorderTopColor = clrTop
        prvw.BorderBottomColor = clrBottom
        prvw.BorderLeftColor = clrLeft
        prvw.BorderRightColor = clrRight
        prvw.BorderHorizontalColor = clrHorz
        prvw.BorderVerticalColor = clrVert
        prvw.Invalidate()
    End Sub

#Region " Variables "

    ''' <summary>
    ''' None preset. It clears every side and colour, turns off both Outline and Inside, and empties
    ''' the dummy borders of the current preview sheet through btnNone_Click.
    ''' </summary>
    Private Sub Preset_None_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preset_None.Click
        ' noBorders makes OK clear the target's borders rather than combine preview sides; the
        ' next edge or preset click sets it back to False.
        noBorders = True
        nRight = LineStyle.None
        nLeft = LineStyle.None
        nBottom = LineStyle.None
        nTop = LineStyle.None
        nHorz = LineStyle.None
        nVert = LineStyle.None

        clrRight = Color.Empty
        clrLeft = Color.Empty
        clrTop = Color.Empty
        clrBottom = Color.Empty
        clrHorz = Color.Empty
        clrVert = Color.Empty

        prvw.Outline = False
        prvw.Inside = False
        PreviewUpdate()
        btnNone_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Outline preset. It sets all four outer sides to the picked style and colour regardless of
    ''' their previous state, unlike the edge buttons, which toggle. Inside lines are left as they
    ''' were.
    ''' </summary>
    Private Sub Preset_Outline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preset_Outline.Click
        noBorders = False
        nRight = selStyle
        nLeft = selStyle
        nBottom = selStyle
        nTop = selStyle
        clrRight = StyleColor.BackColor
        clrLeft = StyleColor.BackColor
        clrTop = StyleColor.BackColor
        clrBottom = StyleColor.BackColor

        ' With Outline on, ApplyBorder sends its border through SetOutlineBorder over the start
        ' and count range. Any later single-edge click turns the flag off again.
        prvw.Outline = True
        PreviewUpdate()
        btnOutSide_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Inside preset. It sets both inside lines and flags Inside, which ApplyBorder routes to
    ''' SetInsideBorder. SetRowsColumns disables this button in Cell preview.
    ''' </summary>
    Private Sub Preset_Inside_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preset_Inside.Click
        noBorders = False
        nHorz = selStyle
        nVert = selStyle

        clrHorz = StyleColor.BackColor
        clrVert = StyleColor.BackColor

        prvw.Inside = True
        PreviewUpdate()
        btnInSide_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Top edge toggle. If the top already has the picked style in the picked colour it is switched
    ''' to None; otherwise it takes the picked style. Example: style index 3 with a red swatch and a
    ''' top already at 3 in red becomes None, and a second click restores 3 in red.
    ''' </summary>
    Private Sub Border_Top_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Border_Top.Click
        noBorders = False
        If nTop = selStyle And clrTop.Equals(StyleColor.BackColor) Then
            nTop = LineStyle.None
        Else
            nTop = selStyle
        End If

        ' Stored even when the side was just switched to None, so the None side still carries the
        ' swatch colour into btnTop_Click.
        clrTop = StyleColor.BackColor

        ' Editing one edge cancels the outline flag, so ApplyBorder uses per-column, per-row or
        ' per-cell borders instead of SetOutlineBorder.
        prvw.Outline = False
        PreviewUpdate()
        ' The dummy cells are rewritten only after the fields change, because btnTop_Click builds
        ' its new side from nTop and clrTop.
        btnTop_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Inside horizontal toggle. It follows the same style-and-colour rule as the top edge but
    ''' clears the Inside flag instead of Outline.
    ''' </summary>
    Private Sub Border_Horizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Border_Horizontal.Click
        noBorders = False
        If nHorz = selStyle And clrHorz.Equals(StyleColor.BackColor) Then
            nHorz = LineStyle.None
        Else
            nHorz = selStyle
        End If

        clrHorz = StyleColor.BackColor

        prvw.Inside = False
        PreviewUpdate()
        btnMiddleRow_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Bottom edge toggle. It uses the same style-and-colour test as the top edge, then rebuilds
    ''' the bottom dummy cells.
    ''' </summary>
    Private Sub Border_Bottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Border_Bottom.Click
        noBorders = False
        If nBottom = selStyle And clrBottom.Equals(StyleColor.BackColor) Then
            nBottom = LineStyle.None
        Else
            nBottom = selStyle
        End If

        clrBottom = StyleColor.BackColor

        prvw.Outline = False
        PreviewUpdate()
        btnBottom_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Left edge toggle. It uses the same rule, then rebuilds the dummy cells down the left side.
    ''' </summary>
    Private Sub Border_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Border_Left.Click
        noBorders = False
        If nLeft = selStyle And clrLeft.Equals(StyleColor.BackColor) Then
            nLeft = LineStyle.None
        Else
            nLeft = selStyle
        End If

        clrLeft = StyleColor.BackColor
        prvw.Outline = False
        PreviewUpdate()
        btnLeft_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Inside vertical toggle. It clears the Inside flag and rebuilds the cells that carry the
    ''' vertical line.
    ''' </summary>
    Private Sub Border_Vertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Border_Vertical.Click
        noBorders = False
        If nVert = selStyle And clrVert.Equals(StyleColor.BackColor) Then
            nVert = LineStyle.None
        Else
            nVert = selStyle
        End If

        clrVert = StyleColor.BackColor

        prvw.Inside = False
        PreviewUpdate()
        btnCenterCol_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Right edge toggle. It uses the same rule, then rebuilds the dummy cells down the right side.
    ''' </summary>
    Private Sub Border_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Border_Right.Click
        noBorders = False
        If nRight = selStyle And clrRight.Equals(StyleColor.BackColor) Then
            nRight = LineStyle.None
        Else
            nRight = selStyle
        End If

        clrRight = StyleColor.BackColor
        prvw.Outline = False
        PreviewUpdate()
        btnRight_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Picks the preview shape from the folded counts and enables only the edge buttons that fit
    ''' it. It then switches the preview spread to the matching sheet and seeds its dummy cells from
    ''' the target's existing corner borders.
    ''' </summary>
    Private Sub SetRowsColumns()
        ' Starts with every button enabled and showing its normal image; each branch below
        ' disables and swaps the image of whatever does not apply.
        Preset_Inside.Enabled = True
        Border_Horizontal.Enabled = True
        Border_Vertical.Enabled = True
        Preset_Inside.ImageIndex = 3
        Border_Horizontal.ImageIndex = 6
        Border_Vertical.ImageIndex = 7

        ' Several rows and several columns give the Range shape, and every button stays on.
        If theRows > 1 And theColumns > 1 Then
            prvw.Style = BorderPreviewStyle.Range
        ElseIf (theRows > 1 Or theRows = -1) And cStart <> -1 Then
            prvw.Style = BorderPreviewStyle.Column
            Border_Vertical.Enabled = False
            Border_Vertical.ImageIndex = 4
        ElseIf (theColumns > 1 Or theColumns = -1) And rStart <> -1 Then
            prvw.Style = BorderPreviewStyle.Row
            Border_Horizontal.Enabled = False
            Border_Horizontal.ImageIndex = 1
        Else
            prvw.Style = BorderPreviewStyle.Cell
            Preset_Inside.Enabled = False
            Border_Horizontal.Enabled = False
            Border_Vertical.Enabled = False
            Preset_Inside.ImageIndex = 2
            Border_Horizontal.ImageIndex = 1
            Border_Vertical.ImageIndex = 4
        End If
        ' The preview spread keeps one sheet per shape, chosen by the enum's numeric value, so the
        ' dummy cell coordinates used everywhere else refer to this sheet.
        Me.FpSpread1.ActiveSheetIndex = prvw.Style
        Dim border1 As FarPoint.Win.IBorder
        Dim border2 As FarPoint.Win.IBorder
        Dim border3 As FarPoint.Win.IBorder
        Dim border4 As FarPoint.Win.IBorder
        ' Whole columns: only the first column's border is sampled.
        If rStart = -1 Then
            border1 = theControl.ActiveSheet.Columns(cStart).Border
            border2 = Nothing
            border3 = Nothing
            border4 = Nothing
        ElseIf cStart = -1 Then
            ' Whole rows: only the first row's border is sampled.
            border1 = theControl.ActiveSheet.Rows(rStart).Border
            border2 = Nothing
            border3 = Nothing
            border4 = Nothing
        Else
            ' Ordinary cells: the four corner cells of the block are sampled. Example: start (3,
            ' 2) with 4 rows and 5 columns reads (3,2), (3,6), (6,2) and (6,6).
            border1 = theControl.ActiveSheet.Cells(rStart, cStart).Border
            border2 = theControl.ActiveSheet.Cells(rStart, cStart + cCount - 1).Border
            border3 = theControl.ActiveSheet.Cells(rStart + rCount - 1, cStart).Border
            border4 = theControl.ActiveSheet.Cells(rStart + rCount - 1, cStart + cCount - 1).Border
        End If

        ' Existing borders are copied only when the top-left one is a ComplexBorder; any other
        ' border type, or no border, leaves the dummy cells as they are.
        If TypeOf border1 Is FarPoint.Win.ComplexBorder Then
            ' In the dummy grid, (2,2) is the top-left, (2,4) the top-right, (4,2) the bottom-left
            ' and (4,4) the bottom-right. Only the corners that exist for the current shape are
            ' filled.
            If theRows = 1 And theColumns = 1 Then
                FpSpread1.ActiveSheet.Cells(2, 2).Border = border1
            ElseIf theRows = 1 Then
                FpSpread1.ActiveSheet.Cells(2, 2).Border = border1
                FpSpread1.ActiveSheet.Cells(2, 4).Border = border2
            ElseIf theColumns = 1 Then
                FpSpread1.ActiveSheet.Cells(2, 2).Border = border1
                FpSpread1.ActiveSheet.Cells(4, 2).Border = border3
            Else
                FpSpread1.ActiveSheet.Cells(2, 2).Border = border1
                FpSpread1.ActiveSheet.Cells(2, 4).Border = border2
                FpSpread1.ActiveSheet.Cells(4, 2).Border = border3
                FpSpread1.ActiveSheet.Cells(4, 4).Border = border4
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Returns localized text for a key, or Nothing when common.rm has not been set, so the style
    ''' list still fills without resources.
    ''' </summary>
    Private Function StyleText(ByVal key As String) As String
        If common.rm Is Nothing Then
            Return Nothing
        End If
        Return common.rm.GetString(key)
    End Function

    ''' <summary>
    ''' Localizes the captions, resets the outer sides and places the preview control. It then fills
    ''' and configures the style list, sets the default colour and sets the cursors of the preview
    ''' spread.
    ''' </summary>
    Private Sub BorderEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions keep their designer text when no resource manager is available.
        If common.rm IsNot Nothing Then
            Me.Text = common.rm.GetString("BorderEditor")
            BorderLabel_Presets.Text = common.rm.GetString("BorderLabel_Presets")
            BorderLineGroupBox.Text = common.rm.GetString("BorderLineGroupBox")
            BorderLabel_Color.Text = common.rm.GetString("BorderLabel_Color")
            BorderLabel_Style.Text = common.rm.GetString("BorderLabel_Style")
            BorderLabel_Border.Text = common.rm.GetString("BorderLabel_Border")
            BorderLabel_None.Text = common.rm.GetString("BorderLabel_None")
            BorderLabel_Outline.Text = common.rm.GetString("BorderLabel_Outline")
            BorderLabel_Inside.Text = common.rm.GetString("BorderLabel_Inside")
            BorderOkBtn.Text = common.rm.GetString("BorderOkBtn")
            BorderCancelBtn.Text = common.rm.GetString("BorderCancelBtn")
            BorderHelpBtn.Text = common.rm.GetString("BorderHelpBtn")
            BorderCustom_Border.Text = common.rm.GetString("BorderCustom_Border")
            BorderClear_BorderBtn.Text = common.rm.GetString("BorderClear_BorderBtn")
            BorderLabel_Notes.Text = common.rm.GetString("BorderLabel_Notes")
        End If

        ' Only the outer sides are reset here; the inside lines keep whatever their fields already
        ' hold.
        nRight = LineStyle.None
        nLeft = LineStyle.None
        nBottom = LineStyle.None
        nTop = LineStyle.None


        ' The preview control takes the bounds of Border_Preview, so it sits exactly where that
        ' placeholder is.
        prvw.Left = Border_Preview.Left
        prvw.Top = Border_Preview.Top
        prvw.Width = Border_Preview.Width
        prvw.Height = Border_Preview.Height
        prvw.Visible = True
        prvw.BackColor = System.Drawing.SystemColors.Control
        Controls.Add(prvw)

        ' Each item's image index equals its position, and that position becomes the LineStyle
        ' value when the item is picked. These fourteen entries must therefore stay in the order
        ' of the style enum.
        ListView_Style.Items.Add(StyleText("BorderLineStyle1"), 0)
        ListView_Style.Items.Add(StyleText("BorderLineStyle2"), 1)
        ListView_Style.Items.Add(StyleText("BorderLineStyle3"), 2)
        ListView_Style.Items.Add(StyleText("BorderLineStyle4"), 3)
        ListView_Style.Items.Add(StyleText("BorderLineStyle5"), 4)
        ListView_Style.Items.Add(StyleText("BorderLineStyle6"), 5)
        ListView_Style.Items.Add(StyleText("BorderLineStyle7"), 6)
        ListView_Style.Items.Add(StyleText("BorderLineStyle8"), 7)
        ListView_Style.Items.Add(StyleText("BorderLineStyle9"), 8)
        ListView_Style.Items.Add(StyleText("BorderLineStyle10"), 9)
        ListView_Style.Items.Add(StyleText("BorderLineStyle11"), 10)
        ListView_Style.Items.Add(StyleText("BorderLineStyle12"), 11)
        ListView_Style.Items.Add(StyleText("BorderLineStyle13"), 12)
        ListView_Style.Items.Add(StyleText("BorderLineStyle14"), 13)

        ListView_Style.MultiSelect = False
        ListView_Style.FullRowSelect = True
        ListView_Style.View = View.SmallIcon
        ListView_Style.HeaderStyle = ColumnHeaderStyle.None
        ListView_Style.LabelWrap = False

        ' Selecting the first item raises SelectedIndexChanged, which sets selStyle to the first
        ' style and highlights that item.
        ListView_Style.Items.Item(0).Selected = True

        ' Default colour for new sides; the toggle handlers compare stored colours against this
        ' swatch.
        StyleColor.BackColor = System.Drawing.SystemColors.WindowFrame

        ' The clear button, the custom button and the preview control are hidden, so the preview
        ' spread is the only editing surface shown.
        BorderClear_BorderBtn.Visible = False
        BorderCustom_Border.Visible = False
        prvw.Visible = False
        ' The preview spread shows the arrow cursor for every cursor type.
        FpSpread1.Cursor = System.Windows.Forms.Cursors.Arrow
        For i As Integer = 0 To 15
            FpSpread1.SetCursor(CType(i, CursorType), System.Windows.Forms.Cursors.Arrow)
        Next
        ListView_Style.Focus()
    End Sub

#Region " Style Controls "
    ''' <summary>
    ''' Keeps selStyle in step with the list and draws the picked item highlighted by hand.
    ''' </summary>
    Private Sub ListView_Style_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_Style.SelectedIndexChanged
        ' Events with no selection, such as the one raised when the old item is deselected, are
        ' ignored, so selStyle keeps its last value.
        If ListView_Style.SelectedIndices.Count > 0 Then
            ' The previous item, found by using the old selStyle as an index, is returned to
            ' normal colours before the switch.
            ListView_Style.Items(selStyle).BackColor = SystemColors.Window
            ListView_Style.Items(selStyle).ForeColor = SystemColors.WindowText
            ' The list position becomes the style value directly.
            selStyle = CType(ListView_Style.SelectedIndices.Item(0), LineStyle)
            ListView_Style.Items(selStyle).BackColor = SystemColors.Highlight
            ListView_Style.Items(selStyle).ForeColor = SystemColors.HighlightText
        End If
    End Sub

    ''' <summary>
    ''' Writes the edited border to the target sheet on OK. With no custom border, each captured
    ''' selection is classed as Cell, Row, Column or Range, and each of its cells gets a border
    ''' assembled from the preview sheet's dummy cells. Otherwise the custom border goes over the
    ''' start and count properties. Any missing dummy border is replaced by an all-None
    ''' ComplexBorder before its sides are read.
    ''' </summary>
    Private Sub ApplyBorderAlternate()
        Dim rv As Cell
        Dim cbRow, cbRbottom As ComplexBorder
        Dim cbR As ComplexBorder
        Dim letChange As BorderPreviewStyle
        Dim ruleset As IBorder
        ' No custom border: everything is derived from the preview sheet's dummy cells.
        If prvw.CustomBorderInternal Is Nothing Then
            For Each cr In cellranges
                ' First check to see which of the four cases: (Cell, Row, Column, Range) we have.
                If cr.ColumnCount > 1 And cr.RowCount > 1 Then
                    ' Example: a block of 3 rows by 4 columns is classed as Range.
                    letChange = BorderPreviewStyle.Range
                ElseIf (cr.Column = -1 And cr.ColumnCount = -1 And cr.RowCount >= 1) Or (cr.ColumnCount > 1 And cr.RowCount = 1) Then
                    letChange = BorderPreviewStyle.Row
                ElseIf (cr.Row = -1 And cr.RowCount = -1 And cr.ColumnCount >= 1) Or (cr.RowCount > 1 And cr.ColumnCount = 1) Then
                    ' Whole columns, or several rows in one column, are classed as Column;
                    ' anything else, including a single cell, is classed as Cell.
                    letChange = BorderPreviewStyle.Column
                Else
                    letChange = BorderPreviewStyle.Cell
                End If
                ' cr.RowCount represents how many rows are selected
                ' cr.ColumnCount represents how many Columns are selected
                ' cr.Row represents the row; cr.Column represents the Column;
                Select Case letChange
                    ' Single target cell: the preview's outer sides are folded onto that one cell,
                    ' whatever the preview shape.
                    Case BorderPreviewStyle.Cell
                        rv = theControl.ActiveSheet.Cells(cr.Row, cr.Column)
                        Select Case prvw.Style
                            Case BorderPreviewStyle.Cell
                                rv.Border = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                ' Continue For here moves to the next selection, because this
                                ' Select sits directly inside the For Each.
                                Continue For
                            ' Column preview: left, top and right come from the top dummy, and the
                            ' bottom comes from the bottom dummy.
                            Case BorderPreviewStyle.Column
                                cbRow = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                cbRbottom = FpSpread1.ActiveSheet.Cells(4, 2).Border
                                If noBorders = True Then
                                    cbR = Nothing
                                Else
                                    If IsNothing(cbRow) Then
                                        cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                    End If

                                    If IsNothing(cbRbottom) Then
                                        cbRbottom = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                    End If
                                    ' Example: if the top dummy has a thin left and top and the
                                    ' bottom dummy has a thick bottom, the cell gets a thin left
                                    ' and top, the top dummy's right and the thick bottom. The
                                    ' inside horizontal, stored as the top dummy's bottom, is
                                    ' dropped.
                                    cbR = New ComplexBorder(cbRow.Left, cbRow.Top, cbRow.Right, cbRbottom.Bottom)
                                End If
                                rv.Border = cbR
                                Continue For
                            ' Row preview: same fold, but the right side comes from the right
                            ' dummy.
                            Case BorderPreviewStyle.Row
                                cbRow = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                cbRbottom = FpSpread1.ActiveSheet.Cells(2, 4).Border
                                If noBorders = True Then
                                    cbR = Nothing
                                Else
                                    If IsNothing(cbRow) Then
                                        cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                    End If
                                    If IsNothing(cbRbottom) Then
                                        cbRbottom = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                    End If
                                    cbR = New ComplexBorder(cbRow.Left, cbRow.Top, cbRbottom.Right, cbRow.Bottom)
                                End If
                                rv.Border = cbR
                                Continue For
                            ' Range preview: left and top come from the top-left dummy, right and
                            ' bottom from the bottom-right dummy, so the inside lines are dropped.
                            Case BorderPreviewStyle.Range
                                cbRow = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                cbRbottom = FpSpread1.ActiveSheet.Cells(4, 4).Border
                                If noBorders = True Then
                                    cbR = Nothing
                                Else
                                    If IsNothing(cbRow) Then
                                        cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                    End If
                                    If IsNothing(cbRbottom) Then
                                        cbRbottom = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                    End If
                                    cbR = New ComplexBorder(cbRow.Left, cbRow.Top, cbRbottom.Right, cbRbottom.Bottom)
                                End If
                                rv.Border = cbR
                                Continue For
                            ' Any other preview shape leaves the cell unchanged.
                            Case Else
                                Continue For
                        End Select

                    ' Column target with several rows. The first, middle and last cells each take
                    ' their own combination, so two neighbours do not both draw the line between
                    ' them.
                    Case BorderPreviewStyle.Column
                        ' Whole columns receive the top dummy's border as a column border and skip
                        ' the per-cell loop.
                        If cr.RowCount = -1 Then
                            'For columns only apply one border.
                            For c As Integer = 1 To cr.ColumnCount
                                theControl.ActiveSheet.Columns(cr.Column + c - 1).Border = FpSpread1.ActiveSheet.Cells(2, 2).Border
                            Next
                            Continue For
                        End If
                        'Depending how many rows it has.
                        For r As Integer = 1 To cr.RowCount
                            ' First row. Continue For inside this loop moves to the next row, not
                            ' the next selection. Preview shapes other than Column and Range match
                            ' no case here, so the cell is left unchanged.
                            If r = 1 Then
                                rv = theControl.ActiveSheet.Cells(cr.Row, cr.Column)
                                Select Case prvw.Style
                                    'this is the begining border.
                                    'This has to be the TopEdge of the Current preview.
                                    Case BorderPreviewStyle.Column
                                        ' Column preview: the top dummy already holds left, top,
                                        ' right, and the inside horizontal as its bottom.
                                        cbR = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                        rv.Border = cbR
                                        Continue For
                                    Case BorderPreviewStyle.Range
                                        cbRow = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                        cbRbottom = FpSpread1.ActiveSheet.Cells(2, 4).Border
                                        If noBorders = True Then
                                            cbR = Nothing
                                        Else
                                            If IsNothing(cbRow) Then
                                                cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            If IsNothing(cbRbottom) Then
                                                cbRbottom = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            ' Range preview: left and top come from the top-left
                                            ' dummy, right and bottom from the top-right dummy.
                                            cbR = New ComplexBorder(cbRow.Left, cbRow.Top, cbRbottom.Right, cbRbottom.Bottom)
                                        End If
                                        rv.Border = cbR
                                        Continue For

                                End Select
                            ElseIf r = cr.RowCount Then
                                ' Last row, which carries the bottom edge.
                                rv = theControl.ActiveSheet.Cells(cr.Row + r - 1, cr.Column)
                                Select Case prvw.Style
                                    'This is the last row.
                                    'So represent the Bottom Edge of the preview
                                    Case BorderPreviewStyle.Column
                                        cbR = FpSpread1.ActiveSheet.Cells(4, 2).Border
                                        rv.Border = cbR
                                        Continue For
                                    Case BorderPreviewStyle.Range
                                        cbRow = FpSpread1.ActiveSheet.Cells(4, 2).Border
                                        cbRbottom = FpSpread1.ActiveSheet.Cells(4, 4).Border
                                        If noBorders = True Then
                                            cbR = Nothing
                                        Else
                                            If IsNothing(cbRow) Then
                                                cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            If IsNothing(cbRbottom) Then
                                                cbRbottom = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            ' Top is None because the row above already draws that
                                            ' line as its bottom.
                                            cbR = New ComplexBorder(cbRow.Left, New ComplexBorderSide(ComplexBorderSideStyle.None), cbRbottom.Right, cbRbottom.Bottom)
                                        End If
                                        rv.Border = cbR
                                        Continue For
                                End Select

                            Else
                                'This is the other more inner rows represent the Inside Horizontal view.
                                rv = theControl.ActiveSheet.Cells(cr.Row + r - 1, cr.Column)
                                ' Middle rows take the inside horizontal as their bottom and leave
                                ' their top to the row above.
                                Select Case prvw.Style
                                    Case BorderPreviewStyle.Column
                                        cbRow = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                        If noBorders = True Then
                                            cbR = cbRow
                                        Else
                                            If IsNothing(cbRow) Then
                                                cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If

                                            ' Example with three rows in a Column preview: row 1
                                            ' gets the top dummy, row 2 gets its left, right and
                                            ' bottom with no top, and row 3 gets the bottom dummy.
                                            cbR = New ComplexBorder(cbRow.Left, New ComplexBorderSide(ComplexBorderSideStyle.None), cbRow.Right, cbRow.Bottom)
                                        End If
                                        rv.Border = cbR
                                        Continue For
                                    Case BorderPreviewStyle.Range


                                        cbRow = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                        cbRbottom = FpSpread1.ActiveSheet.Cells(2, 4).Border
                                        If noBorders = True Then
                                            cbR = Nothing
                                        Else
                                            If IsNothing(cbRow) Then
                                                cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            If IsNothing(cbRbottom) Then
                                                cbRbottom = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            ' Range preview for a middle row: left comes from the
                                            ' top-left dummy, top is None, and right and bottom
                                            ' come from the top-right dummy.
                                            cbR = New ComplexBorder(cbRow.Left, New ComplexBorderSide(ComplexBorderSideStyle.None), cbRbottom.Right, cbRbottom.Bottom)
                                        End If
                                        rv.Border = cbR
                                        Continue For
                                End Select
                            End If

                        Next

                    ' Row target. It follows the same scheme turned sideways: columns take the
                    ' place of rows, and the inside vertical is carried as each cell's right side.
                    Case BorderPreviewStyle.Row
                        ' Whole rows receive the top dummy's border as a row border and skip the
                        ' per-cell loop.
                        If cr.ColumnCount = -1 Then
                            'for Rows only apply one border
                            For r As Integer = 1 To cr.RowCount
                                theControl.ActiveSheet.Rows(cr.Row + r - 1).Border = FpSpread1.ActiveSheet.Cells(2, 2).Border
                            Next
                            Continue For
                        End If

                        For c As Integer = 1 To cr.ColumnCount
                            If c = 1 Then
                                rv = theControl.ActiveSheet.Cells(cr.Row, cr.Column)
                                'this is the begining Column.
                                'This has to be the LeftEdge of the preview
                                Select Case prvw.Style
                                    Case BorderPreviewStyle.Row
                                        ' Row preview: the left dummy holds left, top and bottom,
                                        ' and the inside vertical as its right.
                                        cbR = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                        rv.Border = cbR
                                        Continue For
                                    Case BorderPreviewStyle.Range
                                        cbRow = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                        cbRbottom = FpSpread1.ActiveSheet.Cells(4, 2).Border
                                        If noBorders = True Then
                                            cbR = Nothing
                                        Else
                                            If IsNothing(cbRow) Then
                                                cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            If IsNothing(cbRbottom) Then
                                                cbRbottom = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            ' Range preview for the first column: left and top
                                            ' come from the top-left dummy, right and bottom from
                                            ' the bottom-left dummy.
                                            cbR = New ComplexBorder(cbRow.Left, cbRow.Top, cbRbottom.Right, cbRbottom.Bottom)
                                        End If
                                        rv.Border = cbR
                                        Continue For
                                End Select
                            ElseIf c = cr.ColumnCount Then
                                ' Last column, which carries the right edge.
                                rv = theControl.ActiveSheet.Cells(cr.Row, cr.Column + c - 1)
                                'this is the last Column.
                                'It represents the right side of the preview.
                                Select Case prvw.Style
                                    Case BorderPreviewStyle.Row
                                        ' Row preview: the right dummy supplies the whole border.
                                        cbR = FpSpread1.ActiveSheet.Cells(2, 4).Border
                                        rv.Border = cbR
                                        Continue For
                                    Case BorderPreviewStyle.Range
                                        cbRow = FpSpread1.ActiveSheet.Cells(2, 4).Border
                                        cbRbottom = FpSpread1.ActiveSheet.Cells(4, 4).Border
                                        If noBorders = True Then
                                            cbR = Nothing
                                        Else
                                            If IsNothing(cbRow) Then
                                                cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            If IsNothing(cbRbottom) Then
                                                cbRbottom = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            ' Left is None because the previous column draws that
                                            ' line as its right.
                                            cbR = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None), cbRow.Top, cbRbottom.Right, cbRbottom.Bottom)
                                        End If
                                        rv.Border = cbR
                                        Continue For
                                End Select
                            Else
                                'This the the other more inside columns of the range.
                                'The border matched will be the inside vertical
                                rv = theControl.ActiveSheet.Cells(cr.Row, cr.Column + c - 1)
                                ' Middle columns: left is None, so each line between columns comes
                                ' from the left neighbour's right side.
                                Select Case prvw.Style
                                    Case BorderPreviewStyle.Row
                                        cbRow = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                        If noBorders = True Then
                                            cbR = cbRow
                                        Else
                                            If IsNothing(cbRow) Then
                                                cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            cbR = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None), cbRow.Top, cbRow.Right, cbRow.Bottom)
                                        End If
                                        rv.Border = cbR
                                        Continue For
                                    Case BorderPreviewStyle.Range
                                        cbRow = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                        cbRbottom = FpSpread1.ActiveSheet.Cells(4, 2).Border
                                        If noBorders = True Then
                                            cbR = Nothing
                                        Else
                                            If IsNothing(cbRow) Then
                                                cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            If IsNothing(cbRbottom) Then
                                                cbRbottom = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            ' Range preview for a middle column: top comes from
                                            ' the top-left dummy, and right and bottom come from
                                            ' the bottom-left dummy.
                                            cbR = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None), cbRow.Top, cbRbottom.Right, cbRbottom.Bottom)
                                        End If
                                        rv.Border = cbR
                                        Continue For
                                End Select
                            End If
                        Next

                        'This the range case. It is a special case because the 4 intersections of the matrix.
                    Case BorderPreviewStyle.Range
                        ' Range target: prvw.Style is not consulted here. Each cell is classed by
                        ' its position in the block. Corners copy the matching dummy. Every other
                        ' cell leaves its left, its top or both as None and takes its right and
                        ' bottom from a dummy, so the line between neighbours comes from the cell
                        ' above or to the left.
                        For r As Integer = 1 To cr.RowCount
                            For c As Integer = 1 To cr.ColumnCount
                                ' Example with 3 rows and 3 columns: (1,1), (1,3), (3,1) and (3,3)
                                ' copy the four dummies. (1,2) is a top-edge cell, (2,1) a
                                ' left-edge cell, (2,3) a right-edge cell, (3,2) a bottom-edge
                                ' cell and (2,2) an interior cell.
                                If r = 1 And c = 1 Then
                                    rv = theControl.ActiveSheet.Cells(cr.Row, cr.Column)
                                    cbR = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                    rv.Border = cbR
                                ElseIf r = 1 And c = cr.ColumnCount Then
                                    rv = theControl.ActiveSheet.Cells(cr.Row, cr.Column + c - 1)
                                    cbR = FpSpread1.ActiveSheet.Cells(2, 4).Border
                                    rv.Border = cbR
                                ElseIf r = 1 And c < cr.ColumnCount Then
                                    rv = theControl.ActiveSheet.Cells(cr.Row, cr.Column + c - 1)
                                    'this is the regular Columnrange inside. So only the the top border is taken 
                                    'from the TL intersection if applicable.
                                    cbRow = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                    ' noBorders passes the top-left dummy through unchanged, and
                                    ' that dummy is Nothing after the None preset.
                                    If noBorders = True Then
                                        cbR = cbRow
                                    Else
                                        If IsNothing(cbRow) Then
                                            cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                        End If
                                        cbR = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None), cbRow.Top, cbRow.Right, cbRow.Bottom)
                                    End If
                                    rv.Border = cbR
                                ElseIf c = 1 And r = cr.RowCount Then
                                    rv = theControl.ActiveSheet.Cells(cr.Row + r - 1, cr.Column)
                                    ' Bottom-left corner copies the bottom-left dummy as it
                                    ' stands.
                                    cbR = FpSpread1.ActiveSheet.Cells(4, 2).Border
                                    rv.Border = cbR
                                ElseIf c = cr.ColumnCount And r = cr.RowCount Then
                                    rv = theControl.ActiveSheet.Cells(cr.Row + r - 1, cr.Column + c - 1)
                                    cbR = FpSpread1.ActiveSheet.Cells(4, 4).Border
                                    rv.Border = cbR
                                ElseIf c = 1 And r < cr.RowCount Then
                                    rv = theControl.ActiveSheet.Cells(cr.Row + r - 1, cr.Column)
                                    'this is a Row range inside . So only the the left border is taken 
                                    'from the TL inter section if applicable.
                                    cbRow = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                    If noBorders = True Then
                                        cbR = cbRow
                                    Else
                                        If IsNothing(cbRow) Then
                                            cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                        End If
                                        ' Left-edge cell: keeps left, right and bottom from the
                                        ' top-left dummy, with no top.
                                        cbR = New ComplexBorder(cbRow.Left, New ComplexBorderSide(ComplexBorderSideStyle.None), cbRow.Right, cbRow.Bottom)
                                    End If
                                    rv.Border = cbR
                                ElseIf c = cr.ColumnCount And r < cr.RowCount Then
                                    rv = theControl.ActiveSheet.Cells(cr.Row + r - 1, cr.Column + c - 1)
                                    cbRow = FpSpread1.ActiveSheet.Cells(2, 4).Border
                                    If noBorders = True Then
                                        cbR = cbRow
                                    Else
                                        If IsNothing(cbRow) Then
                                            cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                        End If
                                        ' Right-edge cell: only right and bottom, taken from the
                                        ' top-right dummy.
                                        cbR = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None), New ComplexBorderSide(ComplexBorderSideStyle.None), cbRow.Right, cbRow.Bottom)
                                    End If
                                    rv.Border = cbR
                                Else
                                    ' Bottom-edge cell between the corners: right and bottom come
                                    ' from the bottom-left dummy.
                                    If r = cr.RowCount And c < cr.ColumnCount Then
                                        rv = theControl.ActiveSheet.Cells(cr.Row + r - 1, cr.Column + c - 1)

                                        cbRow = FpSpread1.ActiveSheet.Cells(4, 2).Border
                                        If noBorders = True Then
                                            cbR = cbRow
                                        Else
                                            If IsNothing(cbRow) Then
                                                cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                            End If
                                            cbR = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None), New ComplexBorderSide(ComplexBorderSideStyle.None), cbRow.Right, cbRow.Bottom)
                                        End If
                                        rv.Border = cbR
                                    Else
                                        ' Interior cell: right and bottom come from the top-left
                                        ' dummy, which carries the inside vertical and horizontal.
                                        If r < cr.RowCount And c < cr.ColumnCount Then
                                            rv = theControl.ActiveSheet.Cells(cr.Row + r - 1, cr.Column + c - 1)
                                            cbRow = FpSpread1.ActiveSheet.Cells(2, 2).Border
                                            If noBorders = True Then
                                                cbR = cbRow
                                            Else
                                                If IsNothing(cbRow) Then
                                                    cbRow = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None))
                                                End If
                                                cbR = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None), New ComplexBorderSide(ComplexBorderSideStyle.None), cbRow.Right, cbRow.Bottom)
                                            End If
                                            rv.Border = cbR
                                        End If
                                    End If
                                End If
                            Next
                        Next
                End Select
            Next
        Else
            ' Custom border set: it is applied as a single border, ignoring the captured
            ' selections and using the start and count properties.
            ruleset = prvw.CustomBorderInternal
            ' Outline takes priority over Inside. When neither flag is set, the border goes on
            ' each whole column, each whole row or each cell of the target.
            If prvw.Outline = True Then
                Dim r1 As New FarPoint.Win.Spread.Model.CellRange(Me.rStart, Me.cStart, Me.rCount, Me.cCount)
                theControl.ActiveSheet.SetOutlineBorder(r1, ruleset)
            ElseIf (prvw.Inside = True) Then
                Dim r1 As New FarPoint.Win.Spread.Model.CellRange(Me.rStart, Me.cStart, Me.rCount, Me.cCount)
                theControl.ActiveSheet.SetInsideBorder(r1, ruleset)
            ElseIf rStart = -1 Then
                ' Example: StartRow -1, StartColumn 2 and ColumnCount 3 set columns 2, 3 and 4.
                For r As Integer = cStart To cStart + cCount - 1
                    theControl.ActiveSheet.Columns(r).Border = ruleset
                Next
            ElseIf cStart = -1 Then
                For r As Integer = rStart To rStart + rCount - 1
                    theControl.ActiveSheet.Rows(r).Border = ruleset
                Next
            Else
                For r As Integer = rStart To rStart + rCount - 1
                    For c As Integer = cStart To cStart + cCount - 1
                        theControl.ActiveSheet.Cells(r, c).Border = ruleset
                    Next
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies one border over the start and count range. The border is Nothing when clearing,
    ''' otherwise the preview control's built border or its custom border. In the code shown it is
    ''' called only from the clear button, with clear set.
    ''' </summary>
    Private Sub ApplyBorder(ByVal clear As Boolean)
        Dim ruleset As IBorder
        If clear Then
            ruleset = Nothing
        ElseIf prvw.CustomBorderInternal Is Nothing Then
            ruleset = prvw.BorderInternal
        Else
            ruleset = prvw.CustomBorderInternal
        End If

        ' Same routing as the custom branch of ApplyBorderAlternate: outline first, then inside,
        ' then each whole column, whole row or cell.
        If prvw.Outline = True Then
            Dim r1 As New FarPoint.Win.Spread.Model.CellRange(Me.rStart, Me.cStart, Me.rCount, Me.cCount)
            theControl.ActiveSheet.SetOutlineBorder(r1, ruleset)
        ElseIf (prvw.Inside = True) Then
            Dim r1 As New FarPoint.Win.Spread.Model.CellRange(Me.rStart, Me.cStart, Me.rCount, Me.cCount)
            theControl.ActiveSheet.SetInsideBorder(r1, ruleset)
        Else
            If rStart = -1 Then
                For r As Integer = cStart To cStart + cCount - 1
                    theControl.ActiveSheet.Columns(r).Border = ruleset
                Next
            ElseIf cStart = -1 Then
                For r As Integer = rStart To rStart + rCount - 1
                    theControl.ActiveSheet.Rows(r).Border = ruleset
                Next
            Else
                ' Example: StartRow 1, StartColumn 0, RowCount 2 and ColumnCount 2 touch cells
                ' (1,0), (1,1), (2,0) and (2,1).
                For r As Integer = rStart To rStart + rCount - 1
                    For c As Integer = cStart To cStart + cCount - 1
                        theControl.ActiveSheet.Cells(r, c).Border = ruleset
                    Next
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' OK writes the borders to the target before setting DialogResult, which closes the form when
    ''' it is shown modally.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderOkBtn.Click
        ApplyBorderAlternate()
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Lets the user pick the swatch colour used for each new side. Sides already set keep their
    ''' colour. Because the toggles compare colours, clicking a set side after a colour change
    ''' re-applies it in the new colour instead of clearing it.
    ''' </summary>
    Private Sub StyleColorSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StyleColorSelect.Click
        Dim dlgColor As New ColorDialog
        dlgColor.AllowFullOpen = True
        dlgColor.AnyColor = True
        dlgColor.Color = StyleColor.BackColor
        If dlgColor.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Named colours show their name in the swatch; other colours leave it blank.
            If dlgColor.Color.IsNamedColor = True Then
                StyleColor.Text = dlgColor.Color.Name
            Else
                StyleColor.Text = Nothing
            End If
            StyleColor.BackColor = dlgColor.Color
        End If
        ' Repaints the preview even when the colour dialog was cancelled.
        prvw.Invalidate()
    End Sub

#End Region

    ''' <summary>
    ''' A custom border is the picked line style and colour on every side of the target, applied
    ''' as one border over the dialog's start and counts. The four sides are marked Custom, so
    ''' PreviewUpdate leaves the preview control and its custom border alone.
    ''' </summary>
    Private Sub Custom_Border_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        noBorders = False
        nTop = LineStyle.Custom
        nBottom = LineStyle.Custom
        nLeft = LineStyle.Custom
        nRight = LineStyle.Custom
        ' From here on ApplyBorderAlternate takes its custom branch and ignores the preview sheet,
        ' because this field is no longer Nothing.
        prvw.CustomBorderInternal = New ComplexBorder(New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor))
    End Sub

    ''' <summary>
    ''' Clears the borders over the start and count range directly on the target, then closes. The
    ''' Cancel result set here does not mean the target is untouched.
    ''' </summary>
    Private Sub Clear_Border_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderClear_BorderBtn.Click
        ApplyBorder(True)
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Removes the border of each dummy cell that the current preview shape uses.
    ''' </summary>
    Private Sub btnNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cb As Cell
        Select Case prvw.Style
            Case BorderPreviewStyle.Cell
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cb.Border = Nothing
            Case BorderPreviewStyle.Column
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cb.Border = Nothing
                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                cb.Border = Nothing
            Case BorderPreviewStyle.Row
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cb.Border = Nothing
                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cb.Border = Nothing
            Case BorderPreviewStyle.Range
                'The dummy borders are at left top of range.
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cb.Border = Nothing

                'The dummy borders are at left bottom of range.
                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                cb.Border = Nothing

                'The dummy borders are at right top of range.
                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cb.Border = Nothing

                'The dummy borders are at right bottom of range.
                cb = FpSpread1.ActiveSheet.Cells(4, 4)
                cb.Border = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Draws the outline on the dummy cells. Outer sides get the picked style and colour. A side
    ''' facing inward keeps its current value where it carries an inside line, or is forced to None
    ''' where that line belongs to a neighbour.
    ''' </summary>
    Private Sub btnOutSide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cb As Cell
        Dim cbR As ComplexBorder
        Dim cbL, cbT, cbRt, cbB As ComplexBorderSide
        Select Case prvw.Style
            Case BorderPreviewStyle.Cell
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                ' Single cell: all four sides get the same new ComplexBorderSide.
                cb.Border = New ComplexBorder(New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor))
            Case BorderPreviewStyle.Column
                'The dummy borders are at left top of range.
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                ' The top dummy of a Column preview keeps its bottom, which holds the inside
                ' horizontal.
                cbR = cb.Border
                cbL = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cbT = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cbRt = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                If IsNothing(cbR) Then
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbB = cbR.Bottom
                End If
                cb.Border = New ComplexBorder(cbL, cbT, cbRt, cbB)
                'The dummy borders are at left bottom of range.
                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                cbR = cb.Border
                cbL = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                ' The bottom dummy's top is None, because the line between the two dummies belongs
                ' to the top one.
                cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cbRt = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cbB = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbL, cbT, cbRt, cbB)

            Case BorderPreviewStyle.Row
                'The dummy borders are at left top of range.
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                cbL = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cbT = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                If IsNothing(cbR) Then
                    cbRt = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbRt = cbR.Right
                End If
                cbB = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbL, cbT, cbRt, cbB)

                'The dummy borders are at right top of range.
                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cbR = cb.Border
                ' The right dummy's left is None, because the inside vertical lives on the left
                ' dummy's right side.
                cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cbT = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cbRt = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cbB = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbL, cbT, cbRt, cbB)
            ' Range preview: each corner gets its two outer sides. The top-left keeps its right
            ' and bottom, which are the inside lines; the top-right keeps its bottom; the
            ' bottom-left keeps its right. Every other inward side is None.
            Case BorderPreviewStyle.Range
                'The dummy borders are at left top of range.
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                cbL = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cbT = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                If IsNothing(cbR) Then
                    cbRt = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbRt = cbR.Right
                    cbB = cbR.Bottom
                End If
                cb.Border = New ComplexBorder(cbL, cbT, cbRt, cbB)

                'The dummy borders are at right top of range.
                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cbR = cb.Border
                cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cbT = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cbRt = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                If IsNothing(cbR) Then
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbB = cbR.Bottom
                End If
                cb.Border = New ComplexBorder(cbL, cbT, cbRt, cbB)

                'The dummy borders are at left bottom of range.
                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                cbR = cb.Border
                cbL = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                If IsNothing(cbR) Then
                    cbRt = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbRt = cbR.Right
                End If
                cbB = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbL, cbT, cbRt, cbB)

                'The dummy borders are at right bottom of range.
                cb = FpSpread1.ActiveSheet.Cells(4, 4)
                cbR = cb.Border
                cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cbRt = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cbB = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbL, cbT, cbRt, cbB)
        End Select
    End Sub

    ''' <summary>
    ''' Draws the inside lines on the preview sheet. The horizontal goes on the bottom of the top
    ''' dummies and the vertical on the right of the left dummies, while the partner cells' facing
    ''' sides are set to None. Outer sides keep their current value, or None when a dummy has no
    ''' border yet. Nothing happens in Cell preview.
    ''' </summary>
    Private Sub btnInSide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cb As Cell
        Dim cbT, cbL, cbR, cbB As ComplexBorderSide
        Dim cbBorder As ComplexBorder
        Select Case prvw.Style
            Case BorderPreviewStyle.Column
                'The Middle Line is part of the top dummy border

                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbBorder = cb.Border
                ' The new inside horizontal becomes the top dummy's bottom.
                cbB = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                If IsNothing(cbBorder) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbR = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbBorder.Left
                    cbT = cbBorder.Top
                    cbR = cbBorder.Right
                End If
                cb.Border = New ComplexBorder(cbL, cbT, cbR, cbB)


                'The dummy borders are at left bottom of range.
                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                cbBorder = cb.Border
                If IsNothing(cbBorder) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbR = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbBorder.Left
                    cbR = cbBorder.Right
                    cbB = cbBorder.Bottom
                End If
                ' The bottom dummy's top stays None, so the line is drawn only by the top dummy.
                cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbL, cbT, cbR, cbB)
            Case BorderPreviewStyle.Row
                'The Middle Line is part of the left dummy border
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbBorder = cb.Border

                cbR = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                If IsNothing(cbBorder) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbBorder.Left
                    cbT = cbBorder.Top
                    cbB = cbBorder.Bottom
                End If
                cb.Border = New ComplexBorder(cbL, cbT, cbR, cbB)


                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cbBorder = cb.Border
                If IsNothing(cbBorder) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbR = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbBorder.Top
                    cbR = cbBorder.Right
                    cbB = cbBorder.Bottom
                End If
                cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbL, cbT, cbR, cbB)
            Case BorderPreviewStyle.Range
                'The Middle Lines are part of the top left dummy border
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbBorder = cb.Border
                ' The top-left dummy gets both inside lines at once.
                cbB = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cbR = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                If IsNothing(cbBorder) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbBorder.Left
                    cbT = cbBorder.Top
                End If
                cb.Border = New ComplexBorder(cbL, cbT, cbR, cbB)


                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cbBorder = cb.Border
                If IsNothing(cbBorder) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbR = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbBorder.Top
                    cbR = cbBorder.Right
                End If
                ' Top-right: left is None, and the bottom continues the inside horizontal across
                ' the second column.
                cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cbB = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbL, cbT, cbR, cbB)
                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                cbBorder = cb.Border
                If IsNothing(cbBorder) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbBorder.Left
                    cbB = cbBorder.Bottom
                End If
                cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cbR = New ComplexBorderSide(CType(selStyle, Short), StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbL, cbT, cbR, cbB)
                cb = FpSpread1.ActiveSheet.Cells(4, 4)
                cbBorder = cb.Border
                If IsNothing(cbBorder) Then
                    cbR = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbR = cbBorder.Right
                    cbB = cbBorder.Bottom
                End If
                cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbL, cbT, cbR, cbB)
        End Select
    End Sub

    ''' <summary>
    ''' Sets the top edge, from nTop and clrTop, on the dummy cells along the top of the current
    ''' preview shape. Each cell keeps its other sides, or uses None when it has no border yet.
    ''' </summary>
    Private Sub btnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cb As Cell
        Dim cbR As ComplexBorder
        Dim cbL, cbT, cbB As ComplexBorderSide
        ' Built once before the Select, so every top cell receives the same new side.
        Dim cbT2 As New ComplexBorderSide(CType(nTop, Short), clrTop)

        Select Case prvw.Style
            Case BorderPreviewStyle.Cell, BorderPreviewStyle.Column
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbR.Left
                    cbB = cbR.Bottom
                    cbT = cbR.Right
                End If
                ' Arguments run left, top, right, bottom: the new top goes second, and the cell's
                ' old right is passed through in the third slot.
                cb.Border = New ComplexBorder(cbL, cbT2, cbT, cbB)
                Exit Select
            Case BorderPreviewStyle.Row, BorderPreviewStyle.Range
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbR.Left
                    cbB = cbR.Bottom
                    cbT = cbR.Right
                End If
                cb.Border = New ComplexBorder(cbL, cbT2, cbT, cbB)

                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbR.Right
                    cbB = cbR.Bottom
                End If
                ' The top-right dummy's left is forced to None, matching the rule that the inside
                ' vertical lives on the left dummy.
                cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbL, cbT2, cbT, cbB)
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Sets the inside horizontal, from nHorz and clrHorz, as the bottom of the top dummy cells,
    ''' and forces the top of the cells below to None. Cell and Row previews have no inside
    ''' horizontal and are skipped.
    ''' </summary>
    Private Sub btnMiddleRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cb As Cell
        Dim cbR As ComplexBorder
        ' cbT2 starts as the new line and is reused further down to carry the lower cells'
        ' existing bottom.
        Dim cbT2 As New ComplexBorderSide(CType(nHorz, Short), clrHorz)
        Dim cbT, cbB, cbL As ComplexBorderSide
        Select Case prvw.Style
            Case BorderPreviewStyle.Column
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbR.Left
                    cbL = cbR.Top
                    cbB = cbR.Right
                End If
                ' Arguments run left, top, right, bottom, so the new line becomes the bottom.
                cb.Border = New ComplexBorder(cbT, cbL, cbB, cbT2)

                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    ' From here on cbT2 holds the bottom dummy's own bottom edge, not the new
                    ' line.
                    cbT2 = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbR.Left
                    cbB = cbR.Right
                    cbT2 = cbR.Bottom
                End If
                cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbT, cbL, cbB, cbT2)
                Exit Select
            Case BorderPreviewStyle.Range

                'The Middle Line is part of Top Left Border
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbR.Left
                    cbB = cbR.Right
                    cbL = cbR.Top
                End If
                cb.Border = New ComplexBorder(cbT, cbL, cbB, cbT2)

                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbR.Top
                    cbB = cbR.Right
                End If
                ' Top-right: keeps its top and right, drops its left to None and also takes the
                ' new line as its bottom, so the horizontal spans both columns.
                cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbT, cbL, cbB, cbT2)

                ' Written after both top dummies, because cbT2 is overwritten here with the
                ' bottom-left's own bottom.
                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT2 = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbR.Left
                    cbB = cbR.Right
                    cbT2 = cbR.Bottom
                End If
                cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbT, cbL, cbB, cbT2)

                cb = FpSpread1.ActiveSheet.Cells(4, 4)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT2 = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbB = cbR.Right
                    cbT2 = cbR.Bottom
                End If
                cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbT, cbL, cbB, cbT2)

                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Sets the bottom edge, from nBottom and clrBottom, on the dummy cells along the bottom of the
    ''' current preview shape.
    ''' </summary>
    Private Sub btnBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cb As Cell
        Dim cbR As ComplexBorder
        Dim cbT2 As New ComplexBorderSide(CType(nBottom, Short), clrBottom)
        Dim cbT, cbB, cbL As ComplexBorderSide
        Select Case prvw.Style
            Case BorderPreviewStyle.Cell
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbR.Left
                    cbB = cbR.Top
                    cbL = cbR.Right
                End If
                cb.Border = New ComplexBorder(cbT, cbB, cbL, cbT2)
                Exit Select
            Case BorderPreviewStyle.Column
                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                cbR = cb.Border
                ' The bottom dummy's top is forced to None, because the inside horizontal is owned
                ' by the top dummy.
                cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                If IsNothing(cbR) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbR.Left
                    cbL = cbR.Right
                End If
                cb.Border = New ComplexBorder(cbT, cbB, cbL, cbT2)
                Exit Select
            Case BorderPreviewStyle.Row
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbR.Left
                    cbB = cbR.Top
                    cbL = cbR.Right
                End If
                cb.Border = New ComplexBorder(cbT, cbB, cbL, cbT2)

                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbR.Right
                    cbB = cbR.Top
                End If
                cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbT, cbB, cbL, cbT2)
                Exit Select
            Case BorderPreviewStyle.Range
                ' Range preview: both bottom dummies get the new bottom. The bottom-left loses its
                ' top, and the bottom-right loses both its left and its top to None.
                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                'This is the bottom of an EdgeBorder.
                cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbR.Left
                    cbL = cbR.Right
                End If
                cb.Border = New ComplexBorder(cbT, cbB, cbL, cbT2)

                cb = FpSpread1.ActiveSheet.Cells(4, 4)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbR.Right
                End If
                cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbT, cbB, cbL, cbT2)
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Sets the left edge, from nLeft and clrLeft, on the dummy cells down the left of the current
    ''' preview shape.
    ''' </summary>
    Private Sub btnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cb As Cell
        Dim cbR As ComplexBorder
        Dim cbT2 As New ComplexBorderSide(CType(nLeft, Short), clrLeft)
        Dim cbT, cbB, cbL As ComplexBorderSide
        Select Case prvw.Style
            Case BorderPreviewStyle.Row, BorderPreviewStyle.Cell
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbB = cbR.Top
                    cbL = cbR.Bottom
                    cbT = cbR.Right
                End If
                ' Arguments run left, top, right, bottom: the new side comes first, followed by
                ' the old top, right and bottom.
                cb.Border = New ComplexBorder(cbT2, cbB, cbT, cbL)
                Exit Select
            Case BorderPreviewStyle.Column, BorderPreviewStyle.Range
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbB = cbR.Top
                    cbL = cbR.Bottom
                    cbT = cbR.Right
                End If
                cb.Border = New ComplexBorder(cbT2, cbB, cbT, cbL)

                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbR.Right
                    cbL = cbR.Bottom
                End If
                ' The lower-left dummy's top is None, as in the other edge helpers.
                cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbT2, cbB, cbT, cbL)
                Exit Select

        End Select
    End Sub

    ''' <summary>
    ''' Sets the inside vertical, from nVert and clrVert, as the right side of the left dummy cells,
    ''' and forces the left of the right-hand cells to None. Cell and Column previews are skipped.
    ''' </summary>
    Private Sub btnCenterCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cb As Cell
        Dim cbR As ComplexBorder
        Dim cbT2 As New ComplexBorderSide(CType(nVert, Short), clrVert)
        Dim cbT, cbB, cbL As ComplexBorderSide
        Select Case prvw.Style
            Case BorderPreviewStyle.Row
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbB = cbR.Left
                    cbL = cbR.Top
                    cbT = cbR.Bottom
                End If
                ' The new vertical goes in the right slot; the old left, top and bottom are kept.
                cb.Border = New ComplexBorder(cbB, cbL, cbT2, cbT)


                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT2 = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbR.Top
                    ' cbT2 is reused to carry the right dummy's existing right edge, so that edge
                    ' survives.
                    cbT2 = cbR.Right
                    cbT = cbR.Bottom
                End If
                cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbB, cbL, cbT2, cbT)
                Exit Select
            Case BorderPreviewStyle.Range
                'The actual center comes in a column.
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbB = cbR.Left
                    cbT = cbR.Bottom
                    cbL = cbR.Top
                End If
                cb.Border = New ComplexBorder(cbB, cbL, cbT2, cbT)


                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)

                Else
                    cbB = cbR.Left
                    cbT = cbR.Bottom
                End If
                cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbB, cbL, cbT2, cbT)

                ' The top-right is written after the bottom-left, because cbT2 still holds the new
                ' vertical until this point.
                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT2 = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbR.Top
                    cbT2 = cbR.Right
                    cbT = cbR.Bottom
                End If
                cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbB, cbL, cbT2, cbT)

                cb = FpSpread1.ActiveSheet.Cells(4, 4)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbT2 = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT2 = cbR.Right
                    cbT = cbR.Bottom
                End If
                cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbB, cbL, cbT2, cbT)
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Sets the right edge, from nRight and clrRight, on the dummy cells down the right of the
    ''' current preview shape.
    ''' </summary>
    Private Sub btnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cb As Cell
        Dim cbR As ComplexBorder
        Dim cbT2 As New ComplexBorderSide(CType(nRight, Short), clrRight)
        Dim cbT, cbB, cbL As ComplexBorderSide
        Select Case prvw.Style
            Case BorderPreviewStyle.Cell
                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbB = cbR.Left
                    cbT = cbR.Top
                    cbL = cbR.Bottom
                End If
                ' The new side fills the right slot; the old left, top and bottom are kept.
                cb.Border = New ComplexBorder(cbB, cbT, cbT2, cbL)
                Exit Select
            Case BorderPreviewStyle.Column

                cb = FpSpread1.ActiveSheet.Cells(2, 2)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbB = cbR.Left
                    cbT = cbR.Top
                    cbL = cbR.Bottom
                End If
                cb.Border = New ComplexBorder(cbB, cbT, cbT2, cbL)

                cb = FpSpread1.ActiveSheet.Cells(4, 2)
                cbR = cb.Border
                ' The lower dummy's top is None, so the inside horizontal is drawn only once.
                cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                If IsNothing(cbR) Then
                    cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbB = cbR.Left
                    cbL = cbR.Bottom
                End If
                cb.Border = New ComplexBorder(cbB, cbT, cbT2, cbL)
                Exit Select
            Case BorderPreviewStyle.Row
                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbR.Bottom
                    cbT = cbR.Top
                End If
                ' The right dummy's left is None, because the inside vertical belongs to the left
                ' dummy.
                cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbB, cbT, cbT2, cbL)
                Exit Select
            Case BorderPreviewStyle.Range
                cb = FpSpread1.ActiveSheet.Cells(2, 4)
                cbB = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbT = cbR.Top
                    cbL = cbR.Bottom
                End If

                cb.Border = New ComplexBorder(cbB, cbT, cbT2, cbL)

                cb = FpSpread1.ActiveSheet.Cells(4, 4)
                cbR = cb.Border
                If IsNothing(cbR) Then
                    cbL = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                Else
                    cbL = cbR.Bottom
                End If
                cbT = New ComplexBorderSide(ComplexBorderSideStyle.None, StyleColor.BackColor)
                cb.Border = New ComplexBorder(cbB, cbT, cbT2, cbL)
                Exit Select
        End Select

    End Sub


    ''' <summary>
    ''' Maps a click on the preview sheet to the matching edge or inside-line toggle. Cell
    ''' coordinates decide the margins, and pixel positions with a 15-pixel tolerance decide clicks
    ''' inside the drawn block.
    ''' </summary>
    Private Sub FpSpread1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FpSpread1.CellClick
        ' Rows 0 and 1 and columns 0 and 1 form the top and left margins. They are tested first,
        ' so a click in a corner margin counts as top, then as left.
        If e.Row <= 1 Then
            Border_Top_Click(sender, EventArgs.Empty)
        ElseIf e.Column <= 1 Then
            Border_Left_Click(sender, EventArgs.Empty)
        ElseIf prvw.Style = BorderPreviewStyle.Cell Then
            ' The Cell preview block is the single cell (2,2); anything below it or to its right
            ' is the bottom or right margin.
            If (e.Row >= 3) Then
                Border_Bottom_Click(sender, EventArgs.Empty)
            ElseIf (e.Column >= 3) Then
                Border_Right_Click(sender, EventArgs.Empty)
            ElseIf e.Column = 2 And e.Row = 2 Then
                ' Inside the block, the click is matched against its distance from each edge.
                ' Example: in a spread 200 pixels wide whose columns 3 and 4 total 40 pixels, an X
                ' of 145 or more counts as the right edge.
                If e.X >= FpSpread1.Width - FpSpread1.ActiveSheet.Columns(4).Width - FpSpread1.ActiveSheet.Columns(3).Width - 15 Then
                    Border_Right_Click(sender, EventArgs.Empty)
                ElseIf e.X <= FpSpread1.ActiveSheet.Columns(0).Width + FpSpread1.ActiveSheet.Columns(1).Width + 15 Then
                    Border_Left_Click(sender, EventArgs.Empty)
                ElseIf e.Y >= FpSpread1.Height - FpSpread1.ActiveSheet.Rows(4).Height - FpSpread1.ActiveSheet.Rows(3).Height - 15 Then
                    Border_Bottom_Click(sender, EventArgs.Empty)
                ElseIf e.Y <= FpSpread1.ActiveSheet.Rows(0).Height + FpSpread1.ActiveSheet.Rows(1).Height + 15 Then
                    Border_Top_Click(sender, EventArgs.Empty)
                End If
            End If
        ElseIf prvw.Style = BorderPreviewStyle.Column Then

            ' The Column preview block spans rows 2 to 5 of column 2, so row 6 and beyond is the
            ' bottom margin. A click inside the block away from all edges toggles the inside
            ' horizontal.
            If (e.Row >= 6) Then
                Border_Bottom_Click(sender, EventArgs.Empty)
            ElseIf (e.Column >= 3) Then
                Border_Right_Click(sender, EventArgs.Empty)
            ElseIf e.Column = 2 And e.Row >= 2 And e.Row <= 5 Then
                If e.X >= FpSpread1.Width - FpSpread1.ActiveSheet.Columns(4).Width - FpSpread1.ActiveSheet.Columns(3).Width - 15 Then
                    Border_Right_Click(sender, EventArgs.Empty)
                ElseIf e.X <= FpSpread1.ActiveSheet.Columns(0).Width + FpSpread1.ActiveSheet.Columns(1).Width + 15 Then
                    Border_Left_Click(sender, EventArgs.Empty)
                ElseIf e.Y >= FpSpread1.Height - FpSpread1.ActiveSheet.Rows(7).Height - FpSpread1.ActiveSheet.Rows(6).Height - 15 Then
                    Border_Bottom_Click(sender, EventArgs.Empty)
                ElseIf e.Y <= FpSpread1.ActiveSheet.Rows(0).Height + FpSpread1.ActiveSheet.Rows(1).Height + 15 Then
                    Border_Top_Click(sender, EventArgs.Empty)
                Else
                    Border_Horizontal_Click(sender, EventArgs.Empty)
                End If
            End If
        ElseIf prvw.Style = BorderPreviewStyle.Row Then
            ' The Row preview block spans columns 2 to 5 of row 2. A click inside the block away
            ' from the edges toggles the inside vertical.
            If e.Row >= 3 Then
                Border_Bottom_Click(sender, EventArgs.Empty)
            ElseIf e.Column >= 6 Then
                Border_Right_Click(sender, EventArgs.Empty)
            ElseIf e.Row = 2 And e.Column >= 2 And e.Column <= 5 Then
                If e.X >= FpSpread1.Width - FpSpread1.ActiveSheet.Columns(7).Width - FpSpread1.ActiveSheet.Columns(6).Width - 15 Then
                    Border_Right_Click(sender, EventArgs.Empty)
                ElseIf e.X <= FpSpread1.ActiveSheet.Columns(0).Width + FpSpread1.ActiveSheet.Columns(1).Width + 15 Then
                    Border_Left_Click(sender, EventArgs.Empty)
                ElseIf e.Y >= FpSpread1.Height - FpSpread1.ActiveSheet.Rows(4).Height - FpSpread1.ActiveSheet.Rows(3).Height - 15 Then
                    Border_Bottom_Click(sender, EventArgs.Empty)
                ElseIf e.Y <= FpSpread1.ActiveSheet.Rows(0).Height + FpSpread1.ActiveSheet.Rows(1).Height + 15 Then
                    Border_Top_Click(sender, EventArgs.Empty)
                Else
                    Border_Vertical_Click(sender, EventArgs.Empty)
                End If
            End If
        ElseIf prvw.Style = BorderPreviewStyle.Range Then
            ' The Range preview block spans rows 2 to 5 and columns 2 to 5.
            If e.Row >= 6 Then
                Border_Bottom_Click(sender, EventArgs.Empty)
            ElseIf e.Column >= 6 Then
                Border_Right_Click(sender, EventArgs.Empty)
            ElseIf e.Column >= 2 And e.Column <= 5 And e.Row >= 2 And e.Row <= 5 Then
                If e.X >= FpSpread1.Width - FpSpread1.ActiveSheet.Columns(7).Width - FpSpread1.ActiveSheet.Columns(6).Width - 15 Then
                    Border_Right_Click(sender, EventArgs.Empty)
                ElseIf e.X <= FpSpread1.ActiveSheet.Columns(0).Width + FpSpread1.ActiveSheet.Columns(1).Width + 15 Then
                    Border_Left_Click(sender, EventArgs.Empty)
                ElseIf e.Y >= FpSpread1.Height - FpSpread1.ActiveSheet.Rows(7).Height - FpSpread1.ActiveSheet.Rows(6).Height - 15 Then
                    Border_Bottom_Click(sender, EventArgs.Empty)
                ElseIf e.Y <= FpSpread1.ActiveSheet.Rows(0).Height + FpSpread1.ActiveSheet.Rows(1).Height + 15 Then
                    Border_Top_Click(sender, EventArgs.Empty)
                ElseIf e.Y >= FpSpread1.Height / 2 - 15 And e.Y <= FpSpread1.Height / 2 + 15 Then
                    Border_Horizontal_Click(sender, EventArgs.Empty)
                ElseIf e.X >= FpSpread1.Width / 2 - 15 And e.X <= FpSpread1.Width / 2 + 15 Then
                    Border_Vertical_Click(sender, EventArgs.Empty)
                End If
            End If
        End If
    End Sub

#Region " Help "

    ''' <summary>
    ''' Opens the border editor's help topic through the shared helper.
    ''' </summary>
    Private Sub BorderHelpBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderHelpBtn.Click
        common.DisplayHelp(Me, "SDBorderEditor.html")
    End Sub

    ''' <summary>
    ''' F1 is marked handled and routed to the help button handler.
    ''' </summary>
    Private Sub BorderEditor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            e.Handled = True
            BorderHelpBtn_Click(sender, EventArgs.Empty)
        End If
    End Sub
#End Region

End Class
