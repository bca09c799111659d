Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents _menuItem219 As ToolStripMenuItem
    Public WithEvents _menuItem220 As ToolStripMenuItem
    Public WithEvents _menuItem221 As ToolStripMenuItem
    Public WithEvents _menuItem223 As ToolStripMenuItem
    Public WithEvents _menuItem224 As ToolStripMenuItem
    Public WithEvents _menuItem225 As ToolStripMenuItem
    Public WithEvents _menuItem226 As ToolStripMenuItem
    Public WithEvents _menuItem227 As ToolStripMenuItem
    Public WithEvents _menuItem228 As ToolStripMenuItem
    Public WithEvents _menuItem229 As ToolStripMenuItem
    Public WithEvents _menuItem230 As ToolStripMenuItem
    Public WithEvents _menuItem231 As ToolStripMenuItem
    Friend WithEvents _menuItem233 As ToolStripMenuItem
    Friend WithEvents _menuItem234 As ToolStripMenuItem
    Friend WithEvents _menuItem235 As ToolStripMenuItem
    Friend WithEvents _menuItem236 As ToolStripMenuItem
    Friend WithEvents _menuItem237 As ToolStripMenuItem
    Friend WithEvents _menuItem238 As ToolStripMenuItem
    Friend WithEvents _menuItem239 As ToolStripMenuItem
    Friend WithEvents _menuItem240 As ToolStripMenuItem
    Friend WithEvents _menuItem241 As ToolStripMenuItem
    Friend WithEvents _menuItem243 As ToolStripMenuItem
    Friend WithEvents _menuItem244 As ToolStripMenuItem
    Friend WithEvents _menuItem245 As ToolStripMenuItem
    Friend WithEvents _menuItem246 As ToolStripMenuItem
    Friend WithEvents _menuItem247 As ToolStripMenuItem
    Friend WithEvents _menuItem248 As ToolStripMenuItem
    Friend WithEvents _menuItem249 As ToolStripMenuItem
    Friend WithEvents _menuItem250 As ToolStripMenuItem
    Friend WithEvents _menuItem251 As ToolStripMenuItem
End Class
