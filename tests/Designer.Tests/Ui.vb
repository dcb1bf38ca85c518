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
End Module
