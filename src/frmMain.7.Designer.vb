Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents MenuItem192 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem202 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem212 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem222 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem232 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem242 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem252 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem262 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem272 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem282 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem292 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem302 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem312 As System.Windows.Forms.ToolStripMenuItem
End Class
