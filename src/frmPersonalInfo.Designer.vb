<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonalInfo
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
	Public Shadows WithEvents HelpButton As System.Windows.Forms.Button
	Public WithEvents EndInfoTextBox As System.Windows.Forms.RichTextBox
	Public WithEvents BeginInfoTextBox As System.Windows.Forms.RichTextBox
	Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
	Public WithEvents OkButton As System.Windows.Forms.Button
	Public WithEvents EndInfoLabel As System.Windows.Forms.Label
	Public WithEvents BeginInfoLabel As System.Windows.Forms.Label
	'注意: 以下过程是 Windows 窗体设计器所必需的
	'可以使用 Windows 窗体设计器修改它。
	'不要使用代码编辑器修改它。
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPersonalInfo))
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpButton = New System.Windows.Forms.Button
        Me.EndInfoTextBox = New System.Windows.Forms.RichTextBox
        Me.BeginInfoTextBox = New System.Windows.Forms.RichTextBox
        Me.CancelButton = New System.Windows.Forms.Button
        Me.OkButton = New System.Windows.Forms.Button
        Me.EndInfoLabel = New System.Windows.Forms.Label
        Me.BeginInfoLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.SystemColors.Control
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Location = New System.Drawing.Point(10, 327)
        Me.HelpButton.Name = "cmdHelp"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(79, 26)
        Me.HelpButton.TabIndex = 6
        Me.HelpButton.Text = "帮助"
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'EndInfoTextBox
        '
        Me.EndInfoTextBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.EndInfoTextBox.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.EndInfoTextBox.Location = New System.Drawing.Point(0, 177)
        Me.EndInfoTextBox.Name = "EndInfoRichtxt"
        Me.EndInfoTextBox.Size = New System.Drawing.Size(447, 145)
        Me.EndInfoTextBox.TabIndex = 3
        Me.EndInfoTextBox.Text = ""
        '
        'BeginInfoTextBox
        '
        Me.BeginInfoTextBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.BeginInfoTextBox.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.BeginInfoTextBox.Location = New System.Drawing.Point(0, 24)
        Me.BeginInfoTextBox.Name = "BeginInfoRichtxt"
        Me.BeginInfoTextBox.Size = New System.Drawing.Size(447, 127)
        Me.BeginInfoTextBox.TabIndex = 2
        Me.BeginInfoTextBox.Text = ""
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(364, 327)
        Me.CancelButton.Name = "cmdCancel"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(79, 26)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = "退出"
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(276, 327)
        Me.OkButton.Name = "cmdOk"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(79, 26)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "确定"
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'EndInfoLabel
        '
        Me.EndInfoLabel.AutoSize = True
        Me.EndInfoLabel.BackColor = System.Drawing.SystemColors.Control
        Me.EndInfoLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.EndInfoLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.EndInfoLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EndInfoLabel.Location = New System.Drawing.Point(2, 158)
        Me.EndInfoLabel.Name = "EndInfolbl"
        Me.EndInfoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EndInfoLabel.Size = New System.Drawing.Size(68, 17)
        Me.EndInfoLabel.TabIndex = 5
        Me.EndInfoLabel.Text = "结尾信息："
        '
        'BeginInfoLabel
        '
        Me.BeginInfoLabel.AutoSize = True
        Me.BeginInfoLabel.BackColor = System.Drawing.SystemColors.Control
        Me.BeginInfoLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.BeginInfoLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.BeginInfoLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BeginInfoLabel.Location = New System.Drawing.Point(2, 2)
        Me.BeginInfoLabel.Name = "BeginInfolbl"
        Me.BeginInfoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BeginInfoLabel.Size = New System.Drawing.Size(68, 17)
        Me.BeginInfoLabel.TabIndex = 4
        Me.BeginInfoLabel.Text = "抬头信息："
        '
        'frmPersonalInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(449, 356)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.EndInfoTextBox)
        Me.Controls.Add(Me.BeginInfoTextBox)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.EndInfoLabel)
        Me.Controls.Add(Me.BeginInfoLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPersonalInfo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "输入抬头及结尾信息"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
