' Absent from the first commit: these forms and subs are named only by frmMain handlers that no
' control joins (ShowHelpDialog, ShowToolsDialog, ShowExportDialog, mnuBuru_Click, mnuPreview_Click,
' OnOpenAllCollectionsClick). Nothing tells what they were; they are declared bare so that frmMain
' compiles, and README lists them.
Partial Class frmMain
    Private Sub AddDate()
    End Sub
    Private Sub AddDatetime()
    End Sub
    Private Sub WangqiToolStripMenuItem2()
    End Sub
    Private Sub DayTimeToolStripMenuItem()
    End Sub
    Private Sub AddCollection()
    End Sub
End Class
Class FrmDwtAlcx
    Inherits Form
End Class
Class frmAllEvents
    Inherits Form
End Class
Class FrmDzDp
    Inherits Form
End Class
Class BuRuHeZhouForm
    Inherits Form
End Class
Class FrmwithYw1
    Inherits Form
End Class
