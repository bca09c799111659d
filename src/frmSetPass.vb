Public Class frmSetPass

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "StartPass", HashPass(Trim(Me.txtPassword.Text)))
        If Len(Trim(Me.txtPassword.Text)) = 0 Then
            frmMain.mnuDopass.Text = "设置启动密码(&D)"
            Me.Close()
        Else
            frmMain.mnuDopass.Text = "取消或修改启动密码(&D)"
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The start-up password is stored as "PBKDF2$" salt "$" hash (Base64, PBKDF2 with SHA-256), never as
    ''' text. An empty password stays empty, which means none.
    ''' </summary>
    Public Shared Function HashPass(ByVal pass As String, Optional ByVal salt() As Byte = Nothing) As String
        If pass = "" Then Return ""
        If salt Is Nothing Then
            salt = New Byte(15) {}
            System.Security.Cryptography.RandomNumberGenerator.Create().GetBytes(salt)
        End If
        Return "PBKDF2$" & Convert.ToBase64String(salt) & "$" & Convert.ToBase64String(New System.Security.Cryptography.Rfc2898DeriveBytes(pass, salt, 100000, System.Security.Cryptography.HashAlgorithmName.SHA256).GetBytes(32))
    End Function

    ''' <summary>
    ''' True when entry is the stored password: hashed by HashPass, or the text an older copy stored.
    ''' </summary>
    Public Shared Function PassMatches(ByVal entry As String, ByVal stored As String) As Boolean
        If Strings.Left(stored, 7) <> "PBKDF2$" Then Return entry = stored
        Return HashPass(entry, Convert.FromBase64String(Split(stored, "$")(1))) = stored
    End Function

    Private Sub frmSetPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
