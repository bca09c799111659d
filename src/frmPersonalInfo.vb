''' <summary>
''' Lets the user edit a header text and a footer text that BaziChart holds in TextE and TextF. On
''' load the boxes show the current values. OK writes both texts to Info.txt in the program folder
''' and only then copies them back into BaziChart. Cancel closes without saving.
''' </summary>
Friend Class frmPersonalInfo
	Inherits System.Windows.Forms.Form
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()

    End Sub
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        MsgBox("抬头信息和结尾信息为一些专业用户提供方便。比如有人想在每一次批出八字后都在开始显示欢迎词、日期等，而在结尾显示预测公司名称、公司简介、预测师等。输入完成后，点击'确定'即可，此信息被保存在程序安装路径下的Info.txt文件里。本信息也可修改和取消。", 48)

    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Dim strbegin As String
        If IsDBNull(BeginInfoTextBox.Text) Then
            strbegin = ""
        Else
            strbegin = BeginInfoTextBox.Text
        End If
        Dim strend As String
        If IsDBNull(EndInfoTextBox.Text) Then
            strend = ""
        Else
            strend = EndInfoTextBox.Text
        End If

        ' If the file cannot be opened for writing, the user is asked to close Info.txt and the
        ' form stays open with nothing saved.
        On Error Resume Next
        Err.Clear()
        ' The folder path may or may not end in a backslash, so one is added only when missing.
        If Microsoft.VisualBasic.Strings.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            FileOpen(1, My.Application.Info.DirectoryPath & "Info.txt", OpenMode.Output)
        Else
            FileOpen(1, My.Application.Info.DirectoryPath & "\Info.txt", OpenMode.Output)
        End If
        If Err.Number <> 0 Then
            MsgBox("请关闭文件Info.txt。")
            Exit Sub
        End If
        On Error GoTo 0
        ' Both texts are written on a single line, each after its label.
        PrintLine(1, "抬头信息：" & strbegin & "结尾信息：" & strend)
        FileClose(1)
        BaziChart.TextE = strbegin
        BaziChart.TextF = strend
        Me.Close()

    End Sub
    Private Sub frmPersonalInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        BaziChart.m_frmPersonalInfo()
        ' Filling the boxes from BaziChart means pressing OK without edits writes the current
        ' values back unchanged.
        BeginInfoTextBox.Text = BaziChart.TextE
        EndInfoTextBox.Text = BaziChart.TextF

    End Sub
End Class
