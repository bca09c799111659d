''' <summary>
''' Converts between a sixty-cycle stem-branch name and its position from 1 to 60, in the direction
''' named by the combo box text. The OK handler picks one of two lookups. Each lookup reads the
''' trimmed input box, stops with a warning on empty, unparsable or out-of-range input, and
''' otherwise writes the answer to the result box. Pressing Enter in the input box clicks OK.
''' </summary>
Friend Class frmLiushijiazishu

	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExitButton.Click
		Me.Close()
	End Sub

	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
		If SelectComboBox.Text = "由干支查数" Then
			' The extra parentheses pass a copy, so the lookup's ByRef assignment never changes
			' the combo box text.
			cmdOK_GZChaShu((SelectComboBox.Text))
		ElseIf SelectComboBox.Text = "由数查干支" Then 
			cmdOK_ChaGZ((SelectComboBox.Text))
		End If
	End Sub
	
    Private Sub cmdOK_GZChaShu(ByRef inputText As String)
        Dim ganzhi As Short


        inputText = Trim(InputTextBox.Text)

        '如果没有输入干支，则报错
        If InputTextBox.Text = "" Then
            MsgBox("您还没有输入干支。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "没有输入干支")
            Exit Sub
        End If

        '如果输入的干支不在1-60范围内，则报错
        If BaziChart.GetCycleIndex(inputText) < 1 Or BaziChart.GetCycleIndex(inputText) > 60 Then
            MsgBox("输入的干支不对，请重新输入", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "干支不对")
            Exit Sub
        End If
        '查找干支对应的数，并赋值给变量ganzhi
        ganzhi = BaziChart.GetCycleIndex(inputText)

        '显示干支对应的数
        ResultTextBox.Text = ganzhi

    End Sub

    Private Sub cmdOK_ChaGZ(ByRef inputText As String)
        Dim ganzhi As Short

        '如果没有输入内容，则报错
        If InputTextBox.Text = "" Then
            MsgBox("您还没有输入干支数。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "没有输入干支数")
            Exit Sub
        End If

        inputText = Trim(InputTextBox.Text)
        On Error Resume Next
        Err.Clear()
        ' Text that is not a number, or a number outside the Short range such as 70000, raises an
        ' error that is caught below. A value like 70 converts and then fails the 1-60 test.
        ganzhi = CShort(inputText) '把字符串类型转化为短整数

        '如果这个转化出错，则说明输入的数不是数字，或者太大
        If Err.Number <> 0 Then
            MsgBox("输入的数据不对，或者不是数字，或者数字太大。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "数据不对")
            Exit Sub
        End If
        On Error GoTo 0

        '如果输入的数字不在1-60范围内，则报错
        If ganzhi < 1 Or ganzhi > 60 Then
            MsgBox("输入的数字没有在1-60范围内，请重新输入。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "数字不对")
            Exit Sub
        End If

        ResultTextBox.Text = BaziChart.SixtyCycleNames(ganzhi)

    End Sub

    Private Sub txtInput_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles InputTextBox.KeyPress
        Dim KeyAscii As Integer = AscW(eventArgs.KeyChar)

        '回车确定
        If KeyAscii = 13 Then
            OkButton.PerformClick()
        End If

        eventArgs.KeyChar = ChrW(KeyAscii)
        '按键处理完毕，不需刷新
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

End Class
