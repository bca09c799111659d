Imports System.IO
Imports System.Reflection

' The records tree of the frmMain that FrmMainTests starts, through its context menu.
Partial Public Class FrmMainTests
    <Test>
    Public Sub GroupRenameMovesItsRecordFiles()
        Dim group = main.GetTreeView().Nodes(5)   ' 其它
        main.GetTreeView().SelectedNode = group
        main.GetInputTextBox().Text = "改名客户"
        main.MenuItem291.PerformClick()   ' 保存记录
        AnswerNextMessage()   ' 确定重命名
        WhenShown(Function(f) TypeOf f Is frmRenameJiedian,
                  Sub(f)
                      CType(f, frmRenameJiedian).TextBox1.Text = "改名组"
                      CType(f, frmRenameJiedian).OK_Button.PerformClick()
                  End Sub)
        main.MenuItem294.PerformClick()   ' 重命名
        Try
            Assert.IsTrue(File.Exists(BaziChart.PrefixText & "改名组.改名客户.rtf"))
            Assert.IsFalse(File.Exists(BaziChart.PrefixText & "其它.改名客户.rtf"))
        Finally
            File.Delete(BaziChart.PrefixText & "改名组.改名客户.rtf")
            File.Delete(BaziChart.PrefixText & "其它.改名客户.rtf")
            group.Nodes.Clear()
            group.Text = "其它"   ' Close saves the tree as the list the next start reads
            GroupNames()(5, 0) = "其它"
        End Try
    End Sub

    <Test>
    Public Sub GroupRenameTakesItsNewNameAndFreesItsOldOne()
        Dim tree = main.GetTreeView()
        Dim last = BaziChart.LineSpacing
        ' Names the group in the dialog that the menu item opens. A refusal's message box is
        ' answered from the dialog before it, once that one is gone.
        Dim answer = Sub(item As ToolStripMenuItem, name As String, refused As Boolean)
                         WhenShown(Function(f) TypeOf f Is frmRenameJiedian OrElse TypeOf f Is frmaddNode,
                                   Sub(f)
                                       If refused Then AnswerNextMessage()   ' 有重名
                                       f.Controls.Find("TextBox1", True)(0).Text = name
                                       CType(f.Controls.Find("OK_Button", True)(0), Button).PerformClick()
                                   End Sub)
                         item.PerformClick()
                     End Sub
        Dim rename = Sub(group As TreeNode, name As String, refused As Boolean)
                         tree.SelectedNode = group
                         AnswerNextMessage()   ' 确定重命名
                         answer(main.MenuItem294, name, refused)   ' 重命名
                     End Sub
        Dim add = Sub(name As String, refused As Boolean) answer(main.MenuItem295, name, refused)   ' 添加目录
        rename(tree.Nodes(2), "同仁", False)   ' 同事
        Try
            rename(tree.Nodes(3), "同仁", True)   ' 朋友
            Assert.AreEqual("朋友", tree.Nodes(3).Text)
            add("同仁", True)
            Assert.AreEqual(last + 1, tree.Nodes.Count)
            add("同事", False)
            Assert.AreEqual("同事", tree.Nodes(last + 1).Text)
        Finally
            For row = last + 1 To BaziChart.LineSpacing
                tree.Nodes.RemoveAt(last + 1)
                GroupNames()(row, 0) = Nothing
            Next
            BaziChart.LineSpacing = last
            tree.Nodes(2).Text = "同事"   ' Close saves the tree as the list the next start reads
            tree.Nodes(3).Text = "朋友"
            GroupNames()(2, 0) = "同事"
        End Try
    End Sub

    ' frmMain's group names, as its duplicate-name checks read them.
    Private Function GroupNames() As String(,)
        Return CType(GetType(frmMain).GetField("_pageTexts", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), String(,))
    End Function
End Class
