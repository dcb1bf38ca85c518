' Declares an event-bound context menu and one menu item on the form, so handlers can attach
' through Handles clauses.
Partial Public Class DesignerMain
    Inherits System.Windows.Forms.Form

    Protected WithEvents PropGridContextMenu As System.Windows.Forms.ContextMenu
    Protected WithEvents PGContextReset As System.Windows.Forms.MenuItem

End Class
