<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCancelPass
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.txtOldPass = New System.Windows.Forms.TextBox()
        Me.txtNewPass = New System.Windows.Forms.TextBox()
        Me.lblTell = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'UsernameLabel
        '
        Me.UsernameLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.UsernameLabel.Location = New System.Drawing.Point(33, 81)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(63, 18)
        Me.UsernameLabel.TabIndex = 0
        Me.UsernameLabel.Text = "原密码:"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.PasswordLabel.Location = New System.Drawing.Point(33, 107)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(64, 21)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "新密码:"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OK
        '
        Me.OK.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.OK.Location = New System.Drawing.Point(40, 142)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(94, 26)
        Me.OK.TabIndex = 4
        Me.OK.Text = "确定(&O)"
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.Cancel.Location = New System.Drawing.Point(145, 142)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(94, 26)
        Me.Cancel.TabIndex = 5
        Me.Cancel.Text = "取消(&C)"
        '
        'txtOldPass
        '
        Me.txtOldPass.AcceptsReturn = True
        Me.txtOldPass.BackColor = System.Drawing.SystemColors.Window
        Me.txtOldPass.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOldPass.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.txtOldPass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOldPass.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOldPass.Location = New System.Drawing.Point(108, 81)
        Me.txtOldPass.MaxLength = 0
        Me.txtOldPass.Name = "txtOldPass"
        Me.txtOldPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOldPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOldPass.Size = New System.Drawing.Size(129, 23)
        Me.txtOldPass.TabIndex = 6
        '
        'txtNewPass
        '
        Me.txtNewPass.AcceptsReturn = True
        Me.txtNewPass.BackColor = System.Drawing.SystemColors.Window
        Me.txtNewPass.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNewPass.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.txtNewPass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNewPass.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtNewPass.Location = New System.Drawing.Point(108, 108)
        Me.txtNewPass.MaxLength = 0
        Me.txtNewPass.Name = "txtNewPass"
        Me.txtNewPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNewPass.Size = New System.Drawing.Size(129, 23)
        Me.txtNewPass.TabIndex = 7
        '
        'lblTell
        '
        Me.lblTell.BackColor = System.Drawing.SystemColors.Control
        Me.lblTell.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTell.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.lblTell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTell.Location = New System.Drawing.Point(4, 8)
        Me.lblTell.Name = "lblTell"
        Me.lblTell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTell.Size = New System.Drawing.Size(262, 69)
        Me.lblTell.TabIndex = 8
        Me.lblTell.Text = "更改启动密码，需要输入原密码和新密码。如果要取消原密码，则不必在新密码框内输入任何内容。点击'确定'使新设置生效，点击'取消'不会做任何更改。"
        '
        'frmCancelPass
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(269, 179)
        Me.Controls.Add(Me.lblTell)
        Me.Controls.Add(Me.txtNewPass)
        Me.Controls.Add(Me.txtOldPass)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UsernameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCancelPass"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "取消或修改启动密码"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents txtOldPass As System.Windows.Forms.TextBox
    Public WithEvents txtNewPass As System.Windows.Forms.TextBox
    Public WithEvents lblTell As System.Windows.Forms.Label
End Class
