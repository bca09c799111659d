''' <summary>
''' 批八字设置: one box per registry value that frmMain's LoadSettingsFromRegistry reads on every
''' build. Each box is named after its value, and its Designer state is the default that
''' LoadSettingsFromRegistry uses when the value is missing.
''' </summary>
Friend Class frmSettings

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each box As CheckBox In OptionsGroup.Controls
            box.Checked = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", box.Name, box.Checked))
        Next
        For Each box As RadioButton In LayoutGroup.Controls
            box.Checked = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", box.Name, box.Checked))
        Next
        FujiaFontSize.Value = CDec(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaFontSize", FujiaFontSize.Value))
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Stored as LoadSettingsFromRegistry's defaults are written: "1"/"0" for the boxes,
        ' "True"/"False" for the layout choice.
        For Each box As CheckBox In OptionsGroup.Controls
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", box.Name, IIf(box.Checked, "1", "0"))
        Next
        For Each box As RadioButton In LayoutGroup.Controls
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", box.Name, CStr(box.Checked))
        Next
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaFontSize", CStr(FujiaFontSize.Value))
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
