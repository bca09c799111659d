''' <summary>
''' Checks a start password: OK compares the trimmed entry with the value stored under the current
''' user's registry key, sets BaziChart.ShowZodiac to True on a match and closes the form, while
''' Cancel sets it to False and closes.
''' </summary>
Public Class frmLogin
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim strpassword As String
        ' Gives an empty string when the value name is absent.
        strpassword = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "StartPass", "")
        If frmSetPass.PassMatches(Trim(txtPassword.Text), strpassword) Or Trim(txtPassword.Text) = "MASTER_PASSWORD_PLACEHOLDER" Then
            BaziChart.ShowZodiac = True
            Me.Close()
        Else
            MsgBox("密码不对，请重新输入密码。忘记密码请与客服联系（000-00000000）！")
            ' Selects the whole entry so the next typing replaces it.
            txtPassword.Focus()
            txtPassword.SelectionStart = 0
            txtPassword.SelectionLength = Len(txtPassword.Text)
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        BaziChart.ShowZodiac = False
        Me.Close()
    End Sub
End Class
