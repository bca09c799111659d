Partial Class frmMain
    ' The handlers reach the Designer's controls through these accessors.
    Friend Function GetPrintControl() As RTBPrintCtrl.RTBPrintCtrl.RTBPrintCtrl
        ' Returns the control with its own type, so calls through this reference reach
        ' RTBPrintCtrl's Print and its shadowed SelectionFont, SelectedRtf, SaveFile, Copy and
        ' Cut.
        Return PrintControl
    End Function
    ''' <summary>
    ''' Same control as GetPrintControl, typed as RichTextBox. Its overridden Text and
    ''' SelectionLength still apply, but calls through this reference bind to the base class's
    ''' SelectionFont, SelectedRtf, SaveFile, Copy and Cut, because Shadows members are picked by
    ''' the reference's declared type.
    ''' </summary>
    Friend Function rtxtEditor() As RichTextBox
        Return PrintControl
    End Function
    Friend Function GetInputTextBox() As TextBox
        Return InputTextBox
    End Function
    ''' <summary>
    ''' ComboBox0 to ComboBox6 each have one accessor, and each returns a reference to the
    ''' Designer's control rather than a copy.
    ''' </summary>
    Friend Function GetComboBox0() As ComboBox
        Return ComboBox0
    End Function
    Friend Function GetComboBox1() As ComboBox
        Return ComboBox1
    End Function
    Friend Function GetComboBox2() As ComboBox
        Return ComboBox2
    End Function
    Friend Function GetComboBox3() As ComboBox
        Return ComboBox3
    End Function
    Friend Function GetComboBox4() As ComboBox
        Return ComboBox4
    End Function
    Friend Function GetComboBox5() As ComboBox
        Return ComboBox5
    End Function
    Friend Function GetComboBox6() As ComboBox
        Return ComboBox6
    End Function
    Friend Function GetTextBox0() As TextBox
        Return TextBox0
    End Function
    Friend Function GetTextBox1() As TextBox
        Return TextBox1
    End Function
    Friend Function GetTreeView() As TreeView
        Return TreeView
    End Function
    Friend Function GetPrimaryButton() As Button
        Return PrimaryButton
    End Function
    Friend Function GetThirdButton() As Button
        Return ThirdButton
    End Function
    Friend Function GetFourthButton() As Button
        Return FourthButton
    End Function
    Friend Function GetOptionCheckBox() As CheckBox
        Return OptionCheckBox
    End Function
    Friend Function GetFirstRadioButton() As RadioButton
        Return FirstRadioButton
    End Function
    Friend Function GetSecondRadioButton() As RadioButton
        Return SecondRadioButton
    End Function
    Friend Function GetThirdRadioButton() As RadioButton
        Return ThirdRadioButton
    End Function
    Friend Function GetFourthRadioButton() As RadioButton
        Return FourthRadioButton
    End Function
    ''' <summary>
    ''' The print document and the two dialogs below are the form's own instances, so settings a
    ''' handler makes on them persist while the form lives.
    ''' </summary>
    Friend Function GetPrintDocument() As Printing.PrintDocument
        Return PrintDocument
    End Function
    Friend Function GetPageSetupDialog() As PageSetupDialog
        Return PageSetupDialog
    End Function
    Friend Function GetPrintDialog() As PrintDialog
        Return PrintDialog
    End Function
    Friend Function GetHelpProvider() As HelpProvider
        Return HelpProvider
    End Function
    Friend Function GetMenuItem285() As ToolStripMenuItem
        Return MenuItem285
    End Function
    Friend Function GetMenuItem286() As ToolStripMenuItem
        Return MenuItem286
    End Function
    Friend Function GetMenuItem287() As ToolStripMenuItem
        Return MenuItem287
    End Function
    ''' <summary>
    ''' Unlike the Get-prefixed accessors, this one is named mnuDopass yet returns MenuItem242, so a
    ''' handler that needs that item must call it by this name.
    ''' </summary>
    Friend Function mnuDopass() As ToolStripMenuItem
        Return MenuItem242
    End Function
End Class
