' Stand-in for the spreadsheet control library (written from this repository's callers):
' members whose work is still to be written (files, clipboard, text import, printing, tab strip
' geometry). Each is declared as its callers use it and fails plainly until then; the work that
' replaces them goes in its own Partial files and these declarations are removed.
Imports System.IO
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread
    Partial Public Class FpSpread
        Private Shared Function Pending(ByVal what As String) As Exception
            Return New NotImplementedException("Not yet in the spreadsheet stand-in: " & what)
        End Function
        Public Function OpenExcel(ByVal fileName As String) As Boolean
            Throw Pending("OpenExcel")
        End Function
        Public Function SaveExcel(ByVal fileName As String) As Boolean
            Throw Pending("SaveExcel")
        End Function
    End Class
End Namespace
