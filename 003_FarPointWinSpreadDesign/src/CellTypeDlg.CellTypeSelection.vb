' Shows the tab pages for the cell type picked in the combo box, adding arrList page 16 except for
' entries 0 and 7.
Partial Public Class CellTypeDlg
	Inherits Form

#Region " Windows Form Designer generated code "

#End Region

	Public Property CellTypeIndex() As Integer
		Get
			Return iCellTypeIndex
		End Get
		Set(ByVal Value As Integer)
			' Stored before the combo box changes, so the handler that change fires finds a match
			' and loads initialCellType and initialData.
			iCellTypeIndex = Value
			cboCellType.SelectedIndex = iCellTypeIndex
		End Set
	End Property

	Private Sub cboCellType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCellType.SelectedIndexChanged
		TabControl1.TabPages.Clear()
		TabControl1.TabPages.Add(CType(arrList(cboCellType.SelectedIndex), System.Windows.Forms.TabPage))
		If cboCellType.SelectedIndex <> 0 And cboCellType.SelectedIndex <> 7 Then
			TabControl1.TabPages.Add(CType(arrList(16), System.Windows.Forms.TabPage))
		End If

		' Any other choice starts from blank values.
		If Me.CellTypeIndex <> cboCellType.SelectedIndex Then
			SetInitValues(Nothing, Nothing)
		Else
			SetInitValues(initialCellType, initialData)
		End If
	End Sub

End Class
