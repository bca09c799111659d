Public Class frmSetPass

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "StartPass", Trim(Me.txtPassword.Text))
        If Len(Trim(Me.txtPassword.Text)) = 0 Then
            frmMain.mnuDopass.Text = "设置启动密码(&D)"
            Me.Close()
        Else
            frmMain.mnuDopass.Text = "取消或修改启动密码(&D)"
            Me.Close()
        End If
    End Sub

    Private Sub frmSetPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
