''' <summary>
''' Builds the About dialog when it loads: it fills the title and labels from the assembly's
''' metadata, shows the registered owner and machine code read from a per-user registry key, and
''' opens a web page or a mail client when the link labels are clicked.
''' </summary>
Public NotInheritable Class frmAboutBox

    Private Sub frmAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 将窗体的标题设置为应用程序的标题
        Dim AppTitle As String
        ' An empty Title falls back to the assembly name with any extension removed.
        If My.Application.Info.Title <> "" Then
            AppTitle = My.Application.Info.Title
        Else
            AppTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("关于 {0}", AppTitle)
        ' 初始化所有标签

        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = String.Format("版本 {0}", BaziChart.GetMajorMinorBuild())
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelCompanyName.Text = My.Application.Info.CompanyName

        '增加用户信息
        If CalendarOptions.IsRegistered Then
            ' GetValue returns the Windows login name when the Name value is absent. If the whole
            ' key is missing it returns Nothing, which concatenates as empty text.
            LabelUser.Text = "本软件使用权属于：" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ExampleSoft\CalveDor221", "Name", Environment.UserName)
        Else
            LabelUser.Text = "本软件尚未注册！"
        End If
        ' This read does not depend on registration, so the "0" default shows whenever PCNB is
        ' missing.
        LabelPCnum.Text = "机器码： " & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ExampleSoft\CalveDor221", "PCNB", "0")
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub LabelHttp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelHttp.Click
        ' The shell "open" verb hands the URL to the default browser, with this form as the owner
        ' window.
        CalendarOptions.ShellExecuteA(Me.Handle.ToInt32, "open", "http://www.maker.example", Nothing, Nothing, 0)
    End Sub

    Private Sub Label7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label7.Click
        ' A mailto target makes the shell open the default mail client, with the application
        ' folder as the working directory.
        CalendarOptions.ShellExecuteA(Me.Handle.ToInt32, "Open", "mailto:support@maker.example", "", My.Application.Info.DirectoryPath, 1)
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
