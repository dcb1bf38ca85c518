Partial Public Class PrintOptionsDlg
    Inherits System.Windows.Forms.Form

#Region "Fields - Controls"

    Protected Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Protected WithEvents prt_Margin_SizingNote As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_SettingsLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_PageLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_ColumnLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_RowLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_FirstPageLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_FirstPageNumber As System.Windows.Forms.TextBox
    Protected WithEvents prt_Pag_PageOrderLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_PageStartLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_PageStart As System.Windows.Forms.TextBox
    Protected WithEvents prt_Pag_PageEndLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_PageEnd As System.Windows.Forms.TextBox
    Protected WithEvents prt_Pag_ColStartLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_ColumnStart As System.Windows.Forms.TextBox
    Protected WithEvents prt_Pag_ColEndLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_ColumnEnd As System.Windows.Forms.TextBox
    Protected WithEvents prt_Pag_RowStartLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_RowStart As System.Windows.Forms.TextBox
    Protected WithEvents prt_Pag_RowEndLabel As System.Windows.Forms.Label
    Protected WithEvents prt_Pag_RowEnd As System.Windows.Forms.TextBox
    Protected WithEvents prt_Pag_PageOrder As System.Windows.Forms.ComboBox
    Protected WithEvents prt_SmartPrint_UseSmartPrint As System.Windows.Forms.CheckBox

#End Region    'Fields - Controls

#Region "Fields - Private"

    Private SpreadWrapper1 As FarPoint.SpreadWrapper.SpreadWrapper

    Private rulesCollection As SmartPrintRulesCollection

    Private zoomFactor As Single
    Private marginsTop As Single
    Private marginsLeft As Single
    Private marginsRight As Single
    Private marginsBottom As Single
    Private marginsHeader As Single
    Private marginsFooter As Single

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region    'Fields - Private

End Class 'PrintOptionsDlg
