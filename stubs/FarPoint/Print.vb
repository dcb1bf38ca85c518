' Stand-in for the spreadsheet control library (written from this repository's callers): print settings.
Namespace FarPoint.Win.Spread
    ''' <summary>How a sheet is printed.</summary>
    Public Class PrintInfo
    End Class
End Namespace
