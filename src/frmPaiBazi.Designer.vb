<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmPaiBazi
#Region "Windows 窗体设计器生成的代码 "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub
    'Windows 窗体设计器要求上述过程。
    ' 可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Windows 窗体设计器要求可用组件
    Private components As System.ComponentModel.IContainer
    Public HintPopup As System.Windows.Forms.ToolTip
    Public WithEvents ResultBox As System.Windows.Forms.TextBox
    Public WithEvents LeapMonthBox As System.Windows.Forms.ComboBox
    Public WithEvents ExitButton As System.Windows.Forms.Button
    Public WithEvents ConfirmButton As System.Windows.Forms.Button
    Public WithEvents MinuteBox As System.Windows.Forms.ComboBox
    Public WithEvents HourBox As System.Windows.Forms.ComboBox
    Public WithEvents DayBox As System.Windows.Forms.ComboBox
    Public WithEvents MonthBox As System.Windows.Forms.ComboBox
    Public WithEvents YearBox As System.Windows.Forms.ComboBox
    Public WithEvents CalendarTypeBox As System.Windows.Forms.ComboBox
    Public WithEvents BaziLabel As System.Windows.Forms.Label
    Public WithEvents HourLabel As System.Windows.Forms.Label
    Public WithEvents LeapMonthLabel As System.Windows.Forms.Label
    Public WithEvents MinuteLabel As System.Windows.Forms.Label
    Public WithEvents DayLabel As System.Windows.Forms.Label
    Public WithEvents MonthLabel As System.Windows.Forms.Label
    Public WithEvents YearLabel As System.Windows.Forms.Label
    Public WithEvents CalendarTypeLabel As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPaiBazi))
        Me.HintPopup = New System.Windows.Forms.ToolTip(Me.components)
        Me.ResultBox = New System.Windows.Forms.TextBox()
        Me.LeapMonthBox = New System.Windows.Forms.ComboBox()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.MinuteBox = New System.Windows.Forms.ComboBox()
        Me.HourBox = New System.Windows.Forms.ComboBox()
        Me.DayBox = New System.Windows.Forms.ComboBox()
        Me.MonthBox = New System.Windows.Forms.ComboBox()
        Me.YearBox = New System.Windows.Forms.ComboBox()
        Me.CalendarTypeBox = New System.Windows.Forms.ComboBox()
        Me.BaziLabel = New System.Windows.Forms.Label()
        Me.HourLabel = New System.Windows.Forms.Label()
        Me.LeapMonthLabel = New System.Windows.Forms.Label()
        Me.MinuteLabel = New System.Windows.Forms.Label()
        Me.DayLabel = New System.Windows.Forms.Label()
        Me.MonthLabel = New System.Windows.Forms.Label()
        Me.YearLabel = New System.Windows.Forms.Label()
        Me.CalendarTypeLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ResultBox
        '
        Me.ResultBox.AcceptsReturn = True
        Me.ResultBox.BackColor = System.Drawing.SystemColors.Window
        Me.ResultBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ResultBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ResultBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ResultBox.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ResultBox.Location = New System.Drawing.Point(54, 7)
        Me.ResultBox.MaxLength = 0
        Me.ResultBox.Name = "Text1"
        Me.ResultBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResultBox.Size = New System.Drawing.Size(157, 23)
        Me.ResultBox.TabIndex = 16
        '
        'LeapMonthBox
        '
        Me.LeapMonthBox.BackColor = System.Drawing.Color.White
        Me.LeapMonthBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeapMonthBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.LeapMonthBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LeapMonthBox.Location = New System.Drawing.Point(108, 200)
        Me.LeapMonthBox.Name = "Combo8"
        Me.LeapMonthBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LeapMonthBox.Size = New System.Drawing.Size(65, 25)
        Me.LeapMonthBox.TabIndex = 15
        Me.LeapMonthBox.Text = "否"
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.SystemColors.Control
        Me.ExitButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExitButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ExitButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExitButton.Location = New System.Drawing.Point(138, 242)
        Me.ExitButton.Name = "Command2"
        Me.ExitButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExitButton.Size = New System.Drawing.Size(71, 26)
        Me.ExitButton.TabIndex = 14
        Me.ExitButton.Text = "退出"
        Me.ExitButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ExitButton.UseVisualStyleBackColor = False
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.SystemColors.Control
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConfirmButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Location = New System.Drawing.Point(46, 242)
        Me.ConfirmButton.Name = "Command1"
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(71, 26)
        Me.ConfirmButton.TabIndex = 13
        Me.ConfirmButton.Text = "确定"
        Me.ConfirmButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'MinuteBox
        '
        Me.MinuteBox.BackColor = System.Drawing.Color.White
        Me.MinuteBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.MinuteBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.MinuteBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MinuteBox.Location = New System.Drawing.Point(108, 172)
        Me.MinuteBox.MaxDropDownItems = 31
        Me.MinuteBox.Name = "Combo7"
        Me.MinuteBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MinuteBox.Size = New System.Drawing.Size(65, 25)
        Me.MinuteBox.TabIndex = 12
        '
        'HourBox
        '
        Me.HourBox.BackColor = System.Drawing.Color.White
        Me.HourBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.HourBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.HourBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HourBox.Location = New System.Drawing.Point(108, 144)
        Me.HourBox.MaxDropDownItems = 24
        Me.HourBox.Name = "Combo6"
        Me.HourBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HourBox.Size = New System.Drawing.Size(65, 25)
        Me.HourBox.TabIndex = 11
        '
        'DayBox
        '
        Me.DayBox.BackColor = System.Drawing.Color.White
        Me.DayBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.DayBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.DayBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DayBox.Location = New System.Drawing.Point(108, 118)
        Me.DayBox.MaxDropDownItems = 31
        Me.DayBox.Name = "Combo5"
        Me.DayBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DayBox.Size = New System.Drawing.Size(65, 25)
        Me.DayBox.TabIndex = 10
        '
        'MonthBox
        '
        Me.MonthBox.BackColor = System.Drawing.Color.White
        Me.MonthBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.MonthBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.MonthBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MonthBox.Location = New System.Drawing.Point(108, 92)
        Me.MonthBox.MaxDropDownItems = 12
        Me.MonthBox.Name = "Combo4"
        Me.MonthBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MonthBox.Size = New System.Drawing.Size(65, 25)
        Me.MonthBox.TabIndex = 9
        '
        'YearBox
        '
        Me.YearBox.BackColor = System.Drawing.Color.White
        Me.YearBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.YearBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.YearBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.YearBox.Location = New System.Drawing.Point(108, 66)
        Me.YearBox.MaxDropDownItems = 30
        Me.YearBox.Name = "Combo3"
        Me.YearBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YearBox.Size = New System.Drawing.Size(65, 25)
        Me.YearBox.TabIndex = 8
        '
        'CalendarTypeBox
        '
        Me.CalendarTypeBox.BackColor = System.Drawing.Color.White
        Me.CalendarTypeBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.CalendarTypeBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.CalendarTypeBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CalendarTypeBox.Location = New System.Drawing.Point(108, 39)
        Me.CalendarTypeBox.MaxDropDownItems = 30
        Me.CalendarTypeBox.Name = "Combo2"
        Me.CalendarTypeBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CalendarTypeBox.Size = New System.Drawing.Size(65, 25)
        Me.CalendarTypeBox.TabIndex = 7
        '
        'BaziLabel
        '
        Me.BaziLabel.AutoSize = True
        Me.BaziLabel.BackColor = System.Drawing.SystemColors.Control
        Me.BaziLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.BaziLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.BaziLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BaziLabel.Location = New System.Drawing.Point(8, 10)
        Me.BaziLabel.Name = "Label1"
        Me.BaziLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BaziLabel.Size = New System.Drawing.Size(44, 17)
        Me.BaziLabel.TabIndex = 17
        Me.BaziLabel.Text = "八字："
        '
        'HourLabel
        '
        Me.HourLabel.AutoSize = True
        Me.HourLabel.BackColor = System.Drawing.SystemColors.Control
        Me.HourLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HourLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.HourLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HourLabel.Location = New System.Drawing.Point(54, 146)
        Me.HourLabel.Name = "Label9"
        Me.HourLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HourLabel.Size = New System.Drawing.Size(32, 17)
        Me.HourLabel.TabIndex = 6
        Me.HourLabel.Text = "时："
        '
        'LeapMonthLabel
        '
        Me.LeapMonthLabel.AutoSize = True
        Me.LeapMonthLabel.BackColor = System.Drawing.SystemColors.Control
        Me.LeapMonthLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeapMonthLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.LeapMonthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LeapMonthLabel.Location = New System.Drawing.Point(54, 202)
        Me.LeapMonthLabel.Name = "Label8"
        Me.LeapMonthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LeapMonthLabel.Size = New System.Drawing.Size(44, 17)
        Me.LeapMonthLabel.TabIndex = 5
        Me.LeapMonthLabel.Text = "闰月："
        '
        'MinuteLabel
        '
        Me.MinuteLabel.AutoSize = True
        Me.MinuteLabel.BackColor = System.Drawing.SystemColors.Control
        Me.MinuteLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.MinuteLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.MinuteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MinuteLabel.Location = New System.Drawing.Point(54, 174)
        Me.MinuteLabel.Name = "Label7"
        Me.MinuteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MinuteLabel.Size = New System.Drawing.Size(32, 17)
        Me.MinuteLabel.TabIndex = 4
        Me.MinuteLabel.Text = "分："
        '
        'DayLabel
        '
        Me.DayLabel.AutoSize = True
        Me.DayLabel.BackColor = System.Drawing.SystemColors.Control
        Me.DayLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.DayLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.DayLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DayLabel.Location = New System.Drawing.Point(54, 120)
        Me.DayLabel.Name = "Label5"
        Me.DayLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DayLabel.Size = New System.Drawing.Size(32, 17)
        Me.DayLabel.TabIndex = 3
        Me.DayLabel.Text = "日："
        '
        'MonthLabel
        '
        Me.MonthLabel.AutoSize = True
        Me.MonthLabel.BackColor = System.Drawing.SystemColors.Control
        Me.MonthLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.MonthLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.MonthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MonthLabel.Location = New System.Drawing.Point(54, 94)
        Me.MonthLabel.Name = "Label4"
        Me.MonthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MonthLabel.Size = New System.Drawing.Size(32, 17)
        Me.MonthLabel.TabIndex = 2
        Me.MonthLabel.Text = "月："
        '
        'YearLabel
        '
        Me.YearLabel.AutoSize = True
        Me.YearLabel.BackColor = System.Drawing.SystemColors.Control
        Me.YearLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.YearLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.YearLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YearLabel.Location = New System.Drawing.Point(54, 68)
        Me.YearLabel.Name = "Label3"
        Me.YearLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YearLabel.Size = New System.Drawing.Size(32, 17)
        Me.YearLabel.TabIndex = 1
        Me.YearLabel.Text = "年："
        '
        'CalendarTypeLabel
        '
        Me.CalendarTypeLabel.AutoSize = True
        Me.CalendarTypeLabel.BackColor = System.Drawing.SystemColors.Control
        Me.CalendarTypeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CalendarTypeLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.CalendarTypeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CalendarTypeLabel.Location = New System.Drawing.Point(54, 41)
        Me.CalendarTypeLabel.Name = "Label2"
        Me.CalendarTypeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CalendarTypeLabel.Size = New System.Drawing.Size(56, 17)
        Me.CalendarTypeLabel.TabIndex = 0
        Me.CalendarTypeLabel.Text = "阴阳历："
        '
        'frmPaiBazi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(228, 282)
        Me.Controls.Add(Me.ResultBox)
        Me.Controls.Add(Me.LeapMonthBox)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.MinuteBox)
        Me.Controls.Add(Me.HourBox)
        Me.Controls.Add(Me.DayBox)
        Me.Controls.Add(Me.MonthBox)
        Me.Controls.Add(Me.YearBox)
        Me.Controls.Add(Me.CalendarTypeBox)
        Me.Controls.Add(Me.BaziLabel)
        Me.Controls.Add(Me.HourLabel)
        Me.Controls.Add(Me.LeapMonthLabel)
        Me.Controls.Add(Me.MinuteLabel)
        Me.Controls.Add(Me.DayLabel)
        Me.Controls.Add(Me.MonthLabel)
        Me.Controls.Add(Me.YearLabel)
        Me.Controls.Add(Me.CalendarTypeLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.Name = "frmPaiBazi"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "排八字小窗口"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
