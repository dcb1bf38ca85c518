''' <summary>
''' The designer's start: DesignerMain stand-alone, or MainForm stand-alone when the command line names it.
''' </summary>
Module Program
    Sub Main(ByVal args() As String)
        If args.Length > 0 AndAlso args(0) = "MainForm" Then
            Application.Run(New MainForm())
        Else
            Application.Run(New DesignerMain())
        End If
    End Sub
End Module
