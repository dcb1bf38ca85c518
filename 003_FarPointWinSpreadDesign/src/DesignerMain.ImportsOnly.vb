Imports System.Resources
Imports System.ComponentModel.Design
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.ComponentModelActions


Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form
    Implements IApplyEvents

End Class
