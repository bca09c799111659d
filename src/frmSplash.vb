' Closes the splash form when any key is pressed. On load, it fills the notice label with a text
' that includes the build string returned by BaziChart.GetMajorMinorBuild.
Partial Friend Class frmSplash


    Private Sub frmSplash_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Integer = AscW(e.KeyChar)
        Me.Close()
        e.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblLicenseTo.Text = "诸葛铁嘴批命2016." & BaziChart.GetMajorMinorBuild() & " 版权所有 （C）" & vbNewLine & "<诸葛易学系列程序>  1998-2016"
    End Sub
End Class
