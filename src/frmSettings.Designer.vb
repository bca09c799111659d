<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.OptionsGroup = New System.Windows.Forms.GroupBox
        Me.chkGanzhishsha = New System.Windows.Forms.CheckBox
        Me.chkXiaoyun = New System.Windows.Forms.CheckBox
        Me.chkliunianliuyue = New System.Windows.Forms.CheckBox
        Me.chkliunianshensha = New System.Windows.Forms.CheckBox
        Me.chkchonghe = New System.Windows.Forms.CheckBox
        Me.chkzhongdaguankou = New System.Windows.Forms.CheckBox
        Me.chkMinggong = New System.Windows.Forms.CheckBox
        Me.chkChenggu = New System.Windows.Forms.CheckBox
        Me.chkLiuNianJiRi = New System.Windows.Forms.CheckBox
        Me.FujiaZhongshenGua = New System.Windows.Forms.CheckBox
        Me.FujiaLNYCh_ShSh = New System.Windows.Forms.CheckBox
        Me.FujiaGuiguzi = New System.Windows.Forms.CheckBox
        Me.FujiaXingge = New System.Windows.Forms.CheckBox
        Me.FujiaHunyin = New System.Windows.Forms.CheckBox
        Me.FujiaXiongdijm = New System.Windows.Forms.CheckBox
        Me.FujiaZinv = New System.Windows.Forms.CheckBox
        Me.FujiaCaiyun = New System.Windows.Forms.CheckBox
        Me.FujiaShiye = New System.Windows.Forms.CheckBox
        Me.FujiaYizhangjing = New System.Windows.Forms.CheckBox
        Me.FujiaWuxingBingli = New System.Windows.Forms.CheckBox
        Me.FujiaZuyefumu = New System.Windows.Forms.CheckBox
        Me.FujiaHoutianbujiu = New System.Windows.Forms.CheckBox
        Me.FujiaJianpiliunian = New System.Windows.Forms.CheckBox
        Me.FujiaXiaoerguansha = New System.Windows.Forms.CheckBox
        Me.FujiaLiunianyuncheng10 = New System.Windows.Forms.CheckBox
        Me.FujiaLiunianyuncheng20 = New System.Windows.Forms.CheckBox
        Me.FujiaLiunianyuncheng30 = New System.Windows.Forms.CheckBox
        Me.FujiaLiunianyuncheng40 = New System.Windows.Forms.CheckBox
        Me.FujiaLiunianyuncheng50 = New System.Windows.Forms.CheckBox
        Me.FujiaLiunianyuncheng60 = New System.Windows.Forms.CheckBox
        Me.FujiaLiunianyuncheng70 = New System.Windows.Forms.CheckBox
        Me.FujiaLiunianyuncheng80 = New System.Windows.Forms.CheckBox
        Me.FujiaLNWuxingfen = New System.Windows.Forms.CheckBox
        Me.Fujiafanfuyin = New System.Windows.Forms.CheckBox
        Me.FujiaRiganLunm = New System.Windows.Forms.CheckBox
        Me.FujiafanfuyinSuishu = New System.Windows.Forms.CheckBox
        Me.FujiaJiarukhzl = New System.Windows.Forms.CheckBox
        Me.FujiaYezishi = New System.Windows.Forms.CheckBox
        Me.FujiaShuzimy = New System.Windows.Forms.CheckBox
        Me.FujiaLiunianGZ = New System.Windows.Forms.CheckBox
        Me.FujianyrsLunming = New System.Windows.Forms.CheckBox
        Me.FujiaZhqiminggong = New System.Windows.Forms.CheckBox
        Me.LayoutGroup = New System.Windows.Forms.GroupBox
        Me.rdbBaZiDayunShuZY = New System.Windows.Forms.RadioButton
        Me.rdbBaZiDayunShuYZ = New System.Windows.Forms.RadioButton
        Me.rdbBaZiDayunHengPai = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.FujiaFontSize = New System.Windows.Forms.NumericUpDown
        Me.TableLayoutPanel1.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.LayoutGroup.SuspendLayout()
        CType(Me.FujiaFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(339, 432)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(153, 33)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.Location = New System.Drawing.Point(80, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(68, 25)
        Me.Cancel_Button.TabIndex = 2
        Me.Cancel_Button.Text = "取消"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(68, 25)
        Me.OK_Button.TabIndex = 1
        Me.OK_Button.Text = "确定"
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkGanzhishsha, Me.chkXiaoyun, Me.chkliunianliuyue, Me.chkliunianshensha, Me.chkchonghe, Me.chkzhongdaguankou, Me.chkMinggong, Me.chkChenggu, Me.chkLiuNianJiRi, Me.FujiaZhongshenGua, Me.FujiaLNYCh_ShSh, Me.FujiaGuiguzi, Me.FujiaXingge, Me.FujiaHunyin, Me.FujiaXiongdijm, Me.FujiaZinv, Me.FujiaCaiyun, Me.FujiaShiye, Me.FujiaYizhangjing, Me.FujiaWuxingBingli, Me.FujiaZuyefumu, Me.FujiaHoutianbujiu, Me.FujiaJianpiliunian, Me.FujiaXiaoerguansha, Me.FujiaLiunianyuncheng10, Me.FujiaLiunianyuncheng20, Me.FujiaLiunianyuncheng30, Me.FujiaLiunianyuncheng40, Me.FujiaLiunianyuncheng50, Me.FujiaLiunianyuncheng60, Me.FujiaLiunianyuncheng70, Me.FujiaLiunianyuncheng80, Me.FujiaLNWuxingfen, Me.Fujiafanfuyin, Me.FujiaRiganLunm, Me.FujiafanfuyinSuishu, Me.FujiaJiarukhzl, Me.FujiaYezishi, Me.FujiaShuzimy, Me.FujiaLiunianGZ, Me.FujianyrsLunming, Me.FujiaZhqiminggong})
        Me.OptionsGroup.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.OptionsGroup.Location = New System.Drawing.Point(12, 12)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Size = New System.Drawing.Size(480, 340)
        Me.OptionsGroup.TabIndex = 0
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "批八字附加内容"
        '
        'chkGanzhishsha
        '
        Me.chkGanzhishsha.AutoSize = True
        Me.chkGanzhishsha.Checked = True
        Me.chkGanzhishsha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGanzhishsha.Location = New System.Drawing.Point(12, 22)
        Me.chkGanzhishsha.Name = "chkGanzhishsha"
        Me.chkGanzhishsha.TabIndex = 0
        Me.chkGanzhishsha.Text = "干支神煞"
        '
        'chkXiaoyun
        '
        Me.chkXiaoyun.AutoSize = True
        Me.chkXiaoyun.Checked = True
        Me.chkXiaoyun.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkXiaoyun.Location = New System.Drawing.Point(12, 44)
        Me.chkXiaoyun.Name = "chkXiaoyun"
        Me.chkXiaoyun.TabIndex = 1
        Me.chkXiaoyun.Text = "小运"
        '
        'chkliunianliuyue
        '
        Me.chkliunianliuyue.AutoSize = True
        Me.chkliunianliuyue.Checked = True
        Me.chkliunianliuyue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkliunianliuyue.Location = New System.Drawing.Point(12, 66)
        Me.chkliunianliuyue.Name = "chkliunianliuyue"
        Me.chkliunianliuyue.TabIndex = 2
        Me.chkliunianliuyue.Text = "流年流月"
        '
        'chkliunianshensha
        '
        Me.chkliunianshensha.AutoSize = True
        Me.chkliunianshensha.Checked = True
        Me.chkliunianshensha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkliunianshensha.Location = New System.Drawing.Point(12, 88)
        Me.chkliunianshensha.Name = "chkliunianshensha"
        Me.chkliunianshensha.TabIndex = 3
        Me.chkliunianshensha.Text = "流年神煞"
        '
        'chkchonghe
        '
        Me.chkchonghe.AutoSize = True
        Me.chkchonghe.Checked = True
        Me.chkchonghe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkchonghe.Location = New System.Drawing.Point(12, 110)
        Me.chkchonghe.Name = "chkchonghe"
        Me.chkchonghe.TabIndex = 4
        Me.chkchonghe.Text = "流年冲合"
        '
        'chkzhongdaguankou
        '
        Me.chkzhongdaguankou.AutoSize = True
        Me.chkzhongdaguankou.Checked = True
        Me.chkzhongdaguankou.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkzhongdaguankou.Location = New System.Drawing.Point(12, 132)
        Me.chkzhongdaguankou.Name = "chkzhongdaguankou"
        Me.chkzhongdaguankou.TabIndex = 5
        Me.chkzhongdaguankou.Text = "重大关口"
        '
        'chkMinggong
        '
        Me.chkMinggong.AutoSize = True
        Me.chkMinggong.Checked = True
        Me.chkMinggong.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMinggong.Location = New System.Drawing.Point(12, 154)
        Me.chkMinggong.Name = "chkMinggong"
        Me.chkMinggong.TabIndex = 6
        Me.chkMinggong.Text = "命宫趋向"
        '
        'chkChenggu
        '
        Me.chkChenggu.AutoSize = True
        Me.chkChenggu.Checked = True
        Me.chkChenggu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChenggu.Location = New System.Drawing.Point(12, 176)
        Me.chkChenggu.Name = "chkChenggu"
        Me.chkChenggu.TabIndex = 7
        Me.chkChenggu.Text = "称骨论命"
        '
        'chkLiuNianJiRi
        '
        Me.chkLiuNianJiRi.AutoSize = True
        Me.chkLiuNianJiRi.Checked = True
        Me.chkLiuNianJiRi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLiuNianJiRi.Location = New System.Drawing.Point(12, 198)
        Me.chkLiuNianJiRi.Name = "chkLiuNianJiRi"
        Me.chkLiuNianJiRi.TabIndex = 8
        Me.chkLiuNianJiRi.Text = "流年吉日"
        '
        'FujiaZhongshenGua
        '
        Me.FujiaZhongshenGua.AutoSize = True
        Me.FujiaZhongshenGua.Checked = True
        Me.FujiaZhongshenGua.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaZhongshenGua.Location = New System.Drawing.Point(12, 220)
        Me.FujiaZhongshenGua.Name = "FujiaZhongshenGua"
        Me.FujiaZhongshenGua.TabIndex = 9
        Me.FujiaZhongshenGua.Text = "终身卦"
        '
        'FujiaLNYCh_ShSh
        '
        Me.FujiaLNYCh_ShSh.AutoSize = True
        Me.FujiaLNYCh_ShSh.Checked = True
        Me.FujiaLNYCh_ShSh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaLNYCh_ShSh.Location = New System.Drawing.Point(12, 242)
        Me.FujiaLNYCh_ShSh.Name = "FujiaLNYCh_ShSh"
        Me.FujiaLNYCh_ShSh.TabIndex = 10
        Me.FujiaLNYCh_ShSh.Text = "流年运程神煞"
        '
        'FujiaGuiguzi
        '
        Me.FujiaGuiguzi.AutoSize = True
        Me.FujiaGuiguzi.Checked = True
        Me.FujiaGuiguzi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaGuiguzi.Location = New System.Drawing.Point(12, 264)
        Me.FujiaGuiguzi.Name = "FujiaGuiguzi"
        Me.FujiaGuiguzi.TabIndex = 11
        Me.FujiaGuiguzi.Text = "鬼谷子论命"
        '
        'FujiaXingge
        '
        Me.FujiaXingge.AutoSize = True
        Me.FujiaXingge.Checked = True
        Me.FujiaXingge.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaXingge.Location = New System.Drawing.Point(12, 286)
        Me.FujiaXingge.Name = "FujiaXingge"
        Me.FujiaXingge.TabIndex = 12
        Me.FujiaXingge.Text = "性格"
        '
        'FujiaHunyin
        '
        Me.FujiaHunyin.AutoSize = True
        Me.FujiaHunyin.Checked = True
        Me.FujiaHunyin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaHunyin.Location = New System.Drawing.Point(12, 308)
        Me.FujiaHunyin.Name = "FujiaHunyin"
        Me.FujiaHunyin.TabIndex = 13
        Me.FujiaHunyin.Text = "婚姻"
        '
        'FujiaXiongdijm
        '
        Me.FujiaXiongdijm.AutoSize = True
        Me.FujiaXiongdijm.Checked = True
        Me.FujiaXiongdijm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaXiongdijm.Location = New System.Drawing.Point(167, 22)
        Me.FujiaXiongdijm.Name = "FujiaXiongdijm"
        Me.FujiaXiongdijm.TabIndex = 14
        Me.FujiaXiongdijm.Text = "兄弟姐妹"
        '
        'FujiaZinv
        '
        Me.FujiaZinv.AutoSize = True
        Me.FujiaZinv.Checked = True
        Me.FujiaZinv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaZinv.Location = New System.Drawing.Point(167, 44)
        Me.FujiaZinv.Name = "FujiaZinv"
        Me.FujiaZinv.TabIndex = 15
        Me.FujiaZinv.Text = "子女"
        '
        'FujiaCaiyun
        '
        Me.FujiaCaiyun.AutoSize = True
        Me.FujiaCaiyun.Checked = True
        Me.FujiaCaiyun.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaCaiyun.Location = New System.Drawing.Point(167, 66)
        Me.FujiaCaiyun.Name = "FujiaCaiyun"
        Me.FujiaCaiyun.TabIndex = 16
        Me.FujiaCaiyun.Text = "财运"
        '
        'FujiaShiye
        '
        Me.FujiaShiye.AutoSize = True
        Me.FujiaShiye.Checked = True
        Me.FujiaShiye.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaShiye.Location = New System.Drawing.Point(167, 88)
        Me.FujiaShiye.Name = "FujiaShiye"
        Me.FujiaShiye.TabIndex = 17
        Me.FujiaShiye.Text = "事业"
        '
        'FujiaYizhangjing
        '
        Me.FujiaYizhangjing.AutoSize = True
        Me.FujiaYizhangjing.Checked = True
        Me.FujiaYizhangjing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaYizhangjing.Location = New System.Drawing.Point(167, 110)
        Me.FujiaYizhangjing.Name = "FujiaYizhangjing"
        Me.FujiaYizhangjing.TabIndex = 18
        Me.FujiaYizhangjing.Text = "一掌经"
        '
        'FujiaWuxingBingli
        '
        Me.FujiaWuxingBingli.AutoSize = True
        Me.FujiaWuxingBingli.Checked = True
        Me.FujiaWuxingBingli.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaWuxingBingli.Location = New System.Drawing.Point(167, 132)
        Me.FujiaWuxingBingli.Name = "FujiaWuxingBingli"
        Me.FujiaWuxingBingli.TabIndex = 19
        Me.FujiaWuxingBingli.Text = "五行病理"
        '
        'FujiaZuyefumu
        '
        Me.FujiaZuyefumu.AutoSize = True
        Me.FujiaZuyefumu.Checked = True
        Me.FujiaZuyefumu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaZuyefumu.Location = New System.Drawing.Point(167, 154)
        Me.FujiaZuyefumu.Name = "FujiaZuyefumu"
        Me.FujiaZuyefumu.TabIndex = 20
        Me.FujiaZuyefumu.Text = "祖业父母"
        '
        'FujiaHoutianbujiu
        '
        Me.FujiaHoutianbujiu.AutoSize = True
        Me.FujiaHoutianbujiu.Checked = True
        Me.FujiaHoutianbujiu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaHoutianbujiu.Location = New System.Drawing.Point(167, 176)
        Me.FujiaHoutianbujiu.Name = "FujiaHoutianbujiu"
        Me.FujiaHoutianbujiu.TabIndex = 21
        Me.FujiaHoutianbujiu.Text = "后天补救"
        '
        'FujiaJianpiliunian
        '
        Me.FujiaJianpiliunian.AutoSize = True
        Me.FujiaJianpiliunian.Location = New System.Drawing.Point(167, 198)
        Me.FujiaJianpiliunian.Name = "FujiaJianpiliunian"
        Me.FujiaJianpiliunian.TabIndex = 22
        Me.FujiaJianpiliunian.Text = "简批流年"
        '
        'FujiaXiaoerguansha
        '
        Me.FujiaXiaoerguansha.AutoSize = True
        Me.FujiaXiaoerguansha.Checked = True
        Me.FujiaXiaoerguansha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaXiaoerguansha.Location = New System.Drawing.Point(167, 220)
        Me.FujiaXiaoerguansha.Name = "FujiaXiaoerguansha"
        Me.FujiaXiaoerguansha.TabIndex = 23
        Me.FujiaXiaoerguansha.Text = "小儿关煞"
        '
        'FujiaLiunianyuncheng10
        '
        Me.FujiaLiunianyuncheng10.AutoSize = True
        Me.FujiaLiunianyuncheng10.Checked = True
        Me.FujiaLiunianyuncheng10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaLiunianyuncheng10.Location = New System.Drawing.Point(167, 242)
        Me.FujiaLiunianyuncheng10.Name = "FujiaLiunianyuncheng10"
        Me.FujiaLiunianyuncheng10.TabIndex = 24
        Me.FujiaLiunianyuncheng10.Text = "流年运程1-10岁"
        '
        'FujiaLiunianyuncheng20
        '
        Me.FujiaLiunianyuncheng20.AutoSize = True
        Me.FujiaLiunianyuncheng20.Checked = True
        Me.FujiaLiunianyuncheng20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaLiunianyuncheng20.Location = New System.Drawing.Point(167, 264)
        Me.FujiaLiunianyuncheng20.Name = "FujiaLiunianyuncheng20"
        Me.FujiaLiunianyuncheng20.TabIndex = 25
        Me.FujiaLiunianyuncheng20.Text = "流年运程11-20岁"
        '
        'FujiaLiunianyuncheng30
        '
        Me.FujiaLiunianyuncheng30.AutoSize = True
        Me.FujiaLiunianyuncheng30.Checked = True
        Me.FujiaLiunianyuncheng30.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaLiunianyuncheng30.Location = New System.Drawing.Point(167, 286)
        Me.FujiaLiunianyuncheng30.Name = "FujiaLiunianyuncheng30"
        Me.FujiaLiunianyuncheng30.TabIndex = 26
        Me.FujiaLiunianyuncheng30.Text = "流年运程21-30岁"
        '
        'FujiaLiunianyuncheng40
        '
        Me.FujiaLiunianyuncheng40.AutoSize = True
        Me.FujiaLiunianyuncheng40.Checked = True
        Me.FujiaLiunianyuncheng40.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaLiunianyuncheng40.Location = New System.Drawing.Point(167, 308)
        Me.FujiaLiunianyuncheng40.Name = "FujiaLiunianyuncheng40"
        Me.FujiaLiunianyuncheng40.TabIndex = 27
        Me.FujiaLiunianyuncheng40.Text = "流年运程31-40岁"
        '
        'FujiaLiunianyuncheng50
        '
        Me.FujiaLiunianyuncheng50.AutoSize = True
        Me.FujiaLiunianyuncheng50.Checked = True
        Me.FujiaLiunianyuncheng50.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaLiunianyuncheng50.Location = New System.Drawing.Point(322, 22)
        Me.FujiaLiunianyuncheng50.Name = "FujiaLiunianyuncheng50"
        Me.FujiaLiunianyuncheng50.TabIndex = 28
        Me.FujiaLiunianyuncheng50.Text = "流年运程41-50岁"
        '
        'FujiaLiunianyuncheng60
        '
        Me.FujiaLiunianyuncheng60.AutoSize = True
        Me.FujiaLiunianyuncheng60.Checked = True
        Me.FujiaLiunianyuncheng60.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaLiunianyuncheng60.Location = New System.Drawing.Point(322, 44)
        Me.FujiaLiunianyuncheng60.Name = "FujiaLiunianyuncheng60"
        Me.FujiaLiunianyuncheng60.TabIndex = 29
        Me.FujiaLiunianyuncheng60.Text = "流年运程51-60岁"
        '
        'FujiaLiunianyuncheng70
        '
        Me.FujiaLiunianyuncheng70.AutoSize = True
        Me.FujiaLiunianyuncheng70.Checked = True
        Me.FujiaLiunianyuncheng70.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaLiunianyuncheng70.Location = New System.Drawing.Point(322, 66)
        Me.FujiaLiunianyuncheng70.Name = "FujiaLiunianyuncheng70"
        Me.FujiaLiunianyuncheng70.TabIndex = 30
        Me.FujiaLiunianyuncheng70.Text = "流年运程61-70岁"
        '
        'FujiaLiunianyuncheng80
        '
        Me.FujiaLiunianyuncheng80.AutoSize = True
        Me.FujiaLiunianyuncheng80.Checked = True
        Me.FujiaLiunianyuncheng80.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaLiunianyuncheng80.Location = New System.Drawing.Point(322, 88)
        Me.FujiaLiunianyuncheng80.Name = "FujiaLiunianyuncheng80"
        Me.FujiaLiunianyuncheng80.TabIndex = 31
        Me.FujiaLiunianyuncheng80.Text = "流年运程71-80岁"
        '
        'FujiaLNWuxingfen
        '
        Me.FujiaLNWuxingfen.AutoSize = True
        Me.FujiaLNWuxingfen.Checked = True
        Me.FujiaLNWuxingfen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaLNWuxingfen.Location = New System.Drawing.Point(322, 110)
        Me.FujiaLNWuxingfen.Name = "FujiaLNWuxingfen"
        Me.FujiaLNWuxingfen.TabIndex = 32
        Me.FujiaLNWuxingfen.Text = "流年五行评分"
        '
        'Fujiafanfuyin
        '
        Me.Fujiafanfuyin.AutoSize = True
        Me.Fujiafanfuyin.Location = New System.Drawing.Point(322, 132)
        Me.Fujiafanfuyin.Name = "Fujiafanfuyin"
        Me.Fujiafanfuyin.TabIndex = 33
        Me.Fujiafanfuyin.Text = "反吟伏吟"
        '
        'FujiaRiganLunm
        '
        Me.FujiaRiganLunm.AutoSize = True
        Me.FujiaRiganLunm.Checked = True
        Me.FujiaRiganLunm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaRiganLunm.Location = New System.Drawing.Point(322, 154)
        Me.FujiaRiganLunm.Name = "FujiaRiganLunm"
        Me.FujiaRiganLunm.TabIndex = 34
        Me.FujiaRiganLunm.Text = "日干论命"
        '
        'FujiafanfuyinSuishu
        '
        Me.FujiafanfuyinSuishu.AutoSize = True
        Me.FujiafanfuyinSuishu.Checked = True
        Me.FujiafanfuyinSuishu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiafanfuyinSuishu.Location = New System.Drawing.Point(322, 176)
        Me.FujiafanfuyinSuishu.Name = "FujiafanfuyinSuishu"
        Me.FujiafanfuyinSuishu.TabIndex = 35
        Me.FujiafanfuyinSuishu.Text = "反吟伏吟岁数"
        '
        'FujiaJiarukhzl
        '
        Me.FujiaJiarukhzl.AutoSize = True
        Me.FujiaJiarukhzl.Location = New System.Drawing.Point(322, 198)
        Me.FujiaJiarukhzl.Name = "FujiaJiarukhzl"
        Me.FujiaJiarukhzl.TabIndex = 36
        Me.FujiaJiarukhzl.Text = "加入客户资料"
        '
        'FujiaYezishi
        '
        Me.FujiaYezishi.AutoSize = True
        Me.FujiaYezishi.Location = New System.Drawing.Point(322, 220)
        Me.FujiaYezishi.Name = "FujiaYezishi"
        Me.FujiaYezishi.TabIndex = 37
        Me.FujiaYezishi.Text = "夜子时"
        '
        'FujiaShuzimy
        '
        Me.FujiaShuzimy.AutoSize = True
        Me.FujiaShuzimy.Checked = True
        Me.FujiaShuzimy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaShuzimy.Location = New System.Drawing.Point(322, 242)
        Me.FujiaShuzimy.Name = "FujiaShuzimy"
        Me.FujiaShuzimy.TabIndex = 38
        Me.FujiaShuzimy.Text = "数字命运"
        '
        'FujiaLiunianGZ
        '
        Me.FujiaLiunianGZ.AutoSize = True
        Me.FujiaLiunianGZ.Checked = True
        Me.FujiaLiunianGZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujiaLiunianGZ.Location = New System.Drawing.Point(322, 264)
        Me.FujiaLiunianGZ.Name = "FujiaLiunianGZ"
        Me.FujiaLiunianGZ.TabIndex = 39
        Me.FujiaLiunianGZ.Text = "流年干支"
        '
        'FujianyrsLunming
        '
        Me.FujianyrsLunming.AutoSize = True
        Me.FujianyrsLunming.Checked = True
        Me.FujianyrsLunming.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FujianyrsLunming.Location = New System.Drawing.Point(322, 286)
        Me.FujianyrsLunming.Name = "FujianyrsLunming"
        Me.FujianyrsLunming.TabIndex = 40
        Me.FujianyrsLunming.Text = "年月日时论命"
        '
        'FujiaZhqiminggong
        '
        Me.FujiaZhqiminggong.AutoSize = True
        Me.FujiaZhqiminggong.Location = New System.Drawing.Point(322, 308)
        Me.FujiaZhqiminggong.Name = "FujiaZhqiminggong"
        Me.FujiaZhqiminggong.TabIndex = 41
        Me.FujiaZhqiminggong.Text = "中气命宫"
        '
        'LayoutGroup
        '
        Me.LayoutGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.rdbBaZiDayunShuZY, Me.rdbBaZiDayunShuYZ, Me.rdbBaZiDayunHengPai})
        Me.LayoutGroup.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.LayoutGroup.Location = New System.Drawing.Point(12, 360)
        Me.LayoutGroup.Name = "LayoutGroup"
        Me.LayoutGroup.Size = New System.Drawing.Size(480, 52)
        Me.LayoutGroup.TabIndex = 1
        Me.LayoutGroup.TabStop = False
        Me.LayoutGroup.Text = "八字大运排法"
        '
        'rdbBaZiDayunShuZY
        '
        Me.rdbBaZiDayunShuZY.AutoSize = True
        Me.rdbBaZiDayunShuZY.Checked = True
        Me.rdbBaZiDayunShuZY.Location = New System.Drawing.Point(12, 22)
        Me.rdbBaZiDayunShuZY.Name = "rdbBaZiDayunShuZY"
        Me.rdbBaZiDayunShuZY.TabIndex = 0
        Me.rdbBaZiDayunShuZY.Text = "竖排（年柱在左）"
        '
        'rdbBaZiDayunShuYZ
        '
        Me.rdbBaZiDayunShuYZ.AutoSize = True
        Me.rdbBaZiDayunShuYZ.Location = New System.Drawing.Point(167, 22)
        Me.rdbBaZiDayunShuYZ.Name = "rdbBaZiDayunShuYZ"
        Me.rdbBaZiDayunShuYZ.TabIndex = 1
        Me.rdbBaZiDayunShuYZ.Text = "竖排（年柱在右）"
        '
        'rdbBaZiDayunHengPai
        '
        Me.rdbBaZiDayunHengPai.AutoSize = True
        Me.rdbBaZiDayunHengPai.Location = New System.Drawing.Point(322, 22)
        Me.rdbBaZiDayunHengPai.Name = "rdbBaZiDayunHengPai"
        Me.rdbBaZiDayunHengPai.TabIndex = 2
        Me.rdbBaZiDayunHengPai.Text = "横排"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(22, 440)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "字体大小"
        '
        'FujiaFontSize
        '
        Me.FujiaFontSize.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.FujiaFontSize.Location = New System.Drawing.Point(90, 437)
        Me.FujiaFontSize.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.FujiaFontSize.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.FujiaFontSize.Name = "FujiaFontSize"
        Me.FujiaFontSize.Size = New System.Drawing.Size(60, 23)
        Me.FujiaFontSize.TabIndex = 2
        Me.FujiaFontSize.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 477)
        Me.Controls.Add(Me.FujiaFontSize)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LayoutGroup)
        Me.Controls.Add(Me.OptionsGroup)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "批八字设置"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        Me.LayoutGroup.ResumeLayout(False)
        Me.LayoutGroup.PerformLayout()
        CType(Me.FujiaFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents chkGanzhishsha As System.Windows.Forms.CheckBox
    Friend WithEvents chkXiaoyun As System.Windows.Forms.CheckBox
    Friend WithEvents chkliunianliuyue As System.Windows.Forms.CheckBox
    Friend WithEvents chkliunianshensha As System.Windows.Forms.CheckBox
    Friend WithEvents chkchonghe As System.Windows.Forms.CheckBox
    Friend WithEvents chkzhongdaguankou As System.Windows.Forms.CheckBox
    Friend WithEvents chkMinggong As System.Windows.Forms.CheckBox
    Friend WithEvents chkChenggu As System.Windows.Forms.CheckBox
    Friend WithEvents chkLiuNianJiRi As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaZhongshenGua As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaLNYCh_ShSh As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaGuiguzi As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaXingge As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaHunyin As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaXiongdijm As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaZinv As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaCaiyun As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaShiye As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaYizhangjing As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaWuxingBingli As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaZuyefumu As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaHoutianbujiu As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaJianpiliunian As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaXiaoerguansha As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaLiunianyuncheng10 As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaLiunianyuncheng20 As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaLiunianyuncheng30 As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaLiunianyuncheng40 As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaLiunianyuncheng50 As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaLiunianyuncheng60 As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaLiunianyuncheng70 As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaLiunianyuncheng80 As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaLNWuxingfen As System.Windows.Forms.CheckBox
    Friend WithEvents Fujiafanfuyin As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaRiganLunm As System.Windows.Forms.CheckBox
    Friend WithEvents FujiafanfuyinSuishu As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaJiarukhzl As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaYezishi As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaShuzimy As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaLiunianGZ As System.Windows.Forms.CheckBox
    Friend WithEvents FujianyrsLunming As System.Windows.Forms.CheckBox
    Friend WithEvents FujiaZhqiminggong As System.Windows.Forms.CheckBox
    Friend WithEvents LayoutGroup As System.Windows.Forms.GroupBox
    Friend WithEvents rdbBaZiDayunShuZY As System.Windows.Forms.RadioButton
    Friend WithEvents rdbBaZiDayunShuYZ As System.Windows.Forms.RadioButton
    Friend WithEvents rdbBaZiDayunHengPai As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FujiaFontSize As System.Windows.Forms.NumericUpDown

End Class
