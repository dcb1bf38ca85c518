Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>
''' Drives the designer's windows as a user does: opens a window, and answers a modal dialog or
''' message box from a timer that ticks inside its modal loop.
''' </summary>
Public Module Ui
    ''' <summary>Shows a window and lets its Load run.</summary>
    Public Function Open(Of T As Form)(ByVal window As T) As T
        window.Show()
        Application.DoEvents()
        Return window
    End Function

    ''' <summary>
    ''' When a form whose type name is formType opens (MessageBoxForm for a message box), runs
    ''' answer on it once. Call before the action that opens it; dispose the result afterwards.
    ''' </summary>
    Public Function WhenOpen(ByVal formType As String, ByVal answer As Action(Of Form)) As IDisposable
        Dim t As New System.Windows.Forms.Timer() With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If f.GetType().Name = formType AndAlso f.Visible Then
                                       t.Stop()
                                       answer(f)
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Answers the next message box with the given button's result.</summary>
    Public Function AnswerMessageBox(ByVal result As DialogResult) As IDisposable
        Return WhenOpen("MessageBoxForm", Sub(f) f.DialogResult = result)
    End Function

    ''' <summary>A control of a form found by name at any depth.</summary>
    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Answers a dialog: sets it up (if setup is given), then clicks the named button.</summary>
    Public Function Answer(ByVal formType As String, ByVal setup As Action(Of Form), ByVal ok As String) As IDisposable
        Return WhenOpen(formType, Sub(f)
                                      If setup IsNot Nothing Then setup(f)
                                      Find(Of Button)(f, ok).PerformClick()
                                  End Sub)
    End Function

    ''' <summary>Answers the next font or colour dialog: its component gets the value, then OK.</summary>
    Public Function AnswerCommon(ByVal setup As Action(Of Object)) As IDisposable
        Return WhenOpen("DialogForm", Sub(f)
                                          setup(f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                                          f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                      End Sub)
    End Function

    ''' <summary>Answers every message box with the result while in use, keeping their texts in seen.</summary>
    Public Function Boxes(ByVal seen As List(Of String), Optional ByVal result As DialogResult = DialogResult.Yes) As IDisposable
        Dim t As New System.Windows.Forms.Timer() With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                                       seen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                       f.DialogResult = result
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Answers the next open or save file dialog with a file name.</summary>
    Public Function AnswerFile(ByVal file As String) As IDisposable
        Return WhenOpen("DialogForm", Sub(f)
                                          Dim all = f.Controls.Cast(Of Control)()
                                          all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                          all.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                                      End Sub)
    End Function

    ''' <summary>Calls a control's or menu item's protected On... method, as its event would.</summary>
    Public Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>Clicks a toolbar button, which must be offered, as the ToolBar does: a toggle button flips first.</summary>
    Public Sub Press(ByVal b As ToolBarButton)
        Assert.True(b.Enabled AndAlso b.Visible AndAlso b.Parent.Enabled, b.Tag & " offered")
        If b.Style = ToolBarButtonStyle.ToggleButton Then b.Pushed = Not b.Pushed
        Raise(b.Parent, "OnButtonClick", New ToolBarButtonClickEventArgs(b))
    End Sub

    ''' <summary>Chooses a menu item as a user does: each menu above it opens (its Popup runs) and must be offered, then the item.</summary>
    Public Sub Pick(ByVal item As MenuItem)
        Dim chain As New List(Of Menu)
        Dim m As Menu = item
        While m IsNot Nothing
            chain.Insert(0, m)
            m = If(TypeOf m Is MenuItem, CType(m, MenuItem).Parent, Nothing)
        End While
        For Each p As Menu In chain
            If TypeOf p Is MenuItem Then Assert.True(CType(p, MenuItem).Enabled AndAlso CType(p, MenuItem).Visible, CType(p, MenuItem).Text & " offered")
            If p IsNot item AndAlso (TypeOf p Is MenuItem OrElse TypeOf p Is ContextMenu) Then Raise(p, "OnPopup", EventArgs.Empty)
        Next
        item.PerformClick()
    End Sub

    ''' <summary>Types a value into a property's row (found from the grid's root) as the grid's editor does when the edit ends.</summary>
    Public Sub Edit(ByVal grid As PropertyGrid, ByVal label As String, ByVal value As Object)
        Dim all As New List(Of GridItem) From {grid.SelectedGridItem}, i As Integer = 0
        Do While all(0).Parent IsNot Nothing : all(0) = all(0).Parent : Loop
        Do Until all(i).Label = label AndAlso all(i).GridItemType = GridItemType.Property
            all.AddRange(all(i).GridItems.Cast(Of GridItem)())
            i += 1
        Loop
        Dim row As GridItem = all(i)
        row.Select()
        row.GetType().GetMethod("SetValue").Invoke(row, {value, Nothing})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Presses a mouse button on the spread over a cell (row and column), a row header (column -1),
    ''' a column header (row -1) or the corner (both -1), and lets it go over the cell toRow, toColumn;
    ''' with ctrl, Ctrl is held while the button goes down (in Mono's key state, which ModifierKeys reads).
    ''' </summary>
    Public Sub Mouse(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer, Optional ByVal toRow As Integer = -2, Optional ByVal toColumn As Integer = -2, Optional ByVal button As MouseButtons = MouseButtons.Left, Optional ByVal ctrl As Boolean = False)
        Dim at = Function(r As Integer, c As Integer)
                     spread.GetSheetTabRectangle(0)
                     Dim rc As Rectangle = CType(GetType(FpSpread).GetMethod("CellRect", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(spread, {Math.Max(r, 0), Math.Max(c, 0)}), Rectangle)
                     Assert.True(rc.Width > 0 AndAlso rc.Height > 0, "cell shown")
                     Return New Point(If(c < 0, 3, rc.X + rc.Width \ 2), If(r < 0, 3, rc.Y + rc.Height \ 2))
                 End Function
        Dim p As Point = at(row, column)
        Dim q As Point = If(toRow = -2, p, at(toRow, toColumn))
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
        Dim kb As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("Keyboard", flags).GetValue(Nothing)
        Dim held As Byte() = CType(kb.GetType().GetField("key_state_table", flags).GetValue(kb), Byte())
        held(Keys.ControlKey) = If(ctrl, CByte(&H80), CByte(0))
        Try
            Raise(spread, "OnMouseDown", New MouseEventArgs(button, 1, p.X, p.Y, 0))
        Finally
            held(Keys.ControlKey) = 0
        End Try
        If q <> p Then Raise(spread, "OnMouseMove", New MouseEventArgs(button, 0, q.X, q.Y, 0))
        Raise(spread, "OnMouseUp", New MouseEventArgs(button, 1, q.X, q.Y, 0))
        Application.DoEvents()
    End Sub
End Module
