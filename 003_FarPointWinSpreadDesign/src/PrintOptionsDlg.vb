' Declares a print-settings dialog as a Windows Forms form built from fields for six tab pages,
' one tab control, and the text boxes, combo boxes, check boxes, list box, buttons and labels on
' those pages. Every field is WithEvents, so handlers can attach to its events through Handles
' clauses. Every field is also Protected, so forms derived from this one can reach the controls.
' The tab control is the only field that is also Friend. Margins, zoom and scale values sit in
' TextBoxes, so they arrive as strings and need parsing and range checks before use.
Partial Public Class PrintOptionsDlg
    Inherits System.Windows.Forms.Form

    Protected WithEvents prt_Margin_RegionsLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The six margin boxes (top, bottom, left, right, header and footer) take free text. Empty or
    ''' non-numeric entries therefore reach reading code unchanged and must be rejected or defaulted
    ''' there.
    ''' </summary>
    Protected WithEvents prt_Margin_Footer As System.Windows.Forms.TextBox
    Protected WithEvents prt_Margin_FooterLabel As System.Windows.Forms.Label
    Protected WithEvents prt_SmartPrint_RuleLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Margin_Header As System.Windows.Forms.TextBox
    Protected WithEvents prt_Margin_HeaderLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Margin_Bottom As System.Windows.Forms.TextBox
    Protected WithEvents prt_SmartPrint_Rule As System.Windows.Forms.ComboBox
    Protected WithEvents prt_Margin_BottomLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Margin_Right As System.Windows.Forms.TextBox
    Protected WithEvents prt_Margin_RightLabel As System.Windows.Forms.Label
    Protected WithEvents prt_SmartPrint_AddButton As System.Windows.Forms.Button
    Protected WithEvents prt_Margin_Left As System.Windows.Forms.TextBox
    Protected WithEvents prt_Margin_LeftLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Margin_Top As System.Windows.Forms.TextBox
    Protected WithEvents prt_Margin_TopLabel As System.Windows.Forms.Label
    Protected WithEvents prt_SmartPrint_OptionsLabel As System.Windows.Forms.Label
    Protected WithEvents prt_HeadFoot_HeaderText As System.Windows.Forms.TextBox
    Protected WithEvents prt_SmartPrint_ResetLabel As System.Windows.Forms.Label
    Protected WithEvents prt_SmartPrint_ResetOption As System.Windows.Forms.ComboBox
    Protected WithEvents prt_SmartPrint_StartLabel As System.Windows.Forms.Label
    Protected WithEvents prt_SmartPrint_EndLabel As System.Windows.Forms.Label
    Protected WithEvents prt_SmartPrint_IntervalLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Start, end and interval are three separate free-text boxes. Nothing in these declarations
    ''' keeps the three values consistent with one another.
    ''' </summary>
    Protected WithEvents prt_SmartPrint_ScaleStartFactor As System.Windows.Forms.TextBox
    Protected WithEvents prt_SmartPrint_ScaleEndFactor As System.Windows.Forms.TextBox
    Protected WithEvents prt_SmartPrint_ScaleInterval As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This is a ListBox, so it can hold several entries at once. The add and delete buttons are
    ''' declared with the other controls in this group.
    ''' </summary>
    Protected WithEvents prt_SmartPrint_RulesCollection As System.Windows.Forms.ListBox
    Protected WithEvents prt_SmartPrint_DeleteButton As System.Windows.Forms.Button
    Protected WithEvents prt_HeadFoot_ControlCharsLabel As System.Windows.Forms.Label
    Protected WithEvents prt_TabGeneral As System.Windows.Forms.TabPage
    Protected WithEvents prt_HeadFoot_ControlChars As System.Windows.Forms.ComboBox
    Protected WithEvents prt_Gen_UseMax As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Unlike the other fields, this one is Protected Friend, so code anywhere in the same assembly
    ''' can reach the tab control and its selected page.
    ''' </summary>
    Protected Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Protected WithEvents prt_Gen_AbortMessage As System.Windows.Forms.TextBox
    Protected WithEvents prt_Gen_AbortMsgLabel As System.Windows.Forms.Label
    Protected WithEvents prt_HeadFoot_AddButton As System.Windows.Forms.Button
    Protected WithEvents prt_Gen_JobName As System.Windows.Forms.TextBox
    Protected WithEvents prt_Gen_PrintJobLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Gen_Printer As System.Windows.Forms.TextBox
    Protected WithEvents prt_HeadFoot_Header As System.Windows.Forms.RadioButton
    Protected WithEvents prt_Gen_PrinterNameLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Gen_Preview As System.Windows.Forms.CheckBox
    Protected WithEvents prt_TabOutput As System.Windows.Forms.TabPage
    Protected WithEvents prt_HeadFoot_Footer As System.Windows.Forms.RadioButton
    Protected WithEvents prt_TabHeadFoot As System.Windows.Forms.TabPage
    Protected WithEvents prt_TabSmartPrint As System.Windows.Forms.TabPage
    Protected WithEvents prt_TabPagination As System.Windows.Forms.TabPage
    Protected WithEvents prt_TabMargins As System.Windows.Forms.TabPage
    Protected WithEvents prt_HeadFoot_FooterText As System.Windows.Forms.TextBox
    Protected WithEvents prt_Gen_ZoomPctLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Gen_BestFitRows As System.Windows.Forms.CheckBox
    Protected WithEvents prt_Gen_BestFitCols As System.Windows.Forms.CheckBox
    Protected WithEvents prt_Out_ShowRowHeaders As System.Windows.Forms.CheckBox
    Protected WithEvents prt_Gen_ZoomFactor As System.Windows.Forms.TextBox
    Protected WithEvents prt_Gen_ZoomLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Print type is a ComboBox, so the choice comes from its item list rather than from typed
    ''' text.
    ''' </summary>
    Protected WithEvents prt_Out_PrintType As System.Windows.Forms.ComboBox

End Class
