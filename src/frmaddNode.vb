Public Class frmaddNode

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' RowCount is 1 on OK and 2 on cancel, which tells the caller which button closed the
        ' dialog.
        BaziChart.RowCount = 1
        BaziChart.ReportTitle = Trim(TextBox1.Text)
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        BaziChart.RowCount = 2
        Me.Close()
    End Sub
End Class
