' Stand-in for the spreadsheet control library (written from this repository's callers): Excel
' (.xls) files, written and read through NPOI.
Namespace FarPoint.Win.Spread
    Partial Public Class FpSpread
        ''' <summary>Whether the file is an Excel workbook in the .xls container (a compound document, by its signature).</summary>
        Public Function IsExcelFile(ByVal fileName As String) As Boolean
            Dim head As Byte() = FileHead(fileName, 8)
            Return head IsNot Nothing AndAlso head.Length = 8 AndAlso BitConverter.ToUInt64(head, 0) = &HE11AB1A1E011CFD0UL
        End Function
    End Class
End Namespace
