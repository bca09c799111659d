<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FavouredGodsForm
#Region "Windows 窗体设计器生成的代码 "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'该调用是 Windows 窗体设计器所必需的。
		InitializeComponent()
	End Sub
	'窗体重写 Dispose，以清理组件列表。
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
	Public HintTips As System.Windows.Forms.ToolTip
	Public WithEvents CancelCmd As System.Windows.Forms.Button
	Public WithEvents EarthBox As System.Windows.Forms.CheckBox
	Public WithEvents FireBox As System.Windows.Forms.CheckBox
	Public WithEvents WaterBox As System.Windows.Forms.CheckBox
	Public WithEvents WoodBox As System.Windows.Forms.CheckBox
	Public WithEvents MetalBox As System.Windows.Forms.CheckBox
	Public WithEvents RobBox As System.Windows.Forms.CheckBox
	Public WithEvents PeerBox As System.Windows.Forms.CheckBox
	Public WithEvents OwlBox As System.Windows.Forms.CheckBox
	Public WithEvents DirectResourceBox As System.Windows.Forms.CheckBox
	Public WithEvents IndirectWealthBox As System.Windows.Forms.CheckBox
	Public WithEvents DirectWealthBox As System.Windows.Forms.CheckBox
	Public WithEvents EatingBox As System.Windows.Forms.CheckBox
	Public WithEvents HurtingBox As System.Windows.Forms.CheckBox
	Public WithEvents SevenKillBox As System.Windows.Forms.CheckBox
	Public WithEvents DirectOfficerBox As System.Windows.Forms.CheckBox
	Public WithEvents OkCmd As System.Windows.Forms.Button
	Public WithEvents HelpLabel As System.Windows.Forms.Label
	'注意: 以下过程是 Windows 窗体设计器所必需的
	'可以使用 Windows 窗体设计器修改它。  不要使用代码编辑器修改它。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FavouredGodsForm))
		Me.HintTips = New System.Windows.Forms.ToolTip(Me.components)
		Me.CancelCmd = New System.Windows.Forms.Button()
		Me.EarthBox = New System.Windows.Forms.CheckBox()
		Me.FireBox = New System.Windows.Forms.CheckBox()
		Me.WaterBox = New System.Windows.Forms.CheckBox()
		Me.WoodBox = New System.Windows.Forms.CheckBox()
		Me.MetalBox = New System.Windows.Forms.CheckBox()
		Me.RobBox = New System.Windows.Forms.CheckBox()
		Me.PeerBox = New System.Windows.Forms.CheckBox()
		Me.OwlBox = New System.Windows.Forms.CheckBox()
		Me.DirectResourceBox = New System.Windows.Forms.CheckBox()
		Me.IndirectWealthBox = New System.Windows.Forms.CheckBox()
		Me.DirectWealthBox = New System.Windows.Forms.CheckBox()
		Me.EatingBox = New System.Windows.Forms.CheckBox()
		Me.HurtingBox = New System.Windows.Forms.CheckBox()
		Me.SevenKillBox = New System.Windows.Forms.CheckBox()
		Me.DirectOfficerBox = New System.Windows.Forms.CheckBox()
		Me.OkCmd = New System.Windows.Forms.Button()
		Me.HelpLabel = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'CancelCmd
		'
		Me.CancelCmd.BackColor = System.Drawing.SystemColors.Control
		Me.CancelCmd.Cursor = System.Windows.Forms.Cursors.Default
		Me.CancelCmd.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.CancelCmd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CancelCmd.Location = New System.Drawing.Point(198, 177)
		Me.CancelCmd.Name = "cmdCancel"
		Me.CancelCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CancelCmd.Size = New System.Drawing.Size(83, 26)
		Me.CancelCmd.TabIndex = 16
		Me.CancelCmd.Text = "取消"
		Me.CancelCmd.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.CancelCmd.UseVisualStyleBackColor = False
		'
		'EarthBox
		'
		Me.EarthBox.AutoSize = True
		Me.EarthBox.BackColor = System.Drawing.SystemColors.Control
		Me.EarthBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.EarthBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.EarthBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EarthBox.Location = New System.Drawing.Point(126, 136)
		Me.EarthBox.Name = "chkXiTu"
		Me.EarthBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EarthBox.Size = New System.Drawing.Size(51, 21)
		Me.EarthBox.TabIndex = 15
		Me.EarthBox.Text = "喜土"
		Me.EarthBox.UseVisualStyleBackColor = False
		'
		'FireBox
		'
		Me.FireBox.AutoSize = True
		Me.FireBox.BackColor = System.Drawing.SystemColors.Control
		Me.FireBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.FireBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.FireBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FireBox.Location = New System.Drawing.Point(200, 114)
		Me.FireBox.Name = "chkXiHuo"
		Me.FireBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FireBox.Size = New System.Drawing.Size(51, 21)
		Me.FireBox.TabIndex = 14
		Me.FireBox.Text = "喜火"
		Me.FireBox.UseVisualStyleBackColor = False
		'
		'WaterBox
		'
		Me.WaterBox.AutoSize = True
		Me.WaterBox.BackColor = System.Drawing.SystemColors.Control
		Me.WaterBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.WaterBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.WaterBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.WaterBox.Location = New System.Drawing.Point(200, 92)
		Me.WaterBox.Name = "chkXiShui"
		Me.WaterBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.WaterBox.Size = New System.Drawing.Size(51, 21)
		Me.WaterBox.TabIndex = 13
		Me.WaterBox.Text = "喜水"
		Me.WaterBox.UseVisualStyleBackColor = False
		'
		'WoodBox
		'
		Me.WoodBox.AutoSize = True
		Me.WoodBox.BackColor = System.Drawing.SystemColors.Control
		Me.WoodBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.WoodBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.WoodBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.WoodBox.Location = New System.Drawing.Point(126, 114)
		Me.WoodBox.Name = "chkXiMu"
		Me.WoodBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.WoodBox.Size = New System.Drawing.Size(51, 21)
		Me.WoodBox.TabIndex = 12
		Me.WoodBox.Text = "喜木"
		Me.WoodBox.UseVisualStyleBackColor = False
		'
		'MetalBox
		'
		Me.MetalBox.AutoSize = True
		Me.MetalBox.BackColor = System.Drawing.SystemColors.Control
		Me.MetalBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.MetalBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.MetalBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MetalBox.Location = New System.Drawing.Point(126, 92)
		Me.MetalBox.Name = "chkXiJin"
		Me.MetalBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MetalBox.Size = New System.Drawing.Size(51, 21)
		Me.MetalBox.TabIndex = 11
		Me.MetalBox.Text = "喜金"
		Me.MetalBox.UseVisualStyleBackColor = False
		'
		'RobBox
		'
		Me.RobBox.AutoSize = True
		Me.RobBox.BackColor = System.Drawing.SystemColors.Control
		Me.RobBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.RobBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.RobBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RobBox.Location = New System.Drawing.Point(24, 186)
		Me.RobBox.Name = "chkXiJie"
		Me.RobBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RobBox.Size = New System.Drawing.Size(51, 21)
		Me.RobBox.TabIndex = 10
		Me.RobBox.Text = "喜劫"
		Me.RobBox.UseVisualStyleBackColor = False
		'
		'PeerBox
		'
		Me.PeerBox.AutoSize = True
		Me.PeerBox.BackColor = System.Drawing.SystemColors.Control
		Me.PeerBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.PeerBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.PeerBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PeerBox.Location = New System.Drawing.Point(24, 166)
		Me.PeerBox.Name = "chkXiBi"
		Me.PeerBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PeerBox.Size = New System.Drawing.Size(51, 21)
		Me.PeerBox.TabIndex = 9
		Me.PeerBox.Text = "喜比"
		Me.PeerBox.UseVisualStyleBackColor = False
		'
		'OwlBox
		'
		Me.OwlBox.AutoSize = True
		Me.OwlBox.BackColor = System.Drawing.SystemColors.Control
		Me.OwlBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.OwlBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.OwlBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OwlBox.Location = New System.Drawing.Point(24, 146)
		Me.OwlBox.Name = "chkXiXiao"
		Me.OwlBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OwlBox.Size = New System.Drawing.Size(51, 21)
		Me.OwlBox.TabIndex = 8
		Me.OwlBox.Text = "喜枭"
		Me.OwlBox.UseVisualStyleBackColor = False
		'
		'DirectResourceBox
		'
		Me.DirectResourceBox.AutoSize = True
		Me.DirectResourceBox.BackColor = System.Drawing.SystemColors.Control
		Me.DirectResourceBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.DirectResourceBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.DirectResourceBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DirectResourceBox.Location = New System.Drawing.Point(24, 126)
		Me.DirectResourceBox.Name = "chkXiYin"
		Me.DirectResourceBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DirectResourceBox.Size = New System.Drawing.Size(51, 21)
		Me.DirectResourceBox.TabIndex = 7
		Me.DirectResourceBox.Text = "喜印"
		Me.DirectResourceBox.UseVisualStyleBackColor = False
		'
		'IndirectWealthBox
		'
		Me.IndirectWealthBox.AutoSize = True
		Me.IndirectWealthBox.BackColor = System.Drawing.SystemColors.Control
		Me.IndirectWealthBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.IndirectWealthBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.IndirectWealthBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.IndirectWealthBox.Location = New System.Drawing.Point(24, 106)
		Me.IndirectWealthBox.Name = "chkXiPCai"
		Me.IndirectWealthBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.IndirectWealthBox.Size = New System.Drawing.Size(51, 21)
		Me.IndirectWealthBox.TabIndex = 6
		Me.IndirectWealthBox.Text = "喜财"
		Me.IndirectWealthBox.UseVisualStyleBackColor = False
		'
		'DirectWealthBox
		'
		Me.DirectWealthBox.AutoSize = True
		Me.DirectWealthBox.BackColor = System.Drawing.SystemColors.Control
		Me.DirectWealthBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.DirectWealthBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.DirectWealthBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DirectWealthBox.Location = New System.Drawing.Point(24, 86)
		Me.DirectWealthBox.Name = "chkXiZCai"
		Me.DirectWealthBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DirectWealthBox.Size = New System.Drawing.Size(51, 21)
		Me.DirectWealthBox.TabIndex = 5
		Me.DirectWealthBox.Text = "喜才"
		Me.DirectWealthBox.UseVisualStyleBackColor = False
		'
		'EatingBox
		'
		Me.EatingBox.AutoSize = True
		Me.EatingBox.BackColor = System.Drawing.SystemColors.Control
		Me.EatingBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.EatingBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.EatingBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EatingBox.Location = New System.Drawing.Point(24, 66)
		Me.EatingBox.Name = "chkXiShi"
		Me.EatingBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EatingBox.Size = New System.Drawing.Size(51, 21)
		Me.EatingBox.TabIndex = 4
		Me.EatingBox.Text = "喜食"
		Me.EatingBox.UseVisualStyleBackColor = False
		'
		'HurtingBox
		'
		Me.HurtingBox.AutoSize = True
		Me.HurtingBox.BackColor = System.Drawing.SystemColors.Control
		Me.HurtingBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.HurtingBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.HurtingBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HurtingBox.Location = New System.Drawing.Point(24, 46)
		Me.HurtingBox.Name = "chkXiShang"
		Me.HurtingBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HurtingBox.Size = New System.Drawing.Size(51, 21)
		Me.HurtingBox.TabIndex = 3
		Me.HurtingBox.Text = "喜伤"
		Me.HurtingBox.UseVisualStyleBackColor = False
		'
		'SevenKillBox
		'
		Me.SevenKillBox.AutoSize = True
		Me.SevenKillBox.BackColor = System.Drawing.SystemColors.Control
		Me.SevenKillBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.SevenKillBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.SevenKillBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SevenKillBox.Location = New System.Drawing.Point(24, 26)
		Me.SevenKillBox.Name = "chkXiSha"
		Me.SevenKillBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SevenKillBox.Size = New System.Drawing.Size(51, 21)
		Me.SevenKillBox.TabIndex = 2
		Me.SevenKillBox.Text = "喜杀"
		Me.SevenKillBox.UseVisualStyleBackColor = False
		'
		'DirectOfficerBox
		'
		Me.DirectOfficerBox.AutoSize = True
		Me.DirectOfficerBox.BackColor = System.Drawing.SystemColors.Control
		Me.DirectOfficerBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.DirectOfficerBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.DirectOfficerBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DirectOfficerBox.Location = New System.Drawing.Point(24, 6)
		Me.DirectOfficerBox.Name = "chkXiGuan"
		Me.DirectOfficerBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DirectOfficerBox.Size = New System.Drawing.Size(51, 21)
		Me.DirectOfficerBox.TabIndex = 1
		Me.DirectOfficerBox.Text = "喜官"
		Me.DirectOfficerBox.UseVisualStyleBackColor = False
		'
		'OkCmd
		'
		Me.OkCmd.BackColor = System.Drawing.SystemColors.Control
		Me.OkCmd.Cursor = System.Windows.Forms.Cursors.Default
		Me.OkCmd.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.OkCmd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OkCmd.Location = New System.Drawing.Point(198, 147)
		Me.OkCmd.Name = "cmdOk"
		Me.OkCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OkCmd.Size = New System.Drawing.Size(83, 26)
		Me.OkCmd.TabIndex = 0
		Me.OkCmd.Text = "确定"
		Me.OkCmd.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.OkCmd.UseVisualStyleBackColor = False
		'
		'HelpLabel
		'
		Me.HelpLabel.BackColor = System.Drawing.SystemColors.Control
		Me.HelpLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.HelpLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
		Me.HelpLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HelpLabel.Location = New System.Drawing.Point(126, 6)
		Me.HelpLabel.Name = "Label1"
		Me.HelpLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpLabel.Size = New System.Drawing.Size(173, 86)
		Me.HelpLabel.TabIndex = 17
		Me.HelpLabel.Text = "选中喜用神，没有选中的试为闲神或忌神。请同时选中八字需要的十神和五行。选好后点击'确定'，如果不想选择，点击'取消'退出。"
		'
		'FavouredGodsForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(312, 217)
		Me.Controls.Add(Me.CancelCmd)
		Me.Controls.Add(Me.EarthBox)
		Me.Controls.Add(Me.FireBox)
		Me.Controls.Add(Me.WaterBox)
		Me.Controls.Add(Me.WoodBox)
		Me.Controls.Add(Me.MetalBox)
		Me.Controls.Add(Me.RobBox)
		Me.Controls.Add(Me.PeerBox)
		Me.Controls.Add(Me.OwlBox)
		Me.Controls.Add(Me.DirectResourceBox)
		Me.Controls.Add(Me.IndirectWealthBox)
		Me.Controls.Add(Me.DirectWealthBox)
		Me.Controls.Add(Me.EatingBox)
		Me.Controls.Add(Me.HurtingBox)
		Me.Controls.Add(Me.SevenKillBox)
		Me.Controls.Add(Me.DirectOfficerBox)
		Me.Controls.Add(Me.OkCmd)
		Me.Controls.Add(Me.HelpLabel)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmWuXingBJ"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "手工选定喜用神"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
