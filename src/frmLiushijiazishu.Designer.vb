<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLiushijiazishu
    Inherits System.Windows.Forms.Form
#Region "Windows 窗体设计器生成的代码 "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'该调用是 Windows 窗体设计器所必需的。
		InitializeComponent()
	End Sub
	'窗体重写释放以清理组件列表。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
	'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer
	Public _toolTips As System.Windows.Forms.ToolTip
	Public WithEvents ExitButton As System.Windows.Forms.Button
	Public WithEvents OkButton As System.Windows.Forms.Button
	Public WithEvents ResultTextBox As System.Windows.Forms.TextBox
	Public WithEvents InputTextBox As System.Windows.Forms.TextBox
	Public WithEvents SelectComboBox As System.Windows.Forms.ComboBox
	Public WithEvents ResultLabel As System.Windows.Forms.Label
	Public WithEvents InputLabel As System.Windows.Forms.Label
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLiushijiazishu))
        Me._toolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.ResultTextBox = New System.Windows.Forms.TextBox()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.SelectComboBox = New System.Windows.Forms.ComboBox()
        Me.ResultLabel = New System.Windows.Forms.Label()
        Me.InputLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ResultTextBox
        '
        Me.ResultTextBox.AcceptsReturn = True
        Me.ResultTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ResultTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ResultTextBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ResultTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ResultTextBox.Location = New System.Drawing.Point(146, 90)
        Me.ResultTextBox.MaxLength = 0
        Me.ResultTextBox.Name = "txtJieguo"
        Me.ResultTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResultTextBox.Size = New System.Drawing.Size(77, 23)
        Me.ResultTextBox.TabIndex = 4
        Me._toolTips.SetToolTip(Me.ResultTextBox, "显示结果")
        '
        'InputTextBox
        '
        Me.InputTextBox.AcceptsReturn = True
        Me.InputTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.InputTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputTextBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.InputTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputTextBox.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.InputTextBox.Location = New System.Drawing.Point(146, 56)
        Me.InputTextBox.MaxLength = 0
        Me.InputTextBox.Name = "txtInput"
        Me.InputTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputTextBox.Size = New System.Drawing.Size(77, 23)
        Me.InputTextBox.TabIndex = 2
        Me._toolTips.SetToolTip(Me.InputTextBox, "在此输入干支或干支数，然后按回车或点击")
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.SystemColors.Control
        Me.ExitButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExitButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ExitButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExitButton.Location = New System.Drawing.Point(156, 142)
        Me.ExitButton.Name = "cmdExit"
        Me.ExitButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExitButton.Size = New System.Drawing.Size(87, 26)
        Me.ExitButton.TabIndex = 6
        Me.ExitButton.Text = "退出"
        Me.ExitButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ExitButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(56, 142)
        Me.OkButton.Name = "cmdOk"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(87, 26)
        Me.OkButton.TabIndex = 5
        Me.OkButton.Text = "确定"
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'SelectComboBox
        '
        Me.SelectComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.SelectComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelectComboBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.SelectComboBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SelectComboBox.Items.AddRange(New Object() {"由干支查数", "由数查干支"})
        Me.SelectComboBox.Location = New System.Drawing.Point(100, 12)
        Me.SelectComboBox.Name = "cmbSelect"
        Me.SelectComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SelectComboBox.Size = New System.Drawing.Size(99, 25)
        Me.SelectComboBox.TabIndex = 0
        Me.SelectComboBox.Text = "由干支查数"
        '
        'ResultLabel
        '
        Me.ResultLabel.AutoSize = True
        Me.ResultLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ResultLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResultLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ResultLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResultLabel.Location = New System.Drawing.Point(76, 96)
        Me.ResultLabel.Name = "lblJieguo"
        Me.ResultLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResultLabel.Size = New System.Drawing.Size(44, 17)
        Me.ResultLabel.TabIndex = 3
        Me.ResultLabel.Text = "结果："
        '
        'InputLabel
        '
        Me.InputLabel.AutoSize = True
        Me.InputLabel.BackColor = System.Drawing.SystemColors.Control
        Me.InputLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.InputLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.InputLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InputLabel.Location = New System.Drawing.Point(76, 60)
        Me.InputLabel.Name = "lblInput"
        Me.InputLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputLabel.Size = New System.Drawing.Size(56, 17)
        Me.InputLabel.TabIndex = 1
        Me.InputLabel.Text = "请输入："
        '
        'frmLiushijiazishu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(296, 191)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.ResultTextBox)
        Me.Controls.Add(Me.InputTextBox)
        Me.Controls.Add(Me.SelectComboBox)
        Me.Controls.Add(Me.ResultLabel)
        Me.Controls.Add(Me.InputLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.Name = "frmLiushijiazishu"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "六十甲子数互查"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
