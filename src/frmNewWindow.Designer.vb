<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewWindow
    Inherits System.Windows.Forms.Form
#Region "Windows 窗体设计器生成的代码 "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public HelpToolTip As System.Windows.Forms.ToolTip
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents Editor As System.Windows.Forms.RichTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewWindow))
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.CloseButton = New System.Windows.Forms.Button
        Me.Editor = New System.Windows.Forms.RichTextBox
        Me.EditMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UndoMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SeparatorItem = New System.Windows.Forms.ToolStripSeparator
        Me.FontMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HintLabel = New System.Windows.Forms.Label
        Me.EditMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(565, 448)
        Me.CloseButton.Name = "cmdClose"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(80, 26)
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = "关闭"
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'RichTextBox1
        '
        Me.Editor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Editor.BackColor = System.Drawing.Color.White
        Me.Editor.ContextMenuStrip = Me.EditMenu
        Me.Editor.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Editor.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Editor.Location = New System.Drawing.Point(0, 0)
        Me.Editor.Name = "RichTextBox1"
        Me.Editor.Size = New System.Drawing.Size(671, 441)
        Me.Editor.TabIndex = 0
        Me.Editor.Text = ""
        '
        'docContextMenuStrip
        '
        Me.EditMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoMenuItem, Me.CutMenuItem, Me.CopyMenuItem, Me.PasteMenuItem, Me.SelectAllMenuItem, Me.SeparatorItem, Me.FontMenuItem})
        Me.EditMenu.Name = "docContextMenuStrip"
        Me.EditMenu.Size = New System.Drawing.Size(116, 142)
        '
        'UndoToolStripMenuItem
        '
        Me.UndoMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.UndoMenuItem.Text = "撤消(&U)"
        '
        'CutToolStripMenuItem
        '
        Me.CutMenuItem.Name = "CutToolStripMenuItem"
        Me.CutMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.CutMenuItem.Text = "剪切(&T)"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.CopyMenuItem.Text = "复制(&C)"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.PasteMenuItem.Text = "粘贴(&P)"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SelectAllMenuItem.Text = "全选(&A)"
        '
        'ToolStripSeparator1
        '
        Me.SeparatorItem.Name = "ToolStripSeparator1"
        Me.SeparatorItem.Size = New System.Drawing.Size(112, 6)
        '
        'FontToolStripMenuItem
        '
        Me.FontMenuItem.Name = "FontToolStripMenuItem"
        Me.FontMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.FontMenuItem.Text = "字体(&F)"
        '
        'Label1
        '
        Me.HintLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.HintLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HintLabel.Location = New System.Drawing.Point(12, 451)
        Me.HintLabel.Name = "Label1"
        Me.HintLabel.Size = New System.Drawing.Size(236, 17)
        Me.HintLabel.TabIndex = 2
        Me.HintLabel.Text = "用鼠标右键点击文本框，会弹出编辑菜单。"
        '
        'frmNewWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(674, 478)
        Me.Controls.Add(Me.Editor)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.HintLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.Name = "frmNewWindow"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.EditMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EditMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UndoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FontMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HintLabel As System.Windows.Forms.Label
#End Region
End Class
