' SCAFFOLD (temporary): declarations only, so that the whole program compiles while frmMain's jobs are joined.
Partial Class frmMain
    Friend Sub AddDate()
    End Sub
    Friend Sub AddDatetime()
    End Sub
    Friend Sub WangqiToolStripMenuItem2()
    End Sub
    Friend Sub DayTimeToolStripMenuItem()
    End Sub
    Friend Sub AddCollection()
    End Sub
    Friend Sub cmdRefreshPaibazi_Click()
    End Sub
    Friend Sub method_321()
    End Sub
End Class
Class FrmAbout
    Inherits Form
End Class
Class FrmDwtAlcx
    Inherits Form
End Class
Class FrmDzDp
    Inherits Form
End Class
Class FrmFsJL
    Inherits Form
End Class
Class FrmSetup
    Inherits Form
End Class
Class frmAllEvents
    Inherits Form
End Class
Class frmAnalysis
    Inherits Form
End Class
Class frmChangePassword
    Inherits Form
End Class
Class frmHelp
    Inherits Form
End Class
Class frmOptions
    Inherits Form
End Class
Class frmPrimary
    Inherits Form
End Class
Class frmSetPassword
    Inherits Form
End Class
Class frmSettings
    Inherits Form
End Class
Class BuRuHeZhouForm
    Inherits Form
End Class
Class FrmwithYw1
    Inherits Form
End Class
Class frmNameRoot
    Inherits Form
End Class
Class frmaddNode
    Inherits Form
End Class
Class MainMDIForm
    Inherits Form
    Public Shared mnuMainSetPassword As New ToolStripMenuItem
End Class
