Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents menuItem157 As ToolStripMenuItem
    Friend WithEvents menuItem158 As ToolStripMenuItem
    Public WithEvents menuItem159 As ToolStripMenuItem
    Public WithEvents menuItem160 As ToolStripMenuItem
    Public WithEvents menuItem161 As ToolStripMenuItem
    Public WithEvents menuItem162 As ToolStripMenuItem
    Public WithEvents menuItem163 As ToolStripMenuItem
    Public WithEvents menuItem164 As ToolStripMenuItem
    Public WithEvents menuItem165 As ToolStripMenuItem
    Public WithEvents menuItem166 As ToolStripMenuItem
    Public WithEvents menuItem167 As ToolStripMenuItem
    Public WithEvents menuItem168 As ToolStripMenuItem
    Public WithEvents menuItem169 As ToolStripMenuItem
    Public WithEvents menuItem170 As ToolStripMenuItem
    Public WithEvents menuItem171 As ToolStripMenuItem
    Public WithEvents menuItem172 As ToolStripMenuItem
    Public WithEvents menuItem173 As ToolStripMenuItem
    Public WithEvents menuItem174 As ToolStripMenuItem
    Public WithEvents menuItem175 As ToolStripMenuItem
    Public WithEvents menuItem176 As ToolStripMenuItem
    Public WithEvents separator5 As ToolStripSeparator
    Public WithEvents menuItem177 As ToolStripMenuItem
    Public WithEvents menuItem178 As ToolStripMenuItem
    Public WithEvents menuItem179 As ToolStripMenuItem
    Public WithEvents menuItem180 As ToolStripMenuItem
    Public WithEvents menuItem181 As ToolStripMenuItem
    Public WithEvents menuItem182 As ToolStripMenuItem
    Public WithEvents menuItem183 As ToolStripMenuItem
    Public WithEvents menuItem184 As ToolStripMenuItem
    Public WithEvents menuItem185 As ToolStripMenuItem
    Public WithEvents menuItem186 As ToolStripMenuItem
    Public WithEvents menuItem187 As ToolStripMenuItem
    Public WithEvents menuItem188 As ToolStripMenuItem

End Class
