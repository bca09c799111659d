Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each menu field is declared WithEvents, so any method in this class with a Handles clause
    ''' naming it is bound to whatever item the field holds at that moment; assigning a different
    ''' item moves those handlers to it.
    ''' </summary>
    Public WithEvents MenuItem29 As ToolStripMenuItem
    Public WithEvents MenuItem30 As ToolStripMenuItem
    Public WithEvents MenuItem31 As ToolStripMenuItem
    Public WithEvents MenuItem32 As ToolStripMenuItem
    Public WithEvents MenuItem33 As ToolStripMenuItem
    Public WithEvents MenuItem34 As ToolStripMenuItem
    Public WithEvents MenuItem35 As ToolStripMenuItem
    ''' <summary>
    ''' A separator takes no part in loading charts; it only splits the menu into two visual groups.
    ''' </summary>
    Public WithEvents MenuSeparator4 As ToolStripSeparator
    ''' <summary>
    ''' These fields are Public, so code outside the form can read or replace them, and a replaced
    ''' item keeps the same WithEvents wiring as the fields above.
    ''' </summary>
    Public WithEvents MenuItem36 As ToolStripMenuItem
    Public WithEvents MenuItem37 As ToolStripMenuItem
    Public WithEvents MenuItem38 As ToolStripMenuItem
    Public WithEvents MenuItem39 As ToolStripMenuItem
    Public WithEvents MenuItem40 As ToolStripMenuItem
    Public WithEvents MenuItem41 As ToolStripMenuItem
    Public WithEvents MenuItem42 As ToolStripMenuItem
    Public WithEvents MenuItem43 As ToolStripMenuItem
    Public WithEvents MenuItem44 As ToolStripMenuItem
    Public WithEvents MenuItem45 As ToolStripMenuItem
    Public WithEvents MenuItem46 As ToolStripMenuItem
    Public WithEvents MenuItem47 As ToolStripMenuItem
    Public WithEvents MenuItem48 As ToolStripMenuItem
    Public WithEvents MenuItem49 As ToolStripMenuItem
    Public WithEvents MenuItem50 As ToolStripMenuItem
    Public WithEvents MenuItem51 As ToolStripMenuItem
    Public WithEvents MenuItem52 As ToolStripMenuItem
    Public WithEvents MenuItem53 As ToolStripMenuItem
    Public WithEvents MenuItem54 As ToolStripMenuItem
    Public WithEvents MenuItem55 As ToolStripMenuItem
    Public WithEvents MenuItem56 As ToolStripMenuItem
    Public WithEvents MenuItem57 As ToolStripMenuItem
    Public WithEvents MenuItem58 As ToolStripMenuItem
    ''' <summary>
    ''' While a field holds Nothing it raises no events, so a method bound to it through Handles
    ''' never runs until an item is assigned.
    ''' </summary>
    Public WithEvents MenuItem59 As ToolStripMenuItem
End Class
