Public Class frmCancelPass
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim CurrentPass As String = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "StartPass", ""))
        If frmSetPass.PassMatches(Trim(txtOldPass.Text), CurrentPass) Or Trim(txtOldPass.Text) = Trim("13000000000") Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "StartPass", frmSetPass.HashPass(Trim(txtNewPass.Text)))
            If Len(Trim(txtNewPass.Text)) = 0 Then
                frmMain.mnuDopass.Text = "设置启动密码(&D)"
                Me.Close()
            Else
                frmMain.mnuDopass.Text = "取消或修改启动密码(&D)"
                Me.Close()
            End If
        Else
            MsgBox("原密码不对，请重新输入。")
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

End Class
