Imports System.Windows.Forms.RichTextBox
Friend Class frmSearch


    ''' <summary>
    ''' Selection start recorded at the end of each FindNext; a later search starting at that same
    ''' spot skips one character so it moves past the current match.
    ''' </summary>
    Dim FirstPosition As Integer
    ''' <summary>
    ''' When nonzero, FindNext does not skip that character; FindNext clears it after each run.
    ''' </summary>
    Dim SearchOn As Integer
    Dim SearchText As String
    Dim SearchRetVal As Short

    Private Sub txtSearchText_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchText.KeyPress
        ' Enter (code 13) runs the search as if the Search button were clicked.
        Dim KeyAscii As Integer = AscW(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            cmdSearch_Click(cmdSearch, New System.EventArgs())
        End If
        eventArgs.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtReplaceText_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtReplaceText.KeyPress
        Dim KeyAscii As Integer = AscW(eventArgs.KeyChar)
        ' Enter triggers a replace only while the Replace button is enabled, so it follows the
        ' same rule as the button.
        If KeyAscii = 13 AndAlso cmdReplace.Enabled Then
            cmdReplace_Click(cmdReplace, New System.EventArgs())
        End If
        eventArgs.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub cmdReplace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReplace.Click
        ' This overwrites whatever text is currently selected, then searches on from the end of
        ' the inserted text.
        If frmMain.rtxtEditor.SelectedText <> "" Then
            frmMain.rtxtEditor.SelectedText = txtReplaceText.Text
        End If

        cmdSearch_Click(cmdSearch, New System.EventArgs())
    End Sub

    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
        ' FindNext reads the stored search text, so it must be refreshed from the box first.
        searchText = txtSearchText.Text
        FindNext()
    End Sub

    Private Sub frmSearch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        txtSearchText.Text = ""
        txtReplaceText.Text = ""
        firstPosition = 0
        searchRetVal = 0
        txtSearchText.TabIndex = 0
        ' Both buttons start disabled and are only enabled by the TextChanged handlers once text
        ' is typed.
        cmdSearch.Enabled = False
        cmdReplace.Enabled = False
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub txtReplaceText_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReplaceText.TextChanged

        If txtSearchText.Text <> "" Then
            cmdReplace.Enabled = 1
        End If


        ' Replace stays enabled only while both boxes hold text.
        If txtReplaceText.Text = "" Or txtSearchText.Text = "" Then
            cmdReplace.Enabled = 0
        End If
    End Sub

    Private Sub txtSearchText_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearchText.TextChanged

        cmdSearch.Enabled = 1

        ' Search needs non-empty text; clearing it also disables Replace.
        If txtSearchText.Text = "" Then
            cmdSearch.Enabled = 0
            cmdReplace.Enabled = 0
        End If

        If txtSearchText.Text <> "" And txtReplaceText.Text <> "" Then
            cmdReplace.Enabled = 1
        End If

    End Sub

    Sub FindNext()

        Dim Adjust As Short
        Dim StartPos As Integer
        Dim SearchFor As String
        Dim SearchIn As String

        ' Example: a previous match was selected at index 5 and the selection is unchanged, so
        ' Adjust is 1 and the search starts at 0-based index 6, past that match.
        If firstPosition = frmMain.rtxtEditor.SelectionStart Then
            Adjust = 1
        Else
            Adjust = 0
        End If

        If searchOn Then
            Adjust = 0
        End If


        StartPos = frmMain.rtxtEditor.SelectionStart + Adjust
        SearchFor = searchText
        SearchIn = frmMain.rtxtEditor.Text

        ' InStr is 1-based, so StartPos + 1 turns the 0-based editor position into InStr's start.
        ' A hit at InStr result 10 selects from editor index 9.
        Dim MatchFound As Integer = InStr(StartPos + 1, SearchIn, SearchFor)

        If MatchFound Then
            frmMain.rtxtEditor.SelectionStart = MatchFound - 1
            frmMain.rtxtEditor.SelectionLength = Len(SearchFor)
            frmMain.rtxtEditor.HideSelection = 0
            Me.Activate()
        Else
            ' Shows a warning box with style 48 and leaves the selection unchanged.
            Dim A As Short = MsgBox("未找到搜索文本", 48)
        End If

        firstPosition = frmMain.rtxtEditor.SelectionStart
        searchOn = False

    End Sub

End Class
