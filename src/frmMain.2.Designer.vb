Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Public WithEvents MenuItem0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem27 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MenuItem28 As System.Windows.Forms.ToolStripMenuItem
End Class
