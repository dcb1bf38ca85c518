Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.ComponentModel
''' <summary>
''' Hidden from the toolbox. It is a FpSpread whose behaviour settings are held separately and
''' applied to the base only at run time.
''' </summary>
<ToolboxItem(False)> _
Public Class SpreadWrapper
    Inherits FarPoint.Win.Spread.FpSpread

    Public Event SheetChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ActiveShapeChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ActiveCellChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Wrapper type names and the base type names they become in saved layout XML, so the layout
    ''' loads into a plain FpSpread and SheetView.
    ''' </summary>
    Private sprClassOld As String = "FarPoint.SpreadWrapper.SpreadWrapper"
    Private sprClassNew As String = "FarPoint.Win.Spread.FpSpread"
    Private shtClassOld As String = "FarPoint.SpreadWrapper.SheetViewWrapper"
    Private shtClassNew As String = "FarPoint.Win.Spread.SheetView"
    Private listenersAttached As Boolean

#Region "overrides"
#Region "Properties"

    ''' <summary>
    ''' Run-time copies of the settings shadowed below. The base control holds design-time values
    ''' until ApplyOverridesToBase copies these across.
    ''' </summary>
    Private mySelectionBlockOptions As SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Cells Or FarPoint.Win.Spread.SelectionBlockOptions.Rows Or FarPoint.Win.Spread.SelectionBlockOptions.Columns Or FarPoint.Win.Spread.SelectionBlockOptions.Sheet
    Private myAllowUserFormulas As Boolean = True
    Private myAllowDragDrop As Boolean = False
    Private myAllowDragFill As Boolean = False
    Private myAutoClipboard As Boolean = True
    Private myEditModePermanent As Boolean = False
    Private tabPolicy As TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
    Private hScrollPolicy As ScrollBarPolicy = ScrollBarPolicy.AsNeeded
    Private vScrollPolicy As ScrollBarPolicy = ScrollBarPolicy.AsNeeded
    ''' <summary>
    ''' Starts True, so no SheetChanged is raised and header resizing is left alone until a caller
    ''' clears this flag.
    ''' </summary>
    Private ignoreSheetChanged As Boolean = True
    Private myActiveSheetColumnResize As Boolean = False
    Private myActiveSheetRowResize As Boolean = False

    Public Sub New()
        ResetOverrides()
        AddHandler Sheets.Changed, AddressOf SheetViewCollectionChanged
        AddHandler NamedStyles.Changed, AddressOf NamedStylesCollectionChanged
        listenersAttached = False
    End Sub

    ' note there's no TabWidth, this can be set in the base control.

    ''' <summary>
    ''' Gets or sets data source that is used to fill data to the <see cref="SheetView"></see>
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property DataSource() As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal value As Object)
            MyBase.DataSource = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the description for an accessible object.
    ''' </summary>
    ''' <value></value>
    ''' <returns>A string that represent the accessible description.</returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property AccessibleDescription() As String
        Get
            Return MyBase.AccessibleDescription
        End Get
        Set(ByVal value As String)
            MyBase.AccessibleDescription = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the name of an accessible object, which 
    ''' can be different from the name of the control.
    ''' </summary>
    ''' <value></value>
    ''' <returns>The accessible name.</returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property AccessibleName() As String
        Get
            Return MyBase.AccessibleName
        End Get
        Set(ByVal value As String)
            MyBase.AccessibleName = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the accessible role of the control.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property AccessibleRole() As System.Windows.Forms.AccessibleRole
        Get
            Return MyBase.AccessibleRole
        End Get
        Set(ByVal value As System.Windows.Forms.AccessibleRole)
            MyBase.AccessibleRole = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the direction of controls display.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property RightToLeft() As System.Windows.Forms.RightToLeft
        Get
            Return MyBase.RightToLeft
        End Get
        Set(ByVal value As System.Windows.Forms.RightToLeft)
            MyBase.RightToLeft = value
        End Set
    End Property
    ''' <summary>
    ''' Gets the Input Method Editor (IME) mode supported by this control.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property ImeMode() As System.Windows.Forms.ImeMode
        Get
            Return MyBase.ImeMode
        End Get
        Set(ByVal value As System.Windows.Forms.ImeMode)
            MyBase.ImeMode = value
        End Set
    End Property
    ''' <summary>
    ''' Hide CausesValidation.
    ''' Gets or sets a value indicating whether the control causes validation to be performed 
    ''' on any controls requiring validation when it transfers the focus.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property CausesValidation() As Boolean
        Get
            Return MyBase.CausesValidation
        End Get
        Set(ByVal value As Boolean)
            MyBase.CausesValidation = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the name of the control.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property Name() As String
        Get
            Return MyBase.Name
        End Get
        Set(ByVal value As String)
            MyBase.Name = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets information about the control, including the author, 
    ''' the designer at which this control was deployed and design issues.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property About() As Object
        Get
            Return Nothing
        End Get
        Set(ByVal value As Object)
        End Set
    End Property
    ''' <summary>
    ''' Hide Location.
    ''' Gets or sets the coordinates of the upper-left corner of the control relative 
    ''' to the upper-left corner of its container.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property Location() As System.Drawing.Point
        Get
            Return MyBase.Location
        End Get
        Set(ByVal value As System.Drawing.Point)
            MyBase.Location = value
        End Set
    End Property
    ''' <summary>
    ''' Hide Size.
    ''' Gets or sets the size of the control.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property Size() As System.Drawing.Size
        Get
            Return MyBase.Size
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.Size = value
        End Set
    End Property
    ''' <summary>
    ''' Hide Visible.
    ''' Gets or sets a value indicating whether the control and all its child controls 
    ''' are displayed.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal value As Boolean)
            MyBase.Visible = value
        End Set
    End Property
    ''' <summary>
    ''' Hide Enabled.
    ''' Gets or sets a value indicating whether the control can respond to user interaction.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property Enabled() As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal value As Boolean)
            MyBase.Enabled = value
        End Set
    End Property
    ''' <summary>
    ''' Hide AllowDrop.
    ''' Gets or sets a value indicating whether the control can accept data that 
    ''' the user drags onto it.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property AllowDrop() As Boolean
        Get
            Return MyBase.AllowDrop
        End Get
        Set(ByVal value As Boolean)
            MyBase.AllowDrop = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the shortcut menu associated with the control.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property ContextMenu() As System.Windows.Forms.ContextMenu
        Get
            Return MyBase.ContextMenu
        End Get
        Set(ByVal value As System.Windows.Forms.ContextMenu)
            MyBase.ContextMenu = value
        End Set
    End Property
    ''' <summary>
    ''' Hide ForeColor.
    ''' Gets or sets the foreground color of the control.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property ForeColor() As System.Drawing.Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            MyBase.ForeColor = value
        End Set
    End Property
    ''' <summary>
    ''' Hide TabIndex.
    ''' Gets or sets the tab order of the control within its container.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property TabIndex() As Integer
        Get
            Return MyBase.TabIndex
        End Get
        Set(ByVal value As Integer)
            MyBase.TabIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Hide TabStop.
    ''' Gets or sets a value indicating whether the user can give the focus to this 
    ''' control using the TAB key.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property TabStop() As Boolean
        Get
            Return MyBase.TabStop
        End Get
        Set(ByVal value As Boolean)
            MyBase.TabStop = value
        End Set
    End Property

    ''' <summary>
    ''' Hide Anchor.
    ''' Gets or sets the edge or edges of the container to which a control is bound 
    ''' and determines how a control is resized with its parent.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property Anchor() As System.Windows.Forms.AnchorStyles
        Get
            Return MyBase.Anchor
        End Get
        Set(ByVal value As System.Windows.Forms.AnchorStyles)
            MyBase.Anchor = value
        End Set
    End Property
    ''' <summary>
    ''' Hide Dock.
    ''' Gets or sets which edge of the parent container a control is docked to 
    ''' and determines how a control is resized with its parent.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Shadows Property Dock() As System.Windows.Forms.DockStyle
        Get
            Return MyBase.Dock
        End Get
        Set(ByVal value As System.Windows.Forms.DockStyle)
            MyBase.Dock = value
        End Set
    End Property

#Region "design have been changed"
#Region "Have data"
    ''' <summary>
    ''' Gets or sets the <see cref="SelectionBlockOptions"/> values associated with 
    ''' the <see cref="SheetView"/>.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property SelectionBlockOptions() As SelectionBlockOptions
        Get
            Return mySelectionBlockOptions
        End Get
        Set(ByVal value As SelectionBlockOptions)
            mySelectionBlockOptions = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a value indicating whether a user can use formulas in the spreadsheet.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property AllowUserFormulas() As Boolean
        Get
            Return myAllowUserFormulas
        End Get
        Set(ByVal value As Boolean)
            myAllowUserFormulas = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a value indicating use drag drop function in SPREAD.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property AllowDragDrop() As Boolean
        Get
            Return myAllowDragDrop
        End Get
        Set(ByVal value As Boolean)
            myAllowDragDrop = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a value indicating that drag fill should be enabled for the 
    ''' spreadsheet.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property AllowDragFill() As Boolean
        Get
            Return myAllowDragFill
        End Get
        Set(ByVal value As Boolean)
            myAllowDragFill = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a value indicating whether Spread should remain 
    ''' in cell editing mode at all times.  If EditModePermanent is true, the 
    ''' cell being edited remains in edit mode after entering a value and tabbing 
    ''' to a new cell.  The Spread Edit mode allows the spreadsheet to emulate Microsoft 
    ''' Excel cell editing.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property EditModePermanent() As Boolean
        Get
            Return myEditModePermanent
        End Get
        Set(ByVal value As Boolean)
            myEditModePermanent = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a value indicating whether the clip board should automatically 
    ''' intercept clip board functions.  If AutoClipboard is true, the spread sheet 
    ''' automatically processes copy and paste commands.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property AutoClipboard() As Boolean
        Get
            Return myAutoClipboard
        End Get
        Set(ByVal value As Boolean)
            myAutoClipboard = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value indicating when TabStrip is displayed.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property TabStripPolicy() As TabStripPolicy
        Get
            Return tabPolicy
        End Get
        Set(ByVal value As TabStripPolicy)
            tabPolicy = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a value that determines when the Horizontal scroll bar is 
    ''' displayed.  Below are the possible settings for this property.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property HorizontalScrollBarPolicy() As ScrollBarPolicy
        Get
            Return hScrollPolicy
        End Get
        Set(ByVal value As ScrollBarPolicy)
            hScrollPolicy = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a value that determines when the vertical scroll bar is 
    ''' displayed.  Below are the possible settings for this property.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property VerticalScrollBarPolicy() As ScrollBarPolicy
        Get
            Return vScrollPolicy
        End Get
        Set(ByVal value As ScrollBarPolicy)
            vScrollPolicy = value
        End Set
    End Property
#End Region
#End Region

    ''' <summary>
    ''' Gets or sets a value indicating whether sheet change notifications are suppressed.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <BrowsableAttribute(False)> Public Property IgnoreSheetChangedEvent() As Boolean
        Get
            Return ignoreSheetChanged
        End Get
        Set(ByVal value As Boolean)
            ' SetRowColumnResize reads the field. Switching notifications off first writes the
            ' saved header resize flags back; switching them on assigns the field first, so the
            ' flags of the sheet now shown are saved and forced. The calls thus keep alternating.
            If value And Not ignoreSheetChanged Then SetRowColumnResize(False)
            ignoreSheetChanged = value
            If Not value Then
                SetRowColumnResize(True)
            End If
        End Set
    End Property

#End Region
#End Region

#Region "Resetting Defaults"
    ''' <summary>
    ''' The stream must be readable, seekable and writable. ReadToEnd starts at the current
    ''' position, but the stream is then cleared from offset 0. The caller must rewind to the start
    ''' of the XML first, or anything before the position is lost. Neither reader nor writer is
    ''' closed, so the stream stays open, positioned after the rewritten text.
    ''' </summary>
    Public Sub FixSaveAsBaseTypeMemoryStream(ByRef stream As System.IO.Stream)
        Dim ok As Boolean = True

        Dim XMLdata As String
        If stream.CanRead = ok Then
            Dim SR As System.IO.StreamReader

            SR = New System.IO.StreamReader(stream)
            XMLdata = SR.ReadToEnd
            ' This is plain text replacement over the whole document, so the class names change
            ' wherever they appear, cell text included. The two old names don't overlap, so their
            ' order doesn't matter.
            XMLdata = XMLdata.Replace(sprClassOld, sprClassNew)
            XMLdata = XMLdata.Replace(shtClassOld, shtClassNew)
            'Finally, remove assembly reference.
            XMLdata = XMLdata.Replace(" assembly=""" & GetType(SpreadWrapper).Assembly.FullName & """", "")

        End If

        ' Reset back to the beginning and clear the stream
        stream.Seek(0, IO.SeekOrigin.Begin)
        ' Set the length to 0 to clear any preexisting data
        stream.SetLength(0)

        ' Write the XML back out
        If stream.CanWrite = ok Then
            Dim sw As IO.StreamWriter
            sw = New IO.StreamWriter(stream)
            ' StreamWriter built on a bare stream writes UTF-8 without a byte order mark.
            sw.Write(XMLdata)
            sw.Flush()
        End If
    End Sub

    ''' <summary>
    ''' Same rewrite as FixSaveAsBaseTypeMemoryStream, done on a file. FileMode.Open throws if the
    ''' file doesn't exist. The file is read fully and closed before FileMode.Create truncates it,
    ''' so a failure while reading leaves it untouched.
    ''' </summary>
    Public Sub FixSaveAsBaseType(ByVal fileName As String)
        Dim ok As Boolean = True

        Dim XMLdata As String
        Dim SR As System.IO.StreamReader
        Dim stream As System.IO.Stream = IO.File.Open(fileName, IO.FileMode.Open)
        If stream.CanRead = ok Then

            SR = New System.IO.StreamReader(stream)
            XMLdata = SR.ReadToEnd
            XMLdata = XMLdata.Replace(sprClassOld, sprClassNew)
            XMLdata = XMLdata.Replace(shtClassOld, shtClassNew)
            'Finally, remove assembly reference.
            XMLdata = XMLdata.Replace(" assembly=""" & GetType(SpreadWrapper).Assembly.FullName & """", "")
            SR.Close()
        End If
        stream.Close()

        ' Reopen the file, truncating it
        stream = IO.File.Open(fileName, IO.FileMode.Create)

        ' Write the XML back out
        If stream.CanWrite = ok Then
            Dim sw As IO.StreamWriter
            sw = New IO.StreamWriter(stream)
            sw.Write(XMLdata)
            sw.Flush()
            sw.Close()
        End If
        stream.Close()
    End Sub

    ''' <summary>
    ''' Copies the base control's live settings into the stored copies. Call it before
    ''' ResetOverrides, which would otherwise have already replaced the base values with design-time
    ''' defaults.
    ''' </summary>
    Public Sub SetOverridesFromBase()
        tabPolicy = MyBase.TabStripPolicy
        hScrollPolicy = MyBase.HorizontalScrollBarPolicy
        vScrollPolicy = MyBase.VerticalScrollBarPolicy

        myAllowDragDrop = MyBase.AllowDragDrop
        myAllowDragFill = MyBase.AllowDragFill
        myEditModePermanent = MyBase.EditModePermanent
        myAutoClipboard = MyBase.AutoClipboard
        myAllowUserFormulas = MyBase.AllowUserFormulas
        mySelectionBlockOptions = MyBase.SelectionBlockOptions

        For sheetIndex As Integer = 0 To Me.Sheets.Count - 1
            CType(Me.Sheets(sheetIndex), SheetViewWrapper).SetOverridesFromBase()
        Next
    End Sub

    ''' <summary>
    ''' True saves the active sheet's header resize flags and forces both headers resizable. False
    ''' writes the saved flags back. The calls must alternate: two True calls in a row overwrite the
    ''' saved flags with True. Nothing happens without an active sheet or while notifications are
    ''' ignored.
    ''' </summary>
    Private Sub SetRowColumnResize(ByVal resize As Boolean)
        Dim ok As Boolean = True

        If Not ActiveSheet Is Nothing AndAlso ignoreSheetChanged = False Then
            If resize = ok Then
                ' Index -1 addresses every header column, or every header row, at once.
                myActiveSheetColumnResize = ActiveSheet.RowHeader.Columns(-1).Resizable
                myActiveSheetRowResize = ActiveSheet.ColumnHeader.Rows(-1).Resizable

                Me.ActiveSheet.RowHeader.Columns(-1).Resizable = True
                Me.ActiveSheet.ColumnHeader.Rows(-1).Resizable = True
            Else
                Me.ActiveSheet.RowHeader.Columns(-1).Resizable = myActiveSheetColumnResize
                Me.ActiveSheet.ColumnHeader.Rows(-1).Resizable = myActiveSheetRowResize
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the base control to design-time behaviour while keeping the stored copies untouched.
    ''' The tab strip is always shown here, whereas the stored run-time default is Never.
    ''' </summary>
    Public Sub ResetOverrides()

        SetRowColumnResize(True)

        MyBase.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        MyBase.HorizontalScrollBarPolicy = ScrollBarPolicy.AsNeeded
        MyBase.VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded

        MyBase.AllowDragDrop = False
        MyBase.AllowDragFill = False
        MyBase.EditModePermanent = False
        MyBase.AutoClipboard = True
        MyBase.AllowUserFormulas = True
        MyBase.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Cells Or FarPoint.Win.Spread.SelectionBlockOptions.Rows Or FarPoint.Win.Spread.SelectionBlockOptions.Columns Or FarPoint.Win.Spread.SelectionBlockOptions.Sheet

        ' Every sheet must be a SheetViewWrapper, or the cast throws InvalidCastException.
        For sheetIndex As Integer = 0 To Me.Sheets.Count - 1
            CType(Me.Sheets(sheetIndex), SheetViewWrapper).ResetOverrides()
        Next
    End Sub

    ''' <summary>
    ''' Pushes the stored copies onto the base control for run time, restoring header resize flags
    ''' first. Each sheet must be a SheetViewWrapper, as in ResetOverrides.
    ''' </summary>
    Public Sub ApplyOverridesToBase()
        SetRowColumnResize(False)

        MyBase.TabStripPolicy = tabPolicy
        MyBase.HorizontalScrollBarPolicy = hScrollPolicy
        MyBase.VerticalScrollBarPolicy = vScrollPolicy

        MyBase.AllowDragDrop = myAllowDragDrop
        MyBase.AllowDragFill = myAllowDragFill
        MyBase.EditModePermanent = myEditModePermanent
        MyBase.AutoClipboard = myAutoClipboard
        MyBase.AllowUserFormulas = myAllowUserFormulas
        MyBase.SelectionBlockOptions = mySelectionBlockOptions

        For sheetIndex As Integer = 0 To Me.Sheets.Count - 1
            CType(Me.Sheets(sheetIndex), SheetViewWrapper).ApplyOverridesToBase()
        Next
    End Sub

#End Region

#Region "Change Events"

    ''' <summary>
    ''' Do any SheetChanged stuff, the "ignore" testing is done by the caller
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AxisModelChanged(ByVal sender As Object, ByVal e As Model.SheetAxisModelEventArgs)
        BaseSheetChanged()
    End Sub

    Private Sub SpanModelChanged(ByVal sender As Object, ByVal e As Model.SheetSpanModelEventArgs)
        BaseSheetChanged()
    End Sub

    Private Sub DataModelChanged(ByVal sender As Object, ByVal e As Model.SheetDataModelEventArgs)
        BaseSheetChanged()
    End Sub

    Private Sub StyleModelChanged(ByVal sender As Object, ByVal e As Model.SheetStyleModelEventArgs)
        BaseSheetChanged()
    End Sub

    Private Sub SheetViewChanged(ByVal sender As Object, ByVal e As SheetViewEventArgs)
        BaseSheetChanged()
    End Sub

    Private Sub SheetViewCellChanged(ByVal sender As Object, ByVal e As SheetViewEventArgs)
        BaseSheetChanged()
    End Sub

    Private Sub SheetViewColumnChanged(ByVal sender As Object, ByVal e As SheetViewEventArgs)
        BaseSheetChanged()
    End Sub

    Private Sub SheetViewRowChanged(ByVal sender As Object, ByVal e As SheetViewEventArgs)
        BaseSheetChanged()
    End Sub

    Private Sub NamedStylesCollectionChanged(ByVal sender As Object, ByVal e As NamedStyleCollectionEventArgs)
        BaseSheetChanged()
    End Sub

    ''' <summary>
    ''' Runs for every change to the sheets collection. A plain SheetView added by the designer is
    ''' swapped for a SheetViewWrapper, because ResetOverrides, ApplyOverridesToBase and the extra
    ''' sheet events all need the wrapper type.
    ''' </summary>
    Private Sub SheetViewCollectionChanged(ByVal sender As Object, ByVal e As CollectionChangeEventArgs)
        If ignoreSheetChanged = False Then
            If e.Action = CollectionChangeAction.Add Then
                'PROBLEM: adding a sheet in the designer doesn't re-use the SpreadWrapper namespace SheetView class.
                'SOLUTION: in the sheets collectionChanged event, do a type check.
                If Not e.Element.[GetType]() Is System.Type.GetType("FarPoint.SpreadWrapper.SheetViewWrapper") Then
                    'Intercept spread base sheetView designer add. Remove it and replace with SheetViewWrapper.
                    Dim newSheetViewWrapper As New SheetViewWrapper(Me.Sheets(Me.Sheets.Count - 1))
                    newSheetViewWrapper.ResetOverrides()
                    Me.SuspendLayout()
                    ' The Remove and Add below change the same collection, so this handler runs
                    ' again for each of them. A designer-added plain sheet therefore leads to
                    ' several SheetChanged notifications, not one.
                    Me.Sheets.Remove(e.Element)
                    ' Making the wrapper active also fires the ActiveSheetChanging and
                    ' ActiveSheetChanged handlers, which move the model listeners onto it.
                    Me.ActiveSheetIndex = Me.Sheets.Add(newSheetViewWrapper)
                    Me.ResumeLayout()
                End If

                'Send new sheet-added event to designer
                RaiseEvent SheetChanged(Me, EventArgs.Empty)
            ElseIf e.Action = CollectionChangeAction.Remove Then
                RaiseEvent SheetChanged(Me, EventArgs.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' All model and sheet handlers funnel here, so the ignore flag is checked in one place.
    ''' </summary>
    Private Sub BaseSheetChanged()
        If ignoreSheetChanged = False Then
            RaiseEvent SheetChanged(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Not gated by the ignore flag; active cell moves are always forwarded.
    ''' </summary>
    Private Sub ActiveCellHasChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent ActiveCellChanged(Me, e)
    End Sub

    Private Sub SheetNamedStylesChanged(ByVal sender As Object, ByVal e As EventArgs)
        BaseSheetChanged()
    End Sub

    Private Sub ShapeContainerChanged(ByVal sender As Object, ByVal e As EventArgs)
        BaseSheetChanged()
    End Sub

    Private Sub SpreadWrapper_ActiveSheetChanging(ByVal sender As Object, ByVal e As ActiveSheetChangingEventArgs) Handles Me.ActiveSheetChanging
        ' Listeners come off before the header flags are restored. Toggling the headers on the
        ' outgoing sheet then isn't reported as a sheet change.
        If Not ActiveSheet Is Nothing Then
            SheetModelListeners(ActiveSheet, False)
            SetRowColumnResize(False)
        End If
    End Sub


    Private Sub SpreadWrapper_ActiveSheetChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ActiveSheetChanged
        If Not ActiveSheet Is Nothing Then
            ' Header flags are captured and forced before listeners go on, for the same reason.
            SetRowColumnResize(True)
            SheetModelListeners(ActiveSheet, True)
        End If
    End Sub

    ''' <summary>
    ''' Called for InitializeOrParse. Event listeners don't persist after serialize/deserialize.
    ''' </summary>
    ''' <param name="sheet"></param>
    ''' <param name="attach"></param>
    ''' <remarks></remarks>
    Public Sub SheetModelListeners(ByVal sheet As SheetView, ByVal attach As Boolean)
        If sheet Is Nothing Then
            Exit Sub
        End If
        If attach = True Then
            AddHandler sheet.Models.ColumnAxis.Changed, AddressOf AxisModelChanged
            AddHandler sheet.Models.ColumnHeaderRowAxis.Changed, AddressOf AxisModelChanged
            AddHandler sheet.Models.RowAxis.Changed, AddressOf AxisModelChanged
            AddHandler sheet.Models.RowHeaderColumnAxis.Changed, AddressOf AxisModelChanged

            AddHandler sheet.Models.ColumnHeaderData.Changed, AddressOf DataModelChanged
            AddHandler sheet.Models.RowHeaderData.Changed, AddressOf DataModelChanged
            AddHandler sheet.Models.Data.Changed, AddressOf DataModelChanged

            AddHandler sheet.Models.ColumnHeaderSpan.Changed, AddressOf SpanModelChanged
            AddHandler sheet.Models.RowHeaderSpan.Changed, AddressOf SpanModelChanged
            AddHandler sheet.Models.Span.Changed, AddressOf SpanModelChanged

            AddHandler sheet.Models.ColumnHeaderStyle.Changed, AddressOf StyleModelChanged
            AddHandler sheet.Models.RowHeaderStyle.Changed, AddressOf StyleModelChanged
            AddHandler sheet.Models.Style.Changed, AddressOf StyleModelChanged

            AddHandler sheet.Changed, AddressOf SheetViewChanged
            AddHandler sheet.CellChanged, AddressOf SheetViewCellChanged
            AddHandler sheet.RowChanged, AddressOf SheetViewRowChanged
            AddHandler sheet.ColumnChanged, AddressOf SheetViewColumnChanged

            'TWO more events in SheetViewWrapper
            If TypeOf sheet Is SheetViewWrapper Then
                AddHandler DirectCast(sheet, SheetViewWrapper).ActiveCellChanged, AddressOf ActiveCellHasChanged
                AddHandler DirectCast(sheet, SheetViewWrapper).NamedStylesChanged, AddressOf SheetNamedStylesChanged
            End If

        Else
            RemoveHandler sheet.Models.ColumnAxis.Changed, AddressOf AxisModelChanged
            RemoveHandler sheet.Models.ColumnHeaderRowAxis.Changed, AddressOf AxisModelChanged
            RemoveHandler sheet.Models.RowAxis.Changed, AddressOf AxisModelChanged
            RemoveHandler sheet.Models.RowHeaderColumnAxis.Changed, AddressOf AxisModelChanged

            RemoveHandler sheet.Models.ColumnHeaderData.Changed, AddressOf DataModelChanged
            RemoveHandler sheet.Models.RowHeaderData.Changed, AddressOf DataModelChanged
            RemoveHandler sheet.Models.Data.Changed, AddressOf DataModelChanged

            RemoveHandler sheet.Models.ColumnHeaderSpan.Changed, AddressOf SpanModelChanged
            RemoveHandler sheet.Models.RowHeaderSpan.Changed, AddressOf SpanModelChanged
            RemoveHandler sheet.Models.Span.Changed, AddressOf SpanModelChanged

            RemoveHandler sheet.Models.ColumnHeaderStyle.Changed, AddressOf StyleModelChanged
            RemoveHandler sheet.Models.RowHeaderStyle.Changed, AddressOf StyleModelChanged
            RemoveHandler sheet.Models.Style.Changed, AddressOf StyleModelChanged

            RemoveHandler sheet.Changed, AddressOf SheetViewChanged
            RemoveHandler sheet.CellChanged, AddressOf SheetViewCellChanged
            RemoveHandler sheet.RowChanged, AddressOf SheetViewRowChanged
            RemoveHandler sheet.ColumnChanged, AddressOf SheetViewColumnChanged

            'Events in SheetViewWrapper
            If TypeOf sheet Is SheetViewWrapper Then
                RemoveHandler DirectCast(sheet, SheetViewWrapper).ActiveCellChanged, AddressOf ActiveCellHasChanged
                RemoveHandler DirectCast(sheet, SheetViewWrapper).NamedStylesChanged, AddressOf SheetNamedStylesChanged
            End If

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Have the curcor change cells on clicking in another cell during cell edit.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SpreadWrapper_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles Me.CellClick
        ' Only a plain left click on a data cell moves the active cell. Clicks with Shift or Ctrl,
        ' and header clicks, are left to the base control's selection handling.
        If (e.Button = Windows.Forms.MouseButtons.Left _
            And Control.ModifierKeys = Keys.None) _
            AndAlso (Not e.ColumnHeader _
            And Not e.RowHeader) Then
            Me.ActiveSheet.SetActiveCell(e.Row, e.Column)
        End If
    End Sub

End Class
