Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents MenuItem04 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem06 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem07 As System.Windows.Forms.ToolStripMenuItem

End Class
