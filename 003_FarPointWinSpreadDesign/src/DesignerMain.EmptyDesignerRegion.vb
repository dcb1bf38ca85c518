Imports System.ComponentModel
Imports System.Resources

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.Win.Design
Imports Control = System.Windows.Forms.Control
Imports FarPoint.Excel

Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form
    Implements IApplyEvents


#Region " Windows Form Designer generated code "

#End Region


End Class
