Partial Class BorderEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents BorderHelpBtn As System.Windows.Forms.Button
    Friend WithEvents FpSpread1_Sheet4 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread1_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread1_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents BorderClear_BorderBtn As System.Windows.Forms.Button
    Friend WithEvents BorderCustom_Border As System.Windows.Forms.Button
    Friend WithEvents BorderCancelBtn As System.Windows.Forms.Button
    Friend WithEvents BorderOkBtn As System.Windows.Forms.Button
    Friend WithEvents BorderLabel_Notes As System.Windows.Forms.Label
    Friend WithEvents Preset_None As System.Windows.Forms.Button
    Friend WithEvents Border_Preview As System.Windows.Forms.PictureBox
    Friend WithEvents BorderLabel_Inside As System.Windows.Forms.Label
    Friend WithEvents Border_Top As System.Windows.Forms.Button
    Friend WithEvents BorderLabel_Outline As System.Windows.Forms.Label
    Friend WithEvents Border_Bottom As System.Windows.Forms.Button
    Friend WithEvents Border_Left As System.Windows.Forms.Button
    Friend WithEvents Border_Right As System.Windows.Forms.Button
    Friend WithEvents BorderLabel_None As System.Windows.Forms.Label
    Friend WithEvents Preset_Outline As System.Windows.Forms.Button
    Friend WithEvents Preset_Inside As System.Windows.Forms.Button
    Friend WithEvents BorderLabel_Border As System.Windows.Forms.Label
    Friend WithEvents Border_Horizontal As System.Windows.Forms.Button
    Friend WithEvents Border_Vertical As System.Windows.Forms.Button
    Friend WithEvents ListView_Style As System.Windows.Forms.ListView
    Friend WithEvents BorderLabel_Style As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents StyleColorSelect As System.Windows.Forms.Button
    Friend WithEvents BorderLabel_Color As System.Windows.Forms.Label
    Friend WithEvents StyleColor As System.Windows.Forms.PictureBox
    Friend WithEvents BorderLabel_Presets As System.Windows.Forms.Label
    Friend WithEvents BorderLineGroupBox As System.Windows.Forms.GroupBox
End Class
