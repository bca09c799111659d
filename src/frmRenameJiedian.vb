''' <summary>
''' A dialog that shows BaziChart.SeparatorText in TextBox2 when it loads. OK saves the trimmed
''' TextBox1 text as BaziChart.HeaderText and sets BaziChart.PageIndex to 1, while Cancel sets it to
''' 2; both then close.
''' </summary>
Public Class frmRenameJiedian

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        BaziChart.PageIndex = 1
        BaziChart.HeaderText = Trim(TextBox1.Text)
        Me.Close()
    End Sub

    Private Sub frmRenameJiedian_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox2.Text = BaziChart.SeparatorText
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        BaziChart.PageIndex = 2

        Me.Close()
    End Sub
End Class
