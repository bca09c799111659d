' Holds the form's printing and help components, its two context menus, a navigation tree and the
' panel, group boxes and input controls, all declared WithEvents so that handlers bound with
' Handles clauses follow whatever instance is currently assigned to each field.
Imports System.Drawing.Printing

Partial Class frmMain
    Inherits Form

#Region "Var"

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new instance detaches Handles-bound
    ''' handlers from the old one and attaches them to the new one.
    ''' </summary>
    Friend WithEvents _documentToPrint As PrintDocument
    Friend WithEvents _pageSetup As PageSetupDialog
    Friend WithEvents _printer As PrintDialog
    Friend WithEvents _helpSource As HelpProvider
    Friend WithEvents _contextMenu As ContextMenuStrip
    Friend WithEvents _contextMenuItem0 As ToolStripMenuItem
    Friend WithEvents _contextMenuItem1 As ToolStripMenuItem
    Friend WithEvents _contextMenuItem2 As ToolStripMenuItem
    Friend WithEvents _contextMenuItem3 As ToolStripMenuItem
    Friend WithEvents _contextMenuItem4 As ToolStripMenuItem
    Friend WithEvents _contextSeparator0 As ToolStripSeparator
    Friend WithEvents _contextMenuItem5 As ToolStripMenuItem
    Friend WithEvents _contextMenuItem6 As ToolStripMenuItem
    Friend WithEvents _secondaryContextMenu As ContextMenuStrip
    Friend WithEvents _secondaryMenuItem0 As ToolStripMenuItem
    Friend WithEvents _secondaryMenuItem1 As ToolStripMenuItem
    Friend WithEvents _secondaryMenuItem2 As ToolStripMenuItem
    Friend WithEvents _secondaryMenuItem3 As ToolStripMenuItem
    Friend WithEvents _secondaryMenuItem4 As ToolStripMenuItem
    Friend WithEvents _secondaryMenuItem5 As ToolStripMenuItem
    Friend WithEvents _navigationTree As TreeView
    Friend WithEvents _mainPanel As Panel
    Friend WithEvents _inputGroup As GroupBox
    Friend WithEvents _inputLabel As Label
    Friend WithEvents _inputButton As Button
    Friend WithEvents _settingsGroup As GroupBox
    Friend WithEvents _settingsComboBox0 As ComboBox
    Friend WithEvents _settingsComboBox1 As ComboBox
    ''' <summary>
    ''' From this field on the declarations are Public rather than Friend, so these settings
    ''' controls can also be reached from outside the assembly.
    ''' </summary>
    Public WithEvents _settingsComboBox2 As ComboBox
    Public WithEvents _settingsComboBox3 As ComboBox
    Public WithEvents _settingsComboBox4 As ComboBox
    Public WithEvents _settingsTextBox As TextBox
    Public WithEvents _settingsComboBox5 As ComboBox
    Public WithEvents _keyPressComboBox As ComboBox

#End Region

End Class
