Imports System.IO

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
        End Try
    End Sub
End Class
