Imports FarPoint.Win.Spread.CellType
Partial Public Class CellTypeDlg
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
