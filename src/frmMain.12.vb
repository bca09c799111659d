Option Strict Off
Option Explicit On

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

#Region "treeview上右键菜单的各项功能函数"
    ''' <summary>
    ''' Renames a group or a record after a confirmation and the rename dialog, keeping the tree,
    ''' the arrays and the .rtf files in line.
    ''' </summary>
    Private Sub mnuRightClickMulu_Rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem294.Click
        Dim str As String
        Dim ls_era As String
        Dim i, j, k, m As Integer
        Dim intResult As DialogResult
        Dim strResult() As String

        ' The old path is taken before anything changes, because it names the files to rename and
        ' shows whether the node's path really changed.
        ls_era = GetTreeView.SelectedNode.FullPath
        BaziChart.SeparatorText = GetTreeView.SelectedNode.Text
        str = "您要重命名‘" & BaziChart.SeparatorText & "’吗？"
        intResult = MessageBox.Show(str, "确定重命名", MessageBoxButtons.OKCancel)

        If intResult = DialogResult.Cancel Then
        Else
            ' j is the group's row in _pageLengths and _pageTexts, since a root's Index equals its
            ' row.
            If GetTreeView.SelectedNode.Level <> 0 Then '子节点中重命名
                j = GetTreeView.SelectedNode.Parent.Index
            Else '根节点中重命名
                j = GetTreeView.SelectedNode.Index
            End If

            frmRenameJiedian.ShowDialog()
            ' Goes on only when the dialog left a non-empty BaziChart.HeaderText and
            ' BaziChart.PageIndex equal to 1; otherwise nothing changes.
            If Not (BaziChart.HeaderText = "") And BaziChart.PageIndex = 1 Then
                If GetTreeView.SelectedNode.Level <> 0 Then '子节点中重命名
                    ' Slots 1 to _pageLengths(j)-1 hold the group's record names, so a name
                    ' already in the group stops the rename.
                    For k = 1 To _pageLengths(j) - 1
                        If _pageBuffer(j, k, 1) = BaziChart.HeaderText Then
                            MessageBox.Show("此目录里有相同的客户名了，请重新命名。")
                            GoTo aa
                        End If
                    Next
                    GetTreeView.SelectedNode.Text = BaziChart.HeaderText

                    If Not (ls_era = GetTreeView.SelectedNode.FullPath) Then
                        ' Record node Index i sits in slot i+1, because slot 0 of the row is the
                        ' group name.
                        _pageBuffer(GetTreeView.SelectedNode.Parent.Index, GetTreeView.SelectedNode.Index + 1, 1) = BaziChart.HeaderText
                        Try
                            ' RenameFile takes only the new name, so the file stays under
                            ' PrefixText; with '.' as the path separator, group A and record Li
                            ' give A.Li.rtf.
                            My.Computer.FileSystem.RenameFile(BaziChart.PrefixText & ls_era & ".rtf", GetTreeView.SelectedNode.FullPath & ".rtf")
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                Else
                    ' Group names are checked in column 0 of rows 0 to LineSpacing, the last group
                    ' row.
                    For k = 0 To BaziChart.LineSpacing
                        If _pageTexts(k, 0) = BaziChart.HeaderText Then
                            MessageBox.Show("您输入的根节点名称有重名，请重新命名。")
                            GoTo aa
                        End If
                    Next
                    GetTreeView.SelectedNode.Text = BaziChart.HeaderText
                    _pageTexts(j, 0) = BaziChart.HeaderText

                    i = My.Computer.FileSystem.GetFiles(BaziChart.PrefixText).Count
                    m = 0
                    ' Old and new names are gathered first and renamed after the loop, because
                    ' GetFiles is called again on each pass and renaming in between could change
                    ' the listing being indexed.
                    Dim strOld(2000), strNew(2000) As String
                    For j = 0 To i - 1
                        ' A file such as A.Li.rtf splits into A, Li and rtf; when group A becomes
                        ' B, it is queued to become B.Li.rtf.
                        strResult = Split(System.IO.Path.GetFileName(My.Computer.FileSystem.GetFiles(BaziChart.PrefixText)(j)), ".")

                        If ls_era = strResult(0) Then
                            strOld(m) = BaziChart.PrefixText & ls_era & "." & strResult(1) & ".rtf"
                            strNew(m) = BaziChart.HeaderText & "." & strResult(1) & ".rtf"
                            m = m + 1
                        End If
                    Next
                    For j = 0 To m - 1
                        My.Computer.FileSystem.RenameFile(strOld(j), strNew(j))
                    Next
                End If

            End If

        End If
aa:
    End Sub

    ''' <summary>
    ''' Adds a group only when the add dialog leaves a non-empty ReportTitle and RowCount equal to
    ''' 1, and only if no existing group row has that name.
    ''' </summary>
    Private Sub mnuRightClickMulu_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem295.Click
        Dim i As Integer
        frmaddNode.ShowDialog()
        If Not (BaziChart.ReportTitle = "") And BaziChart.RowCount = 1 Then
            '过滤掉相同的根目录名
            For i = 0 To BaziChart.LineSpacing
                If _pageTexts(i, 0) = BaziChart.ReportTitle Then
                    MsgBox("您添加的节点名称和原来的根节点有重名，请重新输入根节点名称。")
                    GoTo terminate
                End If
            Next i

            ' The new group takes row LineSpacing+1 with length 1, meaning its name and no
            ' records. With groups in rows 0 to 2, it gets row 3 and becomes root node 3.
            BaziChart.LineSpacing = BaziChart.LineSpacing + 1
            _pageLengths(BaziChart.LineSpacing) = 1
            _pageTexts(BaziChart.LineSpacing, 0) = BaziChart.ReportTitle

            GetTreeView.Nodes.Add(New TreeNode(BaziChart.ReportTitle))
        End If
terminate:
    End Sub

    ''' <summary>
    ''' Reports how many records a group holds. Selecting a record first moves the selection to its
    ''' group, which also fires the AfterSelect handler, and GetNodeCount(True) counts every
    ''' descendant.
    ''' </summary>
    Private Sub mnuRightClick_GetCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem296.Click
        If GetTreeView.SelectedNode.Level <> 0 Then
            GetTreeView.SelectedNode = GetTreeView.SelectedNode.Parent
        End If
        Dim str As String = "'" & GetTreeView.SelectedNode.FullPath & "'" & "里有 " & GetTreeView.SelectedNode.GetNodeCount(True).ToString() & " 个记录。"
        MessageBox.Show(str)
    End Sub

    ''' <summary>
    ''' Runs on every selection change, not only from the menu. A record's file is loaded into the
    ''' print control and its name put in the name box, so a later save writes back to the same
    ''' file; group nodes load nothing.
    ''' </summary>
    Private Sub mnuRightClickRtf_preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeView.AfterSelect
        Dim rtfMingming As String = ""
        Try
            rtfMingming = BaziChart.PrefixText & GetTreeView.SelectedNode.FullPath & ".rtf"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        If GetTreeView.SelectedNode.Level <> 0 Then
            Try
                GetPrintControl.LoadFile(rtfMingming, RichTextBoxStreamType.RichText)
                GetInputTextBox.Text = GetTreeView.SelectedNode.Text
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Does the same load as on selection, but is started from the menu and tells the user when a
    ''' group is selected instead of a record.
    ''' </summary>
    Private Sub mnuRightClick_LoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem292.Click
        '加载文件内容到编辑框
        Dim rtfMingming As String = ""
        Try
            rtfMingming = BaziChart.PrefixText & GetTreeView.SelectedNode.FullPath & ".rtf"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        If GetTreeView.SelectedNode.Level = 0 Then
            MessageBox.Show("您点击的是根分类目录，请选中里面的相应文件，再打开。")
        Else
            Try
                GetPrintControl.LoadFile(rtfMingming, RichTextBoxStreamType.RichText)
                GetInputTextBox.Text = GetTreeView.SelectedNode.Text
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves the report as a record named after the name box, in the selected group (or the group
    ''' of the selected record), where the load handlers look for it. A record of the same name is
    ''' overwritten.
    ''' </summary>
    Private Sub mnuRightClick_SaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem291.Click
        Dim j, k As Integer
        Dim rootNode As TreeNode = GetTreeView.SelectedNode
        Dim strName As String = Trim(GetInputTextBox.Text)
        If rootNode Is Nothing Or strName = "" Then
            MessageBox.Show("请先选中一个目录，并在姓名框里输入客户名，再保存。")
            Exit Sub
        End If
        ' A selected record is swapped for its group, so the file is named group.record, e.g.
        ' A.Li.rtf, like the paths the load handlers build.
        If rootNode.Level <> 0 Then rootNode = rootNode.Parent
        j = rootNode.Index
        Try
            GetPrintControl.SaveFile(BaziChart.PrefixText & rootNode.Text & "." & strName & ".rtf", RichTextBoxStreamType.RichText)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' If the name is already in the group, the file was just overwritten and nothing else
        ' changes. If not, the loop leaves k at _pageLengths(j), e.g. 3 for a group with two
        ' records.
        For k = 1 To _pageLengths(j) - 1
            If _pageBuffer(j, k, 1) = strName Then Exit Sub
        Next
        ' A new record takes the next slot of its group row, as assigntotv lays them out.
        _pageBuffer(j, k, 1) = strName
        _pageLengths(j) = k + 1
        rootNode.Nodes.Add(New TreeNode(strName))
        ' The list file is rewritten so the new record is there on the next load.
        SaveMuluList()
    End Sub

    ''' <summary>
    ''' Deletes the selected record and its file. Groups are not deleted.
    ''' </summary>
    Private Sub mnuRightClick_DeleteFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem293.Click
        Dim j, k As Integer
        If GetTreeView.SelectedNode Is Nothing OrElse GetTreeView.SelectedNode.Level = 0 Then
            MessageBox.Show("请选中目录里的相应记录，再删除。")
            Exit Sub
        End If
        If MessageBox.Show("您要删除‘" & GetTreeView.SelectedNode.Text & "’吗？", "确定删除", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then Exit Sub
        Try
            ' A failed delete is reported, and the record is still taken out of the tree, the
            ' arrays and the list file.
            My.Computer.FileSystem.DeleteFile(BaziChart.PrefixText & GetTreeView.SelectedNode.FullPath & ".rtf")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' The later records of the group move up one slot, as the tree's own nodes do.
        j = GetTreeView.SelectedNode.Parent.Index
        ' With length 4 (slots 1 to 3) and node Index 0, slot 1 takes slot 2 and slot 2 takes slot
        ' 3, then the length drops to 3; the stale slot 3 lies beyond the length.
        For k = GetTreeView.SelectedNode.Index + 1 To _pageLengths(j) - 2
            _pageBuffer(j, k, 1) = _pageBuffer(j, k + 1, 1)
        Next
        _pageLengths(j) = _pageLengths(j) - 1
        ' The node is removed only after the shift, since the loop reads its Index and Parent.
        GetTreeView.SelectedNode.Remove()
        SaveMuluList()
    End Sub

    ''' <summary>
    ''' Writes the tree back to the list file at SuffixText in the format readtextfile reads,
    ''' replacing the old file.
    ''' </summary>
    Private Sub SaveMuluList()
        ' savetreeview appends to _cachedInput, so each save starts it empty.
        _cachedInput = ""
        savetreeview(Me.GetTreeView)

        If System.IO.File.Exists(BaziChart.SuffixText) Then
            System.IO.File.Delete(BaziChart.SuffixText)
        End If
        System.IO.File.WriteAllText(BaziChart.SuffixText, _cachedInput)
    End Sub
#End Region

    ''' <summary>
    ''' Reads the list file. Lines up to a "1" line belong to one group: the group name first, then
    ''' its records as group.record. The "1" closes the group and starts the next row.
    ''' </summary>
    Private Sub readtextfile(ByVal path As String)
        Dim rsr As System.IO.StreamReader
        Dim ln, lo As Integer
        Dim ls_fl As String
        rsr = New System.IO.StreamReader(path)
        ln = 0
        lo = 0
        ls_fl = ""
        Do
            ls_fl = rsr.ReadLine
            ' This is set before each line is handled, so when the closing "1" is read it holds
            ' the group's line count. For example, A, A.Li, 1 leaves _pageTexts(0,1)=A.Li and
            ' _pageLengths(0)=2.
            _pageLengths(ln) = lo
            If ls_fl = "1" Then
                ln = ln + 1
                lo = 0
            End If
            If ls_fl <> "1" Then
                '添加子节点
                _pageTexts(ln, lo) = ls_fl
                lo = lo + 1
            End If
        Loop Until rsr.EndOfStream
        rsr.Close()
        ' ln has moved one past the last closed group, so LineSpacing ends as the last group's row
        ' index, 0 for one group.
        BaziChart.LineSpacing = ln - 1
    End Sub

    ''' <summary>
    ''' Loads the list file, then puts each row's group name in column 0 of _pageBuffer and its
    ''' record names in column 1.
    ''' </summary>
    Private Sub assignrtfmingming()
        Dim ln, lo As Integer

        ln = 0
        lo = 0
        readtextfile(BaziChart.SuffixText)

        For ln = 0 To BaziChart.LineSpacing
            ' All 2000 slots of each row are scanned, and empty ones are skipped.
            For lo = 0 To 1999
                If _pageTexts(ln, lo) = "" Then
                    Continue For
                End If
                If _pageLengths(ln) = 1 Then
                    _pageBuffer(ln, lo, 0) = _pageTexts(ln, lo)
                ElseIf InStr(_pageTexts(ln, lo), ".") = 0 Then
                    _pageBuffer(ln, lo, 0) = _pageTexts(ln, lo)
                Else
                    ' The record name is the text after the first '.', e.g. A.Li gives Li: Len 4
                    ' minus InStr 2 leaves the 2 rightmost characters.
                    _pageBuffer(ln, lo, 1) = Microsoft.VisualBasic.Right(_pageTexts(ln, lo), Len(_pageTexts(ln, lo)) - InStr(_pageTexts(ln, lo), "."))
                End If
            Next
        Next
    End Sub


    ''' <summary>
    ''' Rebuilds the tree from _pageBuffer. Root ln gets the group name from slot 0 of column 0, and
    ''' its children get the record names in slots 1 to _pageLengths(ln)-1. BeginUpdate and
    ''' EndUpdate stop a redraw per node.
    ''' </summary>
    Private Sub assigntotv()
        Dim ln, lo As Integer
        GetTreeView.BeginUpdate()

        GetTreeView.Nodes.Clear()

        For ln = 0 To BaziChart.LineSpacing
            GetTreeView.Nodes.Add(New TreeNode(_pageBuffer(ln, 0, 0)))
            If _pageLengths(ln) <> 1 Then
                For lo = 1 To _pageLengths(ln) - 1
                    GetTreeView.Nodes.Item(ln).Nodes.Add(New TreeNode(_pageBuffer(ln, lo, 1)))

                Next
            End If
        Next
        GetTreeView.EndUpdate()
    End Sub

    ''' <summary>
    ''' Appends each group's subtree to _cachedInput, followed by the "1" line that readtextfile
    ''' takes as the group's end.
    ''' </summary>
    Private Sub savetreeview(ByVal tree As TreeView)
        Dim myNode As TreeNode

        For Each myNode In tree.Nodes
            treeNodes(myNode)
            _cachedInput = _cachedInput & "1" & vbNewLine
        Next
    End Sub

    Private Sub treeNodes(ByVal node As TreeNode)
        ' A '.' separator makes FullPath read group.record, the form that assignrtfmingming splits
        ' and the .rtf names use. Nodes are written depth first, each parent before its children.
        node.TreeView.PathSeparator = "."
        _cachedInput = _cachedInput & node.FullPath & vbNewLine

        For Each n As TreeNode In node.Nodes
            treeNodes(n)
        Next
    End Sub

    ''' <summary>
    ''' Show leaves this form usable, unlike the modal ShowDialog in the handler below.
    ''' </summary>
    Private Sub mnuBuru_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        BuRuHeZhouForm.Show()
    End Sub
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FrmwithYw1.ShowDialog()
    End Sub
End Class
