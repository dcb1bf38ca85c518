' Declares the main window's controls as fields. These include menu and context-menu items for
' sheets, rows, columns, pasting, sorting, printing and file actions, and toolbar buttons for
' colour, alignment, span, sorting and skins. A property grid, a panel and a splitter complete the
' set. Every field is WithEvents, so methods of this class can bind to its events with Handles
' clauses, and assigning a new control to a field moves those bindings from the old instance to
' the new one. Each field holds Nothing until something assigns it, and Protected Friend lets
' derived forms and same-assembly code reach all of them.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Controls "

    ''' <summary>
    ''' The MenuSeparator fields are ordinary MenuItem fields, and their numbers are not in
    ''' declaration order (7 appears before 6), so locate them by name rather than position.
    ''' </summary>
    Protected Friend WithEvents MenuSheetsAdd As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuSeparator1 As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuSheetsDelete As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuSheetsActivateSheet As System.Windows.Forms.MenuItem
    Protected Friend WithEvents ContextUnhideSpecific As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuSeparator2 As System.Windows.Forms.MenuItem
    Protected Friend WithEvents ContextPasteFormulas As System.Windows.Forms.MenuItem
    Protected Friend WithEvents ContextPasteAsLink As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuColumnsUnhideSpecific As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' These are ToolBarButton objects rather than controls, so a click on one arrives through its
    ''' owning ToolBar's ButtonClick event, not through a Click event on the button itself.
    ''' </summary>
    Protected Friend WithEvents tbForeColor As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents tbLeft As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents tbCenter As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents MenuRowsUnhideSpecific As System.Windows.Forms.MenuItem
    Protected Friend WithEvents tbRight As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents ContextUnhideAll As System.Windows.Forms.MenuItem
    Protected Friend WithEvents tbSpan As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Separator1 to Separator5 are ToolBarButton fields, separate from the MenuSeparator menu
    ''' items despite the similar names.
    ''' </summary>
    Protected Friend WithEvents Separator2 As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents ContextUnhideLast As System.Windows.Forms.MenuItem
    Protected Friend WithEvents Separator3 As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents Separator1 As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents Separator4 As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents MenuRowsUnhideAll As System.Windows.Forms.MenuItem
    Protected Friend WithEvents tbSortAscending As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents tbSortDescending As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents MenuRowsUnhideLast As System.Windows.Forms.MenuItem
    Protected Friend WithEvents tbSkins As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents Separator5 As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents MenuColumnsUnhideAll As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuEditPasteAll As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuEditPasteData As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A PropertyGrid shows and edits whatever object is assigned to its SelectedObject property.
    ''' </summary>
    Protected Friend WithEvents propGrid As System.Windows.Forms.PropertyGrid
    Protected Friend WithEvents MenuEditPasteFormat As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuEditPasteFormulas As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuEditPasteAsLink As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuColumnsUnhideLast As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFilePreview As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuSheetsRename As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuSeparator4 As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatSortDlg As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatRows As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFileApplyAll As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFileApplyData As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatSort As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFormatColumns As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuSeparator5 As System.Windows.Forms.MenuItem
    Protected Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Protected Friend WithEvents MenuSheetsPrintOptions As System.Windows.Forms.MenuItem
    Protected Friend WithEvents ContextInsert As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A WinForms Splitter resizes the docked control that comes before it in the docking order, so
    ''' its placement relative to the panel matters.
    ''' </summary>
    Protected Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Protected Friend WithEvents MenuSeparator7 As System.Windows.Forms.MenuItem
    Protected Friend WithEvents ContextDelete As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuFile As System.Windows.Forms.MenuItem
    Protected Friend WithEvents ContextColumnWidth As System.Windows.Forms.MenuItem
    Protected Friend WithEvents ContextRowHeight As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuSeparator6 As System.Windows.Forms.MenuItem
    Protected Friend WithEvents ContextHide As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This field uses the bare name MenuItem, unlike the fully qualified fields above, so its type
    ''' depends on the imports in scope.
    ''' </summary>
    Protected Friend WithEvents ContextUnHide As MenuItem
#End Region

End Class
