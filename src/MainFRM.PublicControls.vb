' Exposes the toolbar, connect button and list view as public WithEvents fields, so Handles
' clauses can bind their events.
Partial Public Class MainFRM
    Inherits Global.System.Windows.Forms.Form


    Public WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents ConnectButton As System.Windows.Forms.ToolStripButton
    Public WithEvents UsrList As System.Windows.Forms.ListView
End Class
