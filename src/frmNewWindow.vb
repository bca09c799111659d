' A child editor window that opens offset from the main form and routes its context-menu items to
' the editor's undo, cut, copy, paste, select-all and font commands. Paste is enabled on load and
' on each menu opening only when the clipboard holds RTF or plain text, while cut and copy are
' enabled at each opening only when the editor has selected text.
Option Strict Off
Option Explicit On

Friend Class frmNewWindow

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

   Private Sub frmNewWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' Offsetting by 90 from frmMain's current position cascades this window down and right; for
      ' example, main at Top 50, Left 100 gives Top 140, Left 190.
      Me.Top = frmMain.Top + 90
      Me.Left = frmMain.Left + 90

      ' 设置粘贴选项的可用状态
      If (My.Computer.Clipboard.GetText(TextDataFormat.Rtf) = "") And (My.Computer.Clipboard.GetText(TextDataFormat.Text) = "") Then
         Me.PasteMenuItem.Enabled = False
      Else
         Me.PasteMenuItem.Enabled = True
         Me.PasteMenuItem.Enabled = True
      End If
   End Sub


   '处理“撤销”动作
   Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoMenuItem.Click
      Editor.Undo()
   End Sub

   '处理剪切动作
   Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutMenuItem.Click
      Editor.Cut()
   End Sub
   '处理复制动作
   Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMenuItem.Click
      Editor.Copy()
   End Sub
   '处理粘贴动作
   Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteMenuItem.Click
      Editor.Paste()
   End Sub
   '处理全选
   Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllMenuItem.Click
      Editor.SelectAll()
   End Sub

   '处理快捷菜单的字体选项
   Private Sub FontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontMenuItem.Click
      Dim newFont As New System.Windows.Forms.FontDialog
      newFont.ShowColor = True
      ' The dialog starts from the editor's overall Font, not from the font of the current
      ' selection.
      newFont.Font = Editor.Font
      If newFont.ShowDialog() = DialogResult.OK Then
         ' The chosen font and color go to the selection only, not to the whole editor.
         Editor.SelectionFont = newFont.Font
         Editor.SelectionColor = newFont.Color
      End If
   End Sub

   '设置快捷菜单的关于剪贴板的相关选项的可用状态
   Private Sub docContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EditMenu.Opening
      ' These checks run each time the menu opens, so the item states match the current selection
      ' and clipboard.
      If Editor.SelectedText = "" Then
         Me.CutMenuItem.Enabled = False
         Me.CopyMenuItem.Enabled = False
      Else
         Me.CutMenuItem.Enabled = True
         Me.CopyMenuItem.Enabled = True
      End If

      ' VB's And does not short-circuit, so both clipboard formats are always read; paste stays
      ' disabled only when both are empty.
      If (My.Computer.Clipboard.GetText(TextDataFormat.Rtf) = "") And (My.Computer.Clipboard.GetText(TextDataFormat.Text) = "") Then
         Me.PasteMenuItem.Enabled = False
      Else
         Me.PasteMenuItem.Enabled = True
      End If
   End Sub
End Class
