Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: 以下过程是 Windows 窗体设计器所必需的
    'Windows 窗体设计器可以修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("亲人")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("同学")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("同事")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("朋友")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("客户")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("其它")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.MenuItem0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem45 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem46 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem47 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem48 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem49 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem51 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem52 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem53 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem54 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem55 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem56 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem57 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem58 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem59 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_LittleBuShi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Hittle = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_MaoDun = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_QuQiuBai = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_QiaoDan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShiTaiLong = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_MarryLian = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_YiLiShaBai = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_bazirumen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yinyangwuxing = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_wuxingshengke = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_wuxingzhixing = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tiangandizhi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_jiazinayin = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sizhupaifa = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_painianzhu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_paiyuezhu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_pairizhu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_paishizhu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sizhusanyuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tianyuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_diyuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_renyuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_riganwangshuai = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yongshenxiji = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_minggtaiyuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_minggong = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_taiyuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_paidayun = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_LiushijiaziGZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Shiershenjx = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sizhushensha = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tianyiguiren = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_taijiguiren = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tianyuede = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sanqi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_wenchang = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_kuigang = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_guoyin = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_xuetangciguan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yima = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_huagai = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_jiangxing = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_jinyu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_jinshen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tianyi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_lushen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_gonglu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tianshe = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tianluodiwang = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yangren = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_wangshen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_jiesha = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_zaisha = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_goujiaosha = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_guchenguaxiu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yuanchen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_kongwang = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_shierdabai = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_xianchi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_guluansha = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yinyangchacuo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sifei = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_pima = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_hongluan = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi17ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi18ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi19ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi21ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi22ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi23ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi24ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi25ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi26ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Sanshiyinguo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Xinming = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Ershisixiao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Dizigui = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_TaishangGYP = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_qitaziliao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yucexingge = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_jixiongshichen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_riganzhiyl = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Taishugj = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Shichengsh = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Lunshiergong = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Shierxx = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_SizhuLiushen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_LvmzhTanming = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_MinggLnLy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShishenTexing = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_YuceMinggong = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bar21 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_ShishenYF = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Liushiri = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Shishenzhuanlun = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_gaimingfa = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_minglizhengzong = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yucebahen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Shenqubafa = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Liushenpian = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_LiuNiangejue = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_xianglunwuxing = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_xingjiashiyao = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuEntryTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryThree = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryFour = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryFive = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntrySix = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntrySeven = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryEight = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryNine = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryTen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryEleven = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryTwelve = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryThirteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryFourteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryFifteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntrySixteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntrySeventeen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryEighteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryNineteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryTwenty = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryTwentyOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryTwentyTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryTwentyThree = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryTwentyFour = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryTwentyFive = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryTwentySix = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryTwentySeven = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryTwentyEight = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryTwentyNine = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryThirty = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryThirtyOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEntryThirtyTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zipzhqpzh2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zipzhqpzh3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sanmth1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sanmth2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sanmth3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sanmth4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sanmth5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem102 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem112 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem122 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem132 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem142 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem152 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem162 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem172 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem182 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem192 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem202 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem212 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem222 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bar7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem232 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem242 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bar8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem252 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem262 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem272 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem282 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_zhuce = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem302 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bar5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem312 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem283 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.ContextMenu0 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.MenuItem284 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem285 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem286 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem287 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem288 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem289 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem290 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.MenuItem291 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem292 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem293 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem294 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem295 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem296 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeView = New System.Windows.Forms.TreeView()
        Me.Panel = New System.Windows.Forms.Panel()
        Me.FirstPanel = New System.Windows.Forms.Panel()
        Me.FirstRadioButton = New System.Windows.Forms.RadioButton()
        Me.SecondRadioButton = New System.Windows.Forms.RadioButton()
        Me.OptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.SecondPanel = New System.Windows.Forms.Panel()
        Me.ThirdRadioButton = New System.Windows.Forms.RadioButton()
        Me.FourthRadioButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox0 = New System.Windows.Forms.GroupBox()
        Me.TextBox0 = New System.Windows.Forms.TextBox()
        Me.Label0 = New System.Windows.Forms.Label()
        Me.Button0 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBox0 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.PrimaryButton = New System.Windows.Forms.Button()
        Me.FirstLabel = New System.Windows.Forms.Label()
        Me.SecondLabel = New System.Windows.Forms.Label()
        Me.ThirdLabel = New System.Windows.Forms.Label()
        Me.FourthLabel = New System.Windows.Forms.Label()
        Me.FifthLabel = New System.Windows.Forms.Label()
        Me.SecondButton = New System.Windows.Forms.Button()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.ThirdButton = New System.Windows.Forms.Button()
        Me.SixthLabel = New System.Windows.Forms.Label()
        Me.FourthButton = New System.Windows.Forms.Button()
        Me.PrintControl = New RTBPrintCtrl.RTBPrintCtrl.RTBPrintCtrl()
        Me.MainMenu.SuspendLayout()
        Me.ContextMenu0.SuspendLayout()
        Me.ContextMenu1.SuspendLayout()
        Me.Panel.SuspendLayout()
        Me.FirstPanel.SuspendLayout()
        Me.SecondPanel.SuspendLayout()
        Me.GroupBox0.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem0, Me.MenuItem10, Me.MenuItem19, Me.Menu_bazirumen, Me.MenuItem06, Me.Menu_qitaziliao, Me.MenuItem182, Me.MenuItem272})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu1"
        Me.MainMenu.Size = New System.Drawing.Size(984, 25)
        Me.MainMenu.TabIndex = 69
        '
        'MenuItem0
        '
        Me.MenuItem0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem1, Me.MenuItem2, Me.Separator0, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.Separator1, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9})
        Me.MenuItem0.Name = "Menu_File"
        Me.MenuItem0.Size = New System.Drawing.Size(58, 21)
        Me.MenuItem0.Text = "文件(&F)"
        '
        'MenuItem1
        '
        Me.MenuItem1.Name = "Menu_Open"
        Me.MenuItem1.Size = New System.Drawing.Size(210, 22)
        Me.MenuItem1.Text = "打开(&O)..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Name = "Menu_SaveAs"
        Me.MenuItem2.Size = New System.Drawing.Size(210, 22)
        Me.MenuItem2.Text = "另存为(&A)..."
        '
        'Separator0
        '
        Me.Separator0.Name = "ToolStripSeparator1"
        Me.Separator0.Size = New System.Drawing.Size(207, 6)
        '
        'MenuItem3
        '
        Me.MenuItem3.AutoSize = False
        Me.MenuItem3.Name = "PagesetupToolStripMenuItem"
        Me.MenuItem3.Size = New System.Drawing.Size(201, 20)
        Me.MenuItem3.Text = "页面设置(&U)"
        '
        'MenuItem4
        '
        Me.MenuItem4.AutoSize = False
        Me.MenuItem4.Name = "PreviewToolStripMenuItem1"
        Me.MenuItem4.Size = New System.Drawing.Size(201, 20)
        Me.MenuItem4.Text = "打印预览(&V)"
        '
        'MenuItem5
        '
        Me.MenuItem5.Name = "Menu_Print"
        Me.MenuItem5.Size = New System.Drawing.Size(210, 22)
        Me.MenuItem5.Text = "打印(&P)"
        '
        'Separator1
        '
        Me.Separator1.Name = "Menu_Bar1"
        Me.Separator1.Size = New System.Drawing.Size(207, 6)
        '
        'MenuItem6
        '
        Me.MenuItem6.Name = "Menu_Send"
        Me.MenuItem6.Size = New System.Drawing.Size(210, 22)
        Me.MenuItem6.Text = "发送(&S)"
        '
        'MenuItem7
        '
        Me.MenuItem7.Name = "Menu_InputBirthday"
        Me.MenuItem7.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.MenuItem7.Size = New System.Drawing.Size(210, 22)
        Me.MenuItem7.Text = "输入生日(&I)"
        '
        'MenuItem8
        '
        Me.MenuItem8.Name = "Menu_HandYongshen"
        Me.MenuItem8.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.MenuItem8.Size = New System.Drawing.Size(210, 22)
        Me.MenuItem8.Text = "手工定八字喜用神(&H)"
        '
        'MenuItem9
        '
        Me.MenuItem9.Name = "Menu_Exit"
        Me.MenuItem9.Size = New System.Drawing.Size(210, 22)
        Me.MenuItem9.Text = "退出(&E)"
        '
        'MenuItem10
        '
        Me.MenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.Separator2, Me.MenuItem16, Me.MenuItem17, Me.MenuItem18})
        Me.MenuItem10.Name = "Menu_Edit"
        Me.MenuItem10.Size = New System.Drawing.Size(59, 21)
        Me.MenuItem10.Text = "编辑(&E)"
        '
        'MenuItem11
        '
        Me.MenuItem11.Name = "Menu_Undo"
        Me.MenuItem11.Size = New System.Drawing.Size(200, 22)
        Me.MenuItem11.Text = "撤消(&U)  Ctrl+Z"
        '
        'MenuItem12
        '
        Me.MenuItem12.Name = "Menu_Cut"
        Me.MenuItem12.Size = New System.Drawing.Size(200, 22)
        Me.MenuItem12.Text = "剪切(&T)  Ctrl+X"
        '
        'MenuItem13
        '
        Me.MenuItem13.Name = "Menu_Copy"
        Me.MenuItem13.Size = New System.Drawing.Size(200, 22)
        Me.MenuItem13.Text = "复制(&C)  Ctrl+C"
        '
        'MenuItem14
        '
        Me.MenuItem14.Name = "Menu_Paste"
        Me.MenuItem14.Size = New System.Drawing.Size(200, 22)
        Me.MenuItem14.Text = "粘贴(&P)  Ctrl+V"
        '
        'MenuItem15
        '
        Me.MenuItem15.Name = "Menu_All"
        Me.MenuItem15.Size = New System.Drawing.Size(200, 22)
        Me.MenuItem15.Text = "全选(&A)  Ctrl+A"
        '
        'Separator2
        '
        Me.Separator2.Name = "Menu_Bar2"
        Me.Separator2.Size = New System.Drawing.Size(197, 6)
        '
        'MenuItem16
        '
        Me.MenuItem16.Name = "Menu_Search"
        Me.MenuItem16.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.MenuItem16.Size = New System.Drawing.Size(200, 22)
        Me.MenuItem16.Text = "查找(&F)"
        '
        'MenuItem17
        '
        Me.MenuItem17.Name = "Menu_Font"
        Me.MenuItem17.Size = New System.Drawing.Size(200, 22)
        Me.MenuItem17.Text = "字体(&F)"
        '
        'MenuItem18
        '
        Me.MenuItem18.AutoSize = False
        Me.MenuItem18.Name = "ChangeBckcolorBToolStripMenuItem"
        Me.MenuItem18.Size = New System.Drawing.Size(196, 20)
        Me.MenuItem18.Text = "更改文本框背景颜色(&B)"
        '
        'MenuItem19
        '
        Me.MenuItem19.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem20, Me.MenuItem21, Me.MenuItem22, Me.MenuItem23, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem27, Me.Separator3, Me.MenuItem28, Me.MenuItem29, Me.MenuItem30, Me.MenuItem31, Me.MenuItem32, Me.MenuItem33, Me.MenuItem34, Me.MenuItem35, Me.MenuSeparator4, Me.MenuItem36, Me.MenuItem37, Me.MenuItem38, Me.MenuItem39, Me.MenuItem40, Me.MenuItem41, Me.MenuItem42, Me.MenuItem43})
        Me.MenuItem19.Name = "Menu_bazimingli"
        Me.MenuItem19.Size = New System.Drawing.Size(84, 21)
        Me.MenuItem19.Text = "八字命例(&B)"
        '
        'MenuItem20
        '
        Me.MenuItem20.AutoSize = False
        Me.MenuItem20.Name = "Menu_maozedong"
        Me.MenuItem20.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem20.Text = "毛泽东(&M)"
        '
        'MenuItem21
        '
        Me.MenuItem21.AutoSize = False
        Me.MenuItem21.Name = "Menu_dengxiaoping"
        Me.MenuItem21.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem21.Text = "邓小平(&D)"
        '
        'MenuItem22
        '
        Me.MenuItem22.AutoSize = False
        Me.MenuItem22.Name = "Menu_puyi"
        Me.MenuItem22.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem22.Text = "溥  仪(&P)"
        '
        'MenuItem23
        '
        Me.MenuItem23.AutoSize = False
        Me.MenuItem23.Name = "Menu_linbiao"
        Me.MenuItem23.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem23.Text = "林  彪(&L)"
        '
        'MenuItem24
        '
        Me.MenuItem24.AutoSize = False
        Me.MenuItem24.Name = "Menu_zhuboshi"
        Me.MenuItem24.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem24.Text = "朱博士(&Z)"
        '
        'MenuItem25
        '
        Me.MenuItem25.AutoSize = False
        Me.MenuItem25.Name = "Menu_liguangyao"
        Me.MenuItem25.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem25.Text = "李光耀(&G)"
        '
        'MenuItem26
        '
        Me.MenuItem26.AutoSize = False
        Me.MenuItem26.Name = "Menu_ruanlingyu"
        Me.MenuItem26.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem26.Text = "阮玲玉(&R)"
        '
        'MenuItem27
        '
        Me.MenuItem27.AutoSize = False
        Me.MenuItem27.Name = "Menu_denglijun"
        Me.MenuItem27.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem27.Text = "邓丽君(&J)"
        '
        'Separator3
        '
        Me.Separator3.Name = "Menu_Bar3"
        Me.Separator3.Size = New System.Drawing.Size(141, 6)
        '
        'MenuItem28
        '
        Me.MenuItem28.AutoSize = False
        Me.MenuItem28.Name = "Menu_yanxishan"
        Me.MenuItem28.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem28.Text = "阎锡山(&Y)"
        '
        'MenuItem29
        '
        Me.MenuItem29.AutoSize = False
        Me.MenuItem29.Name = "Menu_shaolizi"
        Me.MenuItem29.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem29.Text = "邵力子(&S)"
        '
        'MenuItem30
        '
        Me.MenuItem30.AutoSize = False
        Me.MenuItem30.Name = "Menu_hudie"
        Me.MenuItem30.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem30.Text = "胡  蝶(&H)"
        '
        'MenuItem31
        '
        Me.MenuItem31.AutoSize = False
        Me.MenuItem31.Name = "Menu_zhangxueliang"
        Me.MenuItem31.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem31.Text = "张学良(&X)"
        '
        'MenuItem32
        '
        Me.MenuItem32.AutoSize = False
        Me.MenuItem32.Name = "Menu_hushi"
        Me.MenuItem32.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem32.Text = "胡  适(&U)"
        '
        'MenuItem33
        '
        Me.MenuItem33.AutoSize = False
        Me.MenuItem33.Name = "Menu_sunchuanfang"
        Me.MenuItem33.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem33.Text = "孙传芳(&C)"
        '
        'MenuItem34
        '
        Me.MenuItem34.AutoSize = False
        Me.MenuItem34.Name = "Menu_jiangkun"
        Me.MenuItem34.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem34.Text = "姜  昆(&K)"
        '
        'MenuItem35
        '
        Me.MenuItem35.AutoSize = False
        Me.MenuItem35.Name = "Menu_fanzhiyi"
        Me.MenuItem35.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem35.Text = "范志毅(&F)"
        '
        'MenuSeparator4
        '
        Me.MenuSeparator4.Name = "Menu_Bar4"
        Me.MenuSeparator4.Size = New System.Drawing.Size(141, 6)
        '
        'MenuItem36
        '
        Me.MenuItem36.AutoSize = False
        Me.MenuItem36.Name = "Menu_bill"
        Me.MenuItem36.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem36.Text = "比尔盖茨(&B)"
        '
        'MenuItem37
        '
        Me.MenuItem37.AutoSize = False
        Me.MenuItem37.Name = "Menu_nieer"
        Me.MenuItem37.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem37.Text = "聂  耳(&N)"
        '
        'MenuItem38
        '
        Me.MenuItem38.AutoSize = False
        Me.MenuItem38.Name = "Menu_wangjingwei"
        Me.MenuItem38.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem38.Text = "汪精卫(&W)"
        '
        'MenuItem39
        '
        Me.MenuItem39.AutoSize = False
        Me.MenuItem39.Name = "Menu_zhouenlai"
        Me.MenuItem39.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem39.Text = "周恩来(&E)"
        '
        'MenuItem40
        '
        Me.MenuItem40.AutoSize = False
        Me.MenuItem40.Name = "Menu_caie"
        Me.MenuItem40.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem40.Text = "蔡  锷(&A)"
        '
        'MenuItem41
        '
        Me.MenuItem41.AutoSize = False
        Me.MenuItem41.Name = "Menu_Jiangjieshi"
        Me.MenuItem41.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem41.Text = "蒋介石(&J)"
        '
        'MenuItem42
        '
        Me.MenuItem42.AutoSize = False
        Me.MenuItem42.Name = "Menu_Zhuziqing"
        Me.MenuItem42.Size = New System.Drawing.Size(152, 20)
        Me.MenuItem42.Text = "朱自清(&Q)"
        '
        'MenuItem43
        '
        Me.MenuItem43.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem44, Me.MenuItem45, Me.MenuItem46, Me.MenuItem47, Me.MenuItem48, Me.MenuItem49, Me.MenuItem50, Me.MenuItem51, Me.MenuItem52, Me.MenuItem53, Me.MenuItem54, Me.MenuItem55, Me.MenuItem56, Me.MenuItem57, Me.MenuItem58, Me.MenuItem59, Me.Menu_LittleBuShi, Me.Menu_Hittle, Me.Menu_MaoDun, Me.Menu_QuQiuBai, Me.Menu_QiaoDan, Me.Menu_ShiTaiLong, Me.Menu_MarryLian, Me.Menu_YiLiShaBai})
        Me.MenuItem43.Name = "Menu_MoreMingLi"
        Me.MenuItem43.Size = New System.Drawing.Size(144, 22)
        Me.MenuItem43.Text = "更多命例(&M)"
        '
        'MenuItem44
        '
        Me.MenuItem44.AutoSize = False
        Me.MenuItem44.Name = "Menu_Diana"
        Me.MenuItem44.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem44.Text = "戴安娜(&D)"
        Me.MenuItem44.Visible = False
        '
        'MenuItem45
        '
        Me.MenuItem45.AutoSize = False
        Me.MenuItem45.Name = "Menu_PanhanNian"
        Me.MenuItem45.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem45.Text = "潘汉年(&P)"
        '
        'MenuItem46
        '
        Me.MenuItem46.AutoSize = False
        Me.MenuItem46.Name = "Menu_ChenGuoFu"
        Me.MenuItem46.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem46.Text = "陈果夫(&C)"
        '
        'MenuItem47
        '
        Me.MenuItem47.AutoSize = False
        Me.MenuItem47.Name = "Menu_GuoMoRuo"
        Me.MenuItem47.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem47.Text = "郭沫若(&G)"
        '
        'MenuItem48
        '
        Me.MenuItem48.AutoSize = False
        Me.MenuItem48.Name = "Menu_HeLong"
        Me.MenuItem48.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem48.Text = "贺龙(&H)"
        '
        'MenuItem49
        '
        Me.MenuItem49.AutoSize = False
        Me.MenuItem49.Name = "Menu_ChenYi"
        Me.MenuItem49.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem49.Text = "陈毅(&Y)"
        '
        'MenuItem50
        '
        Me.MenuItem50.AutoSize = False
        Me.MenuItem50.Name = "Menu_ChenBoDa"
        Me.MenuItem50.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem50.Text = "陈伯达(&B)"
        '
        'MenuItem51
        '
        Me.MenuItem51.AutoSize = False
        Me.MenuItem51.Name = "Menu_ZhuDe"
        Me.MenuItem51.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem51.Text = "朱德(&Z)"
        '
        'MenuItem52
        '
        Me.MenuItem52.AutoSize = False
        Me.MenuItem52.Name = "Menu_LiLianJie"
        Me.MenuItem52.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem52.Text = "李连杰(&L)"
        '
        'MenuItem53
        '
        Me.MenuItem53.AutoSize = False
        Me.MenuItem53.Name = "Menu_LiAo"
        Me.MenuItem53.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem53.Text = "李敖(&A)"
        '
        'MenuItem54
        '
        Me.MenuItem54.AutoSize = False
        Me.MenuItem54.Name = "Menu_LiDengHui"
        Me.MenuItem54.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem54.Text = "李登辉(&V)"
        '
        'MenuItem55
        '
        Me.MenuItem55.AutoSize = False
        Me.MenuItem55.Name = "Menu_LianZhan"
        Me.MenuItem55.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem55.Text = "连战(&R)"
        '
        'MenuItem56
        '
        Me.MenuItem56.AutoSize = False
        Me.MenuItem56.Name = "Menu_LiJiaCheng"
        Me.MenuItem56.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem56.Text = "李嘉诚(&J)"
        '
        'MenuItem57
        '
        Me.MenuItem57.AutoSize = False
        Me.MenuItem57.Name = "Menu_RiKen"
        Me.MenuItem57.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem57.Text = "里根(&I)"
        '
        'MenuItem58
        '
        Me.MenuItem58.AutoSize = False
        Me.MenuItem58.Name = "Menu_KenNiDi"
        Me.MenuItem58.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem58.Text = "肯尼迪(&K)"
        '
        'MenuItem59
        '
        Me.MenuItem59.AutoSize = False
        Me.MenuItem59.Name = "Menu_BuShi"
        Me.MenuItem59.Size = New System.Drawing.Size(184, 20)
        Me.MenuItem59.Text = "布什(&B)"
        '
        'Menu_LittleBuShi
        '
        Me.Menu_LittleBuShi.AutoSize = False
        Me.Menu_LittleBuShi.Name = "Menu_LittleBuShi"
        Me.Menu_LittleBuShi.Size = New System.Drawing.Size(184, 20)
        Me.Menu_LittleBuShi.Text = "小布什(&X)"
        '
        'Menu_Hittle
        '
        Me.Menu_Hittle.AutoSize = False
        Me.Menu_Hittle.Name = "Menu_Hittle"
        Me.Menu_Hittle.Size = New System.Drawing.Size(184, 20)
        Me.Menu_Hittle.Text = "希特勒(&T)"
        '
        'Menu_MaoDun
        '
        Me.Menu_MaoDun.AutoSize = False
        Me.Menu_MaoDun.Name = "Menu_MaoDun"
        Me.Menu_MaoDun.Size = New System.Drawing.Size(184, 20)
        Me.Menu_MaoDun.Text = "茅盾(&O)"
        '
        'Menu_QuQiuBai
        '
        Me.Menu_QuQiuBai.AutoSize = False
        Me.Menu_QuQiuBai.Name = "Menu_QuQiuBai"
        Me.Menu_QuQiuBai.Size = New System.Drawing.Size(184, 20)
        Me.Menu_QuQiuBai.Text = "瞿秋白(&F)"
        '
        'Menu_QiaoDan
        '
        Me.Menu_QiaoDan.AutoSize = False
        Me.Menu_QiaoDan.Name = "Menu_QiaoDan"
        Me.Menu_QiaoDan.Size = New System.Drawing.Size(184, 20)
        Me.Menu_QiaoDan.Text = "乔丹(&Q)"
        '
        'Menu_ShiTaiLong
        '
        Me.Menu_ShiTaiLong.AutoSize = False
        Me.Menu_ShiTaiLong.Name = "Menu_ShiTaiLong"
        Me.Menu_ShiTaiLong.Size = New System.Drawing.Size(184, 20)
        Me.Menu_ShiTaiLong.Text = "史泰龙(&S)"
        '
        'Menu_MarryLian
        '
        Me.Menu_MarryLian.AutoSize = False
        Me.Menu_MarryLian.Name = "Menu_MarryLian"
        Me.Menu_MarryLian.Size = New System.Drawing.Size(184, 20)
        Me.Menu_MarryLian.Text = "玛丽莲·梦露(&U)"
        '
        'Menu_YiLiShaBai
        '
        Me.Menu_YiLiShaBai.AutoSize = False
        Me.Menu_YiLiShaBai.Name = "Menu_YiLiShaBai"
        Me.Menu_YiLiShaBai.Size = New System.Drawing.Size(184, 20)
        Me.Menu_YiLiShaBai.Text = "伊利沙白女王二世(&E)"
        '
        'Menu_bazirumen
        '
        Me.Menu_bazirumen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_yinyangwuxing, Me.Menu_tiangandizhi, Me.Menu_jiazinayin, Me.Menu_sizhupaifa, Me.Menu_sizhusanyuan, Me.Menu_riganwangshuai, Me.Menu_yongshenxiji, Me.Menu_minggtaiyuan, Me.Menu_paidayun, Me.Menu_LiushijiaziGZ, Me.Menu_Shiershenjx, Me.Menu_sizhushensha, Me.MenuItem01, Me.MenuItem02, Me.MenuItem03, Me.MenuItem04, Me.MenuItem05})
        Me.Menu_bazirumen.Name = "Menu_bazirumen"
        Me.Menu_bazirumen.Size = New System.Drawing.Size(83, 21)
        Me.Menu_bazirumen.Text = "八字知识(&Z)"
        '
        'Menu_yinyangwuxing
        '
        Me.Menu_yinyangwuxing.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_wuxingshengke, Me.Menu_wuxingzhixing})
        Me.Menu_yinyangwuxing.Name = "Menu_yinyangwuxing"
        Me.Menu_yinyangwuxing.Size = New System.Drawing.Size(184, 22)
        Me.Menu_yinyangwuxing.Text = "阴阳五行(&Y)"
        '
        'Menu_wuxingshengke
        '
        Me.Menu_wuxingshengke.Name = "Menu_wuxingshengke"
        Me.Menu_wuxingshengke.Size = New System.Drawing.Size(140, 22)
        Me.Menu_wuxingshengke.Text = "五行生克(&S)"
        '
        'Menu_wuxingzhixing
        '
        Me.Menu_wuxingzhixing.Name = "Menu_wuxingzhixing"
        Me.Menu_wuxingzhixing.Size = New System.Drawing.Size(140, 22)
        Me.Menu_wuxingzhixing.Text = "五行之性(&X)"
        '
        'Menu_tiangandizhi
        '
        Me.Menu_tiangandizhi.Name = "Menu_tiangandizhi"
        Me.Menu_tiangandizhi.Size = New System.Drawing.Size(184, 22)
        Me.Menu_tiangandizhi.Text = "天干地支(&T)"
        '
        'Menu_jiazinayin
        '
        Me.Menu_jiazinayin.Name = "Menu_jiazinayin"
        Me.Menu_jiazinayin.Size = New System.Drawing.Size(184, 22)
        Me.Menu_jiazinayin.Text = "甲子纳音(&J)"
        '
        'Menu_sizhupaifa
        '
        Me.Menu_sizhupaifa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_painianzhu, Me.Menu_paiyuezhu, Me.Menu_pairizhu, Me.Menu_paishizhu})
        Me.Menu_sizhupaifa.Name = "Menu_sizhupaifa"
        Me.Menu_sizhupaifa.Size = New System.Drawing.Size(184, 22)
        Me.Menu_sizhupaifa.Text = "四柱排法(&P)"
        '
        'Menu_painianzhu
        '
        Me.Menu_painianzhu.Name = "Menu_painianzhu"
        Me.Menu_painianzhu.Size = New System.Drawing.Size(132, 22)
        Me.Menu_painianzhu.Text = "排年柱(&Y)"
        '
        'Menu_paiyuezhu
        '
        Me.Menu_paiyuezhu.Name = "Menu_paiyuezhu"
        Me.Menu_paiyuezhu.Size = New System.Drawing.Size(132, 22)
        Me.Menu_paiyuezhu.Text = "排月柱(&M)"
        '
        'Menu_pairizhu
        '
        Me.Menu_pairizhu.Name = "Menu_pairizhu"
        Me.Menu_pairizhu.Size = New System.Drawing.Size(132, 22)
        Me.Menu_pairizhu.Text = "排日柱(&D)"
        '
        'Menu_paishizhu
        '
        Me.Menu_paishizhu.Name = "Menu_paishizhu"
        Me.Menu_paishizhu.Size = New System.Drawing.Size(132, 22)
        Me.Menu_paishizhu.Text = "排时柱(&H)"
        '
        'Menu_sizhusanyuan
        '
        Me.Menu_sizhusanyuan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_tianyuan, Me.Menu_diyuan, Me.Menu_renyuan})
        Me.Menu_sizhusanyuan.Name = "Menu_sizhusanyuan"
        Me.Menu_sizhusanyuan.Size = New System.Drawing.Size(184, 22)
        Me.Menu_sizhusanyuan.Text = "四柱三元(&S)"
        Me.Menu_sizhusanyuan.Visible = False
        '
        'Menu_tianyuan
        '
        Me.Menu_tianyuan.Name = "Menu_tianyuan"
        Me.Menu_tianyuan.Size = New System.Drawing.Size(117, 22)
        Me.Menu_tianyuan.Text = "天元(&T)"
        '
        'Menu_diyuan
        '
        Me.Menu_diyuan.Name = "Menu_diyuan"
        Me.Menu_diyuan.Size = New System.Drawing.Size(117, 22)
        Me.Menu_diyuan.Text = "地元(&D)"
        '
        'Menu_renyuan
        '
        Me.Menu_renyuan.Name = "Menu_renyuan"
        Me.Menu_renyuan.Size = New System.Drawing.Size(117, 22)
        Me.Menu_renyuan.Text = "人元(&R)"
        '
        'Menu_riganwangshuai
        '
        Me.Menu_riganwangshuai.Name = "Menu_riganwangshuai"
        Me.Menu_riganwangshuai.Size = New System.Drawing.Size(184, 22)
        Me.Menu_riganwangshuai.Text = "日干旺衰(&W)"
        '
        'Menu_yongshenxiji
        '
        Me.Menu_yongshenxiji.Name = "Menu_yongshenxiji"
        Me.Menu_yongshenxiji.Size = New System.Drawing.Size(184, 22)
        Me.Menu_yongshenxiji.Text = "用神喜忌(&O)"
        '
        'Menu_minggtaiyuan
        '
        Me.Menu_minggtaiyuan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_minggong, Me.Menu_taiyuan})
        Me.Menu_minggtaiyuan.Name = "Menu_minggtaiyuan"
        Me.Menu_minggtaiyuan.Size = New System.Drawing.Size(184, 22)
        Me.Menu_minggtaiyuan.Text = "胎元命宫(&A)"
        '
        'Menu_minggong
        '
        Me.Menu_minggong.Name = "Menu_minggong"
        Me.Menu_minggong.Size = New System.Drawing.Size(120, 22)
        Me.Menu_minggong.Text = "命宫(&M)"
        '
        'Menu_taiyuan
        '
        Me.Menu_taiyuan.Name = "Menu_taiyuan"
        Me.Menu_taiyuan.Size = New System.Drawing.Size(120, 22)
        Me.Menu_taiyuan.Text = "胎元(&T)"
        '
        'Menu_paidayun
        '
        Me.Menu_paidayun.Name = "Menu_paidayun"
        Me.Menu_paidayun.Size = New System.Drawing.Size(184, 22)
        Me.Menu_paidayun.Text = "排大运(&D)"
        '
        'Menu_LiushijiaziGZ
        '
        Me.Menu_LiushijiaziGZ.Name = "Menu_LiushijiaziGZ"
        Me.Menu_LiushijiaziGZ.Size = New System.Drawing.Size(184, 22)
        Me.Menu_LiushijiaziGZ.Text = "六十日甲子干支信息"
        '
        'Menu_Shiershenjx
        '
        Me.Menu_Shiershenjx.Name = "Menu_Shiershenjx"
        Me.Menu_Shiershenjx.Size = New System.Drawing.Size(184, 22)
        Me.Menu_Shiershenjx.Text = "十二神所主吉凶歌"
        '
        'Menu_sizhushensha
        '
        Me.Menu_sizhushensha.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_tianyiguiren, Me.Menu_taijiguiren, Me.Menu_tianyuede, Me.Menu_sanqi, Me.Menu_wenchang, Me.Menu_kuigang, Me.Menu_guoyin, Me.Menu_xuetangciguan, Me.Menu_yima, Me.Menu_huagai, Me.Menu_jiangxing, Me.Menu_jinyu, Me.Menu_jinshen, Me.Menu_tianyi, Me.Menu_lushen, Me.Menu_gonglu, Me.Menu_tianshe, Me.Menu_tianluodiwang, Me.Menu_yangren, Me.Menu_wangshen, Me.Menu_jiesha, Me.Menu_zaisha, Me.Menu_goujiaosha, Me.Menu_guchenguaxiu, Me.Menu_yuanchen, Me.Menu_kongwang, Me.Menu_shierdabai, Me.Menu_xianchi, Me.Menu_guluansha, Me.Menu_yinyangchacuo, Me.Menu_sifei, Me.Menu_pima, Me.Menu_hongluan})
        Me.Menu_sizhushensha.Name = "Menu_sizhushensha"
        Me.Menu_sizhushensha.Size = New System.Drawing.Size(184, 22)
        Me.Menu_sizhushensha.Text = "四柱神煞(&Z)"
        '
        'Menu_tianyiguiren
        '
        Me.Menu_tianyiguiren.AutoSize = False
        Me.Menu_tianyiguiren.Name = "Menu_tianyiguiren"
        Me.Menu_tianyiguiren.Size = New System.Drawing.Size(184, 18)
        Me.Menu_tianyiguiren.Text = "天乙贵人(&T)"
        '
        'Menu_taijiguiren
        '
        Me.Menu_taijiguiren.AutoSize = False
        Me.Menu_taijiguiren.Name = "Menu_taijiguiren"
        Me.Menu_taijiguiren.Size = New System.Drawing.Size(184, 18)
        Me.Menu_taijiguiren.Text = "太极贵人(&J)"
        '
        'Menu_tianyuede
        '
        Me.Menu_tianyuede.AutoSize = False
        Me.Menu_tianyuede.Name = "Menu_tianyuede"
        Me.Menu_tianyuede.Size = New System.Drawing.Size(184, 18)
        Me.Menu_tianyuede.Text = "天德月德贵人(&D)"
        '
        'Menu_sanqi
        '
        Me.Menu_sanqi.AutoSize = False
        Me.Menu_sanqi.Name = "Menu_sanqi"
        Me.Menu_sanqi.Size = New System.Drawing.Size(184, 18)
        Me.Menu_sanqi.Text = "三奇贵人(&S)"
        '
        'Menu_wenchang
        '
        Me.Menu_wenchang.AutoSize = False
        Me.Menu_wenchang.Name = "Menu_wenchang"
        Me.Menu_wenchang.Size = New System.Drawing.Size(184, 18)
        Me.Menu_wenchang.Text = "文昌贵人(&W)"
        '
        'Menu_kuigang
        '
        Me.Menu_kuigang.AutoSize = False
        Me.Menu_kuigang.Name = "Menu_kuigang"
        Me.Menu_kuigang.Size = New System.Drawing.Size(184, 18)
        Me.Menu_kuigang.Text = "魁罡贵人(&K)"
        '
        'Menu_guoyin
        '
        Me.Menu_guoyin.AutoSize = False
        Me.Menu_guoyin.Name = "Menu_guoyin"
        Me.Menu_guoyin.Size = New System.Drawing.Size(184, 18)
        Me.Menu_guoyin.Text = "国印贵人(&G)"
        '
        'Menu_xuetangciguan
        '
        Me.Menu_xuetangciguan.AutoSize = False
        Me.Menu_xuetangciguan.Name = "Menu_xuetangciguan"
        Me.Menu_xuetangciguan.Size = New System.Drawing.Size(184, 18)
        Me.Menu_xuetangciguan.Text = "学堂词馆(&X)"
        '
        'Menu_yima
        '
        Me.Menu_yima.AutoSize = False
        Me.Menu_yima.Name = "Menu_yima"
        Me.Menu_yima.Size = New System.Drawing.Size(184, 18)
        Me.Menu_yima.Text = "驿马(&Y)"
        '
        'Menu_huagai
        '
        Me.Menu_huagai.AutoSize = False
        Me.Menu_huagai.Name = "Menu_huagai"
        Me.Menu_huagai.Size = New System.Drawing.Size(184, 18)
        Me.Menu_huagai.Text = "华盖(&H)"
        '
        'Menu_jiangxing
        '
        Me.Menu_jiangxing.AutoSize = False
        Me.Menu_jiangxing.Name = "Menu_jiangxing"
        Me.Menu_jiangxing.Size = New System.Drawing.Size(184, 18)
        Me.Menu_jiangxing.Text = "将星(&I)"
        '
        'Menu_jinyu
        '
        Me.Menu_jinyu.AutoSize = False
        Me.Menu_jinyu.Name = "Menu_jinyu"
        Me.Menu_jinyu.Size = New System.Drawing.Size(184, 18)
        Me.Menu_jinyu.Text = "金舆(&N)"
        '
        'Menu_jinshen
        '
        Me.Menu_jinshen.AutoSize = False
        Me.Menu_jinshen.Name = "Menu_jinshen"
        Me.Menu_jinshen.Size = New System.Drawing.Size(184, 18)
        Me.Menu_jinshen.Text = "金神(&E)"
        '
        'Menu_tianyi
        '
        Me.Menu_tianyi.AutoSize = False
        Me.Menu_tianyi.Name = "Menu_tianyi"
        Me.Menu_tianyi.Size = New System.Drawing.Size(184, 18)
        Me.Menu_tianyi.Text = "天医(&A)"
        '
        'Menu_lushen
        '
        Me.Menu_lushen.AutoSize = False
        Me.Menu_lushen.Name = "Menu_lushen"
        Me.Menu_lushen.Size = New System.Drawing.Size(184, 18)
        Me.Menu_lushen.Text = "禄神(&L)"
        '
        'Menu_gonglu
        '
        Me.Menu_gonglu.AutoSize = False
        Me.Menu_gonglu.Name = "Menu_gonglu"
        Me.Menu_gonglu.Size = New System.Drawing.Size(184, 18)
        Me.Menu_gonglu.Text = "拱禄(&O)"
        '
        'Menu_tianshe
        '
        Me.Menu_tianshe.AutoSize = False
        Me.Menu_tianshe.Name = "Menu_tianshe"
        Me.Menu_tianshe.Size = New System.Drawing.Size(184, 18)
        Me.Menu_tianshe.Text = "天赦(&H)"
        '
        'Menu_tianluodiwang
        '
        Me.Menu_tianluodiwang.AutoSize = False
        Me.Menu_tianluodiwang.Name = "Menu_tianluodiwang"
        Me.Menu_tianluodiwang.Size = New System.Drawing.Size(184, 18)
        Me.Menu_tianluodiwang.Text = "天罗地网(&C)"
        '
        'Menu_yangren
        '
        Me.Menu_yangren.AutoSize = False
        Me.Menu_yangren.Name = "Menu_yangren"
        Me.Menu_yangren.Size = New System.Drawing.Size(184, 18)
        Me.Menu_yangren.Text = "羊刃(&F)"
        '
        'Menu_wangshen
        '
        Me.Menu_wangshen.AutoSize = False
        Me.Menu_wangshen.Name = "Menu_wangshen"
        Me.Menu_wangshen.Size = New System.Drawing.Size(184, 18)
        Me.Menu_wangshen.Text = "亡神(&M)"
        '
        'Menu_jiesha
        '
        Me.Menu_jiesha.AutoSize = False
        Me.Menu_jiesha.Name = "Menu_jiesha"
        Me.Menu_jiesha.Size = New System.Drawing.Size(184, 18)
        Me.Menu_jiesha.Text = "劫煞(&N)"
        '
        'Menu_zaisha
        '
        Me.Menu_zaisha.AutoSize = False
        Me.Menu_zaisha.Name = "Menu_zaisha"
        Me.Menu_zaisha.Size = New System.Drawing.Size(184, 18)
        Me.Menu_zaisha.Text = "灾煞(&P)"
        '
        'Menu_goujiaosha
        '
        Me.Menu_goujiaosha.AutoSize = False
        Me.Menu_goujiaosha.Name = "Menu_goujiaosha"
        Me.Menu_goujiaosha.Size = New System.Drawing.Size(184, 18)
        Me.Menu_goujiaosha.Text = "勾绞煞(&Q)"
        '
        'Menu_guchenguaxiu
        '
        Me.Menu_guchenguaxiu.AutoSize = False
        Me.Menu_guchenguaxiu.Name = "Menu_guchenguaxiu"
        Me.Menu_guchenguaxiu.Size = New System.Drawing.Size(184, 18)
        Me.Menu_guchenguaxiu.Text = "孤辰寡宿(&U)"
        '
        'Menu_yuanchen
        '
        Me.Menu_yuanchen.AutoSize = False
        Me.Menu_yuanchen.Name = "Menu_yuanchen"
        Me.Menu_yuanchen.Size = New System.Drawing.Size(184, 18)
        Me.Menu_yuanchen.Text = "元辰(&V)"
        '
        'Menu_kongwang
        '
        Me.Menu_kongwang.AutoSize = False
        Me.Menu_kongwang.Name = "Menu_kongwang"
        Me.Menu_kongwang.Size = New System.Drawing.Size(184, 18)
        Me.Menu_kongwang.Text = "空亡(&Z)"
        '
        'Menu_shierdabai
        '
        Me.Menu_shierdabai.AutoSize = False
        Me.Menu_shierdabai.Name = "Menu_shierdabai"
        Me.Menu_shierdabai.Size = New System.Drawing.Size(184, 18)
        Me.Menu_shierdabai.Text = "十恶大败(&E)"
        '
        'Menu_xianchi
        '
        Me.Menu_xianchi.AutoSize = False
        Me.Menu_xianchi.Name = "Menu_xianchi"
        Me.Menu_xianchi.Size = New System.Drawing.Size(184, 18)
        Me.Menu_xianchi.Text = "咸池(&X)"
        '
        'Menu_guluansha
        '
        Me.Menu_guluansha.AutoSize = False
        Me.Menu_guluansha.Name = "Menu_guluansha"
        Me.Menu_guluansha.Size = New System.Drawing.Size(184, 18)
        Me.Menu_guluansha.Text = "孤鸾煞(&G)"
        '
        'Menu_yinyangchacuo
        '
        Me.Menu_yinyangchacuo.AutoSize = False
        Me.Menu_yinyangchacuo.Name = "Menu_yinyangchacuo"
        Me.Menu_yinyangchacuo.Size = New System.Drawing.Size(184, 18)
        Me.Menu_yinyangchacuo.Text = "阴阳差错(&Y)"
        '
        'Menu_sifei
        '
        Me.Menu_sifei.AutoSize = False
        Me.Menu_sifei.Name = "Menu_sifei"
        Me.Menu_sifei.Size = New System.Drawing.Size(184, 18)
        Me.Menu_sifei.Text = "四废(&S)"
        '
        'Menu_pima
        '
        Me.Menu_pima.AutoSize = False
        Me.Menu_pima.Name = "Menu_pima"
        Me.Menu_pima.Size = New System.Drawing.Size(184, 18)
        Me.Menu_pima.Text = "披麻、吊客、丧门(&P)"
        '
        'Menu_hongluan
        '
        Me.Menu_hongluan.AutoSize = False
        Me.Menu_hongluan.Name = "Menu_hongluan"
        Me.Menu_hongluan.Size = New System.Drawing.Size(184, 18)
        Me.Menu_hongluan.Text = "红鸾、天喜(&H)"
        '
        'MenuItem01
        '
        Me.MenuItem01.Name = "XiaoerguanshaToolStripMenuItem"
        Me.MenuItem01.Size = New System.Drawing.Size(184, 22)
        Me.MenuItem01.Text = "小儿关煞解释"
        '
        'MenuItem02
        '
        Me.MenuItem02.Name = "WuxingyshToolStripMenuItem"
        Me.MenuItem02.Size = New System.Drawing.Size(184, 22)
        Me.MenuItem02.Text = "五行用事"
        '
        'MenuItem03
        '
        Me.MenuItem03.Name = "DizhizbToolStripMenuItem"
        Me.MenuItem03.Size = New System.Drawing.Size(184, 22)
        Me.MenuItem03.Text = "地支总表"
        '
        'MenuItem04
        '
        Me.MenuItem04.Name = "WuxingzbToolStripMenuItem"
        Me.MenuItem04.Size = New System.Drawing.Size(184, 22)
        Me.MenuItem04.Text = "五行总表"
        '
        'MenuItem05
        '
        Me.MenuItem05.Name = "ChuangyyToolStripMenuItem"
        Me.MenuItem05.Size = New System.Drawing.Size(184, 22)
        Me.MenuItem05.Text = "串宫压运推导诀"
        '
        'MenuItem06
        '
        Me.MenuItem06.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem07, Me.MenuItem08, Me.Menu_Sanshiyinguo, Me.Menu_Xinming, Me.Menu_Ershisixiao, Me.Menu_Dizigui, Me.Menu_TaishangGYP})
        Me.MenuItem06.Name = "Menu_ruanjian"
        Me.MenuItem06.Size = New System.Drawing.Size(72, 21)
        Me.MenuItem06.Text = "造命篇(&X)"
        '
        'MenuItem07
        '
        Me.MenuItem07.Name = "Menu_Liaofan"
        Me.MenuItem07.Size = New System.Drawing.Size(151, 22)
        Me.MenuItem07.Text = "了凡四训(&L)"
        '
        'MenuItem08
        '
        Me.MenuItem08.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem09, Me.Wangfengyi2ToolStripMenuItem, Me.Wangfengyi3ToolStripMenuItem, Me.Wangfengyi4ToolStripMenuItem, Me.Wangfengyi5ToolStripMenuItem, Me.Wangfengyi6ToolStripMenuItem, Me.Wangfengyi7ToolStripMenuItem, Me.Wangfengyi8ToolStripMenuItem, Me.Wangfengyi9ToolStripMenuItem, Me.Wangfengyi10ToolStripMenuItem, Me.Wangfengyi11ToolStripMenuItem, Me.Wangfengyi12ToolStripMenuItem, Me.Wangfengyi13ToolStripMenuItem, Me.Wangfengyi14ToolStripMenuItem, Me.Wangfengyi15ToolStripMenuItem, Me.Wangfengyi16ToolStripMenuItem, Me.Wangfengyi17ToolStripMenuItem, Me.Wangfengyi18ToolStripMenuItem, Me.Wangfengyi19ToolStripMenuItem, Me.Wangfengyi20ToolStripMenuItem, Me.Wangfengyi21ToolStripMenuItem, Me.Wangfengyi22ToolStripMenuItem, Me.Wangfengyi23ToolStripMenuItem, Me.Wangfengyi24ToolStripMenuItem, Me.Wangfengyi25ToolStripMenuItem, Me.Wangfengyi26ToolStripMenuItem})
        Me.MenuItem08.Name = "ToolStripMenuItem13"
        Me.MenuItem08.Size = New System.Drawing.Size(151, 22)
        Me.MenuItem08.Text = "王凤仪言行录"
        '
        'MenuItem09
        '
        Me.MenuItem09.AutoSize = False
        Me.MenuItem09.Name = "Wangfengyi1ToolStripMenuItem"
        Me.MenuItem09.Size = New System.Drawing.Size(220, 20)
        Me.MenuItem09.Text = "王凤仪言行录（序）"
        '
        'Wangfengyi2ToolStripMenuItem
        '
        Me.Wangfengyi2ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi2ToolStripMenuItem.Name = "Wangfengyi2ToolStripMenuItem"
        Me.Wangfengyi2ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi2ToolStripMenuItem.Text = "第一章 童年"
        '
        'Wangfengyi3ToolStripMenuItem
        '
        Me.Wangfengyi3ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi3ToolStripMenuItem.Name = "Wangfengyi3ToolStripMenuItem"
        Me.Wangfengyi3ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi3ToolStripMenuItem.Text = "第二章 佣工"
        '
        'Wangfengyi4ToolStripMenuItem
        '
        Me.Wangfengyi4ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi4ToolStripMenuItem.Name = "Wangfengyi4ToolStripMenuItem"
        Me.Wangfengyi4ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi4ToolStripMenuItem.Text = "第三章 实行"
        '
        'Wangfengyi5ToolStripMenuItem
        '
        Me.Wangfengyi5ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi5ToolStripMenuItem.Name = "Wangfengyi5ToolStripMenuItem"
        Me.Wangfengyi5ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi5ToolStripMenuItem.Text = "第四章 明道"
        '
        'Wangfengyi6ToolStripMenuItem
        '
        Me.Wangfengyi6ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi6ToolStripMenuItem.Name = "Wangfengyi6ToolStripMenuItem"
        Me.Wangfengyi6ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi6ToolStripMenuItem.Text = "第五章 讲病齐家"
        '
        'Wangfengyi7ToolStripMenuItem
        '
        Me.Wangfengyi7ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi7ToolStripMenuItem.Name = "Wangfengyi7ToolStripMenuItem"
        Me.Wangfengyi7ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi7ToolStripMenuItem.Text = "第六章 守墓"
        '
        'Wangfengyi8ToolStripMenuItem
        '
        Me.Wangfengyi8ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi8ToolStripMenuItem.Name = "Wangfengyi8ToolStripMenuItem"
        Me.Wangfengyi8ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi8ToolStripMenuItem.Text = "第七章 度世化人"
        '
        'Wangfengyi9ToolStripMenuItem
        '
        Me.Wangfengyi9ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi9ToolStripMenuItem.Name = "Wangfengyi9ToolStripMenuItem"
        Me.Wangfengyi9ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi9ToolStripMenuItem.Text = "第八章 倡办女学"
        '
        'Wangfengyi10ToolStripMenuItem
        '
        Me.Wangfengyi10ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi10ToolStripMenuItem.Name = "Wangfengyi10ToolStripMenuItem"
        Me.Wangfengyi10ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi10ToolStripMenuItem.Text = "第九章 兴学受挫"
        '
        'Wangfengyi11ToolStripMenuItem
        '
        Me.Wangfengyi11ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi11ToolStripMenuItem.Name = "Wangfengyi11ToolStripMenuItem"
        Me.Wangfengyi11ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi11ToolStripMenuItem.Text = "第十章 讲病兴学"
        '
        'Wangfengyi12ToolStripMenuItem
        '
        Me.Wangfengyi12ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi12ToolStripMenuItem.Name = "Wangfengyi12ToolStripMenuItem"
        Me.Wangfengyi12ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi12ToolStripMenuItem.Text = "第十一章 吉林省兴学"
        '
        'Wangfengyi13ToolStripMenuItem
        '
        Me.Wangfengyi13ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi13ToolStripMenuItem.Name = "Wangfengyi13ToolStripMenuItem"
        Me.Wangfengyi13ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi13ToolStripMenuItem.Text = "第十二章 黑龙江省兴学"
        '
        'Wangfengyi14ToolStripMenuItem
        '
        Me.Wangfengyi14ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi14ToolStripMenuItem.Name = "Wangfengyi14ToolStripMenuItem"
        Me.Wangfengyi14ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi14ToolStripMenuItem.Text = "第十三章 兴学大会"
        '
        'Wangfengyi15ToolStripMenuItem
        '
        Me.Wangfengyi15ToolStripMenuItem.Name = "Wangfengyi15ToolStripMenuItem"
        Me.Wangfengyi15ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.Wangfengyi15ToolStripMenuItem.Text = "第十四章 游行讲演团"
        '
        'Wangfengyi16ToolStripMenuItem
        '
        Me.Wangfengyi16ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi16ToolStripMenuItem.Name = "Wangfengyi16ToolStripMenuItem"
        Me.Wangfengyi16ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi16ToolStripMenuItem.Text = "第十五章 贮金立业"
        '
        'Wangfengyi17ToolStripMenuItem
        '
        Me.Wangfengyi17ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi17ToolStripMenuItem.Name = "Wangfengyi17ToolStripMenuItem"
        Me.Wangfengyi17ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi17ToolStripMenuItem.Text = "第十六章 家庭教育研究大会"
        '
        'Wangfengyi18ToolStripMenuItem
        '
        Me.Wangfengyi18ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi18ToolStripMenuItem.Name = "Wangfengyi18ToolStripMenuItem"
        Me.Wangfengyi18ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi18ToolStripMenuItem.Text = "第十七章 崇俭结婚"
        '
        'Wangfengyi19ToolStripMenuItem
        '
        Me.Wangfengyi19ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi19ToolStripMenuItem.Name = "Wangfengyi19ToolStripMenuItem"
        Me.Wangfengyi19ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi19ToolStripMenuItem.Text = "第十八章 北平万国道德总会"
        '
        'Wangfengyi20ToolStripMenuItem
        '
        Me.Wangfengyi20ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi20ToolStripMenuItem.Name = "Wangfengyi20ToolStripMenuItem"
        Me.Wangfengyi20ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi20ToolStripMenuItem.Text = "第十九章 教人行道"
        '
        'Wangfengyi21ToolStripMenuItem
        '
        Me.Wangfengyi21ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi21ToolStripMenuItem.Name = "Wangfengyi21ToolStripMenuItem"
        Me.Wangfengyi21ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi21ToolStripMenuItem.Text = "第二十章 东北立会"
        '
        'Wangfengyi22ToolStripMenuItem
        '
        Me.Wangfengyi22ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi22ToolStripMenuItem.Name = "Wangfengyi22ToolStripMenuItem"
        Me.Wangfengyi22ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi22ToolStripMenuItem.Text = "第二十一章 游行讲道"
        '
        'Wangfengyi23ToolStripMenuItem
        '
        Me.Wangfengyi23ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi23ToolStripMenuItem.Name = "Wangfengyi23ToolStripMenuItem"
        Me.Wangfengyi23ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi23ToolStripMenuItem.Text = "第二十二章 高级班"
        '
        'Wangfengyi24ToolStripMenuItem
        '
        Me.Wangfengyi24ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi24ToolStripMenuItem.Name = "Wangfengyi24ToolStripMenuItem"
        Me.Wangfengyi24ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi24ToolStripMenuItem.Text = "第二十三章 圣者仪范"
        '
        'Wangfengyi25ToolStripMenuItem
        '
        Me.Wangfengyi25ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi25ToolStripMenuItem.Name = "Wangfengyi25ToolStripMenuItem"
        Me.Wangfengyi25ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi25ToolStripMenuItem.Text = "王凤仪嘉言录1"
        '
        'Wangfengyi26ToolStripMenuItem
        '
        Me.Wangfengyi26ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi26ToolStripMenuItem.Name = "Wangfengyi26ToolStripMenuItem"
        Me.Wangfengyi26ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi26ToolStripMenuItem.Text = "王凤仪嘉言录2"
        '
        'Menu_Sanshiyinguo
        '
        Me.Menu_Sanshiyinguo.Name = "Menu_Sanshiyinguo"
        Me.Menu_Sanshiyinguo.Size = New System.Drawing.Size(151, 22)
        Me.Menu_Sanshiyinguo.Text = "三世因果经(&S)"
        '
        'Menu_Xinming
        '
        Me.Menu_Xinming.Name = "Menu_Xinming"
        Me.Menu_Xinming.Size = New System.Drawing.Size(151, 22)
        Me.Menu_Xinming.Text = "心命歌(&M)"
        '
        'Menu_Ershisixiao
        '
        Me.Menu_Ershisixiao.Name = "Menu_Ershisixiao"
        Me.Menu_Ershisixiao.Size = New System.Drawing.Size(151, 22)
        Me.Menu_Ershisixiao.Text = "二十四孝"
        '
        'Menu_Dizigui
        '
        Me.Menu_Dizigui.Name = "Menu_Dizigui"
        Me.Menu_Dizigui.Size = New System.Drawing.Size(151, 22)
        Me.Menu_Dizigui.Text = "弟子规"
        '
        'Menu_TaishangGYP
        '
        Me.Menu_TaishangGYP.Name = "Menu_TaishangGYP"
        Me.Menu_TaishangGYP.Size = New System.Drawing.Size(151, 22)
        Me.Menu_TaishangGYP.Text = "太上感应篇"
        '
        'Menu_qitaziliao
        '
        Me.Menu_qitaziliao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_yucexingge, Me.Menu_jixiongshichen, Me.Menu_riganzhiyl, Me.Menu_Taishugj, Me.Menu_Shichengsh, Me.Menu_Lunshiergong, Me.Menu_Shierxx, Me.Menu_SizhuLiushen, Me.Menu_LvmzhTanming, Me.Menu_MinggLnLy, Me.Menu_ShishenTexing, Me.Menu_YuceMinggong, Me.Menu_Bar21, Me.Menu_ShishenYF, Me.Menu_Liushiri, Me.Menu_Shishenzhuanlun, Me.Menu_gaimingfa, Me.Menu_minglizhengzong, Me.Menu_yucebahen, Me.Menu_Shenqubafa, Me.Menu_Liushenpian, Me.Menu_LiuNiangejue, Me.Menu_xianglunwuxing, Me.Menu_xingjiashiyao, Me.MenuEntryOne, Me.MenuSeparator, Me.MenuEntryTwo, Me.MenuItemSlot7})
        Me.Menu_qitaziliao.Name = "Menu_qitaziliao"
        Me.Menu_qitaziliao.Size = New System.Drawing.Size(86, 21)
        Me.Menu_qitaziliao.Text = "其他资料(&Q)"
        '
        'Menu_yucexingge
        '
        Me.Menu_yucexingge.AutoSize = False
        Me.Menu_yucexingge.Name = "Menu_yucexingge"
        Me.Menu_yucexingge.Size = New System.Drawing.Size(232, 20)
        Me.Menu_yucexingge.Text = "预测学论性格篇"
        '
        'Menu_jixiongshichen
        '
        Me.Menu_jixiongshichen.AutoSize = False
        Me.Menu_jixiongshichen.Name = "Menu_jixiongshichen"
        Me.Menu_jixiongshichen.Size = New System.Drawing.Size(232, 20)
        Me.Menu_jixiongshichen.Text = "六十甲子日吉凶时辰(&L)"
        '
        'Menu_riganzhiyl
        '
        Me.Menu_riganzhiyl.AutoSize = False
        Me.Menu_riganzhiyl.Name = "Menu_riganzhiyl"
        Me.Menu_riganzhiyl.Size = New System.Drawing.Size(232, 20)
        Me.Menu_riganzhiyl.Text = "日干支优劣层次(&R)"
        '
        'Menu_Taishugj
        '
        Me.Menu_Taishugj.AutoSize = False
        Me.Menu_Taishugj.Name = "Menu_Taishugj"
        Me.Menu_Taishugj.Size = New System.Drawing.Size(232, 20)
        Me.Menu_Taishugj.Text = "论胎数歌诀(&T)"
        '
        'Menu_Shichengsh
        '
        Me.Menu_Shichengsh.AutoSize = False
        Me.Menu_Shichengsh.Name = "Menu_Shichengsh"
        Me.Menu_Shichengsh.Size = New System.Drawing.Size(232, 20)
        Me.Menu_Shichengsh.Text = "时辰六亲灵机歌(&S)"
        '
        'Menu_Lunshiergong
        '
        Me.Menu_Lunshiergong.AutoSize = False
        Me.Menu_Lunshiergong.Name = "Menu_Lunshiergong"
        Me.Menu_Lunshiergong.Size = New System.Drawing.Size(232, 20)
        Me.Menu_Lunshiergong.Text = "论十二太岁宫星每年安排法(&G)"
        '
        'Menu_Shierxx
        '
        Me.Menu_Shierxx.AutoSize = False
        Me.Menu_Shierxx.Name = "Menu_Shierxx"
        Me.Menu_Shierxx.Size = New System.Drawing.Size(232, 20)
        Me.Menu_Shierxx.Text = "十二主星宿歌诀(&E)"
        '
        'Menu_SizhuLiushen
        '
        Me.Menu_SizhuLiushen.AutoSize = False
        Me.Menu_SizhuLiushen.Name = "Menu_SizhuLiushen"
        Me.Menu_SizhuLiushen.Size = New System.Drawing.Size(232, 20)
        Me.Menu_SizhuLiushen.Text = "四柱六神用法问答(&L)"
        '
        'Menu_LvmzhTanming
        '
        Me.Menu_LvmzhTanming.AutoSize = False
        Me.Menu_LvmzhTanming.Name = "Menu_LvmzhTanming"
        Me.Menu_LvmzhTanming.Size = New System.Drawing.Size(232, 20)
        Me.Menu_LvmzhTanming.Text = "吕蒙正谈命(宋)(&L)"
        '
        'Menu_MinggLnLy
        '
        Me.Menu_MinggLnLy.AutoSize = False
        Me.Menu_MinggLnLy.Name = "Menu_MinggLnLy"
        Me.Menu_MinggLnLy.Size = New System.Drawing.Size(232, 20)
        Me.Menu_MinggLnLy.Text = "命宫推流年流月表(&M)"
        '
        'Menu_ShishenTexing
        '
        Me.Menu_ShishenTexing.AutoSize = False
        Me.Menu_ShishenTexing.Name = "Menu_ShishenTexing"
        Me.Menu_ShishenTexing.Size = New System.Drawing.Size(232, 20)
        Me.Menu_ShishenTexing.Text = "十神特性诀(&H)"
        '
        'Menu_YuceMinggong
        '
        Me.Menu_YuceMinggong.AutoSize = False
        Me.Menu_YuceMinggong.Name = "Menu_YuceMinggong"
        Me.Menu_YuceMinggong.Size = New System.Drawing.Size(232, 20)
        Me.Menu_YuceMinggong.Text = "预测命宫诗诀(&Y)"
        '
        'Menu_Bar21
        '
        Me.Menu_Bar21.Name = "Menu_Bar21"
        Me.Menu_Bar21.Size = New System.Drawing.Size(234, 6)
        '
        'Menu_ShishenYF
        '
        Me.Menu_ShishenYF.AutoSize = False
        Me.Menu_ShishenYF.Name = "Menu_ShishenYF"
        Me.Menu_ShishenYF.Size = New System.Drawing.Size(232, 20)
        Me.Menu_ShishenYF.Text = "十神用法(&Y)"
        '
        'Menu_Liushiri
        '
        Me.Menu_Liushiri.AutoSize = False
        Me.Menu_Liushiri.Name = "Menu_Liushiri"
        Me.Menu_Liushiri.Size = New System.Drawing.Size(232, 20)
        Me.Menu_Liushiri.Text = "六十日用法诗诀(&L)"
        '
        'Menu_Shishenzhuanlun
        '
        Me.Menu_Shishenzhuanlun.AutoSize = False
        Me.Menu_Shishenzhuanlun.Name = "Menu_Shishenzhuanlun"
        Me.Menu_Shishenzhuanlun.Size = New System.Drawing.Size(232, 20)
        Me.Menu_Shishenzhuanlun.Text = "十神专论(&S)"
        '
        'Menu_gaimingfa
        '
        Me.Menu_gaimingfa.AutoSize = False
        Me.Menu_gaimingfa.Name = "Menu_gaimingfa"
        Me.Menu_gaimingfa.Size = New System.Drawing.Size(232, 20)
        Me.Menu_gaimingfa.Text = "后天人为改命十六法(&G)"
        '
        'Menu_minglizhengzong
        '
        Me.Menu_minglizhengzong.AutoSize = False
        Me.Menu_minglizhengzong.Name = "Menu_minglizhengzong"
        Me.Menu_minglizhengzong.Size = New System.Drawing.Size(232, 20)
        Me.Menu_minglizhengzong.Text = "命理正宗金不换断(&M)"
        '
        'Menu_yucebahen
        '
        Me.Menu_yucebahen.AutoSize = False
        Me.Menu_yucebahen.Name = "Menu_yucebahen"
        Me.Menu_yucebahen.Size = New System.Drawing.Size(232, 20)
        Me.Menu_yucebahen.Text = "预测疤痕及部位参考看法(&Y)"
        '
        'Menu_Shenqubafa
        '
        Me.Menu_Shenqubafa.AutoSize = False
        Me.Menu_Shenqubafa.Name = "Menu_Shenqubafa"
        Me.Menu_Shenqubafa.Size = New System.Drawing.Size(232, 20)
        Me.Menu_Shenqubafa.Text = "神趣八法(&S)"
        '
        'Menu_Liushenpian
        '
        Me.Menu_Liushenpian.AutoSize = False
        Me.Menu_Liushenpian.Name = "Menu_Liushenpian"
        Me.Menu_Liushenpian.Size = New System.Drawing.Size(232, 20)
        Me.Menu_Liushenpian.Text = "六神篇(&L)"
        '
        'Menu_LiuNiangejue
        '
        Me.Menu_LiuNiangejue.AutoSize = False
        Me.Menu_LiuNiangejue.Name = "Menu_LiuNiangejue"
        Me.Menu_LiuNiangejue.Size = New System.Drawing.Size(232, 20)
        Me.Menu_LiuNiangejue.Text = "流年歌诀(&G)"
        '
        'Menu_xianglunwuxing
        '
        Me.Menu_xianglunwuxing.AutoSize = False
        Me.Menu_xianglunwuxing.Name = "Menu_xianglunwuxing"
        Me.Menu_xianglunwuxing.Size = New System.Drawing.Size(232, 20)
        Me.Menu_xianglunwuxing.Text = "详论五行"
        '
        'Menu_xingjiashiyao
        '
        Me.Menu_xingjiashiyao.AutoSize = False
        Me.Menu_xingjiashiyao.Name = "Menu_xingjiashiyao"
        Me.Menu_xingjiashiyao.Size = New System.Drawing.Size(232, 20)
        Me.Menu_xingjiashiyao.Text = "星家十要"
        '
        'MenuEntryOne
        '
        Me.MenuEntryOne.AutoSize = False
        Me.MenuEntryOne.Name = "Menu_ditiansui"
        Me.MenuEntryOne.Size = New System.Drawing.Size(232, 20)
        Me.MenuEntryOne.Text = "滴天髓 "
        '
        'MenuSeparator
        '
        Me.MenuSeparator.Name = "Menu_Bar20"
        Me.MenuSeparator.Size = New System.Drawing.Size(234, 6)
        '
        'MenuEntryTwo
        '
        Me.MenuEntryTwo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEntryThree, Me.MenuEntryFour, Me.MenuEntryFive, Me.MenuEntrySix, Me.MenuEntrySeven, Me.MenuEntryEight, Me.MenuEntryNine, Me.MenuEntryTen, Me.MenuEntryEleven, Me.MenuEntryTwelve, Me.MenuEntryThirteen, Me.MenuEntryFourteen, Me.MenuEntryFifteen, Me.MenuEntrySixteen, Me.MenuEntrySeventeen, Me.MenuEntryEighteen, Me.MenuEntryNineteen, Me.MenuEntryTwenty, Me.MenuEntryTwentyOne, Me.MenuEntryTwentyTwo, Me.MenuEntryTwentyThree, Me.MenuEntryTwentyFour, Me.MenuEntryTwentyFive, Me.MenuEntryTwentySix, Me.MenuEntryTwentySeven, Me.MenuEntryTwentyEight, Me.MenuEntryTwentyNine, Me.MenuEntryThirty, Me.MenuEntryThirtyOne, Me.MenuEntryThirtyTwo, Me.MenuItemSlot1, Me.MenuItemSlot2, Me.MenuItemSlot3, Me.MenuItemSlot4, Me.MenuItemSlot5, Me.MenuItemSlot6})
        Me.MenuEntryTwo.Name = "Menu_minglishcgf"
        Me.MenuEntryTwo.Size = New System.Drawing.Size(237, 22)
        Me.MenuEntryTwo.Text = "命理诗词歌赋"
        '
        'MenuEntryThree
        '
        Me.MenuEntryThree.AutoSize = False
        Me.MenuEntryThree.Name = "Menu_Siyandubu"
        Me.MenuEntryThree.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryThree.Text = "四言独步(&S)"
        '
        'MenuEntryFour
        '
        Me.MenuEntryFour.AutoSize = False
        Me.MenuEntryFour.Name = "Menu_Wuyandubu"
        Me.MenuEntryFour.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryFour.Text = "五言独步(&W)"
        '
        'MenuEntryFive
        '
        Me.MenuEntryFive.AutoSize = False
        Me.MenuEntryFive.Name = "Menu_YaquanNanming"
        Me.MenuEntryFive.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryFive.Text = "崖泉男命赋(&N)"
        '
        'MenuEntrySix
        '
        Me.MenuEntrySix.AutoSize = False
        Me.MenuEntrySix.Name = "Menu_YaquanNvming"
        Me.MenuEntrySix.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntrySix.Text = "崖泉女命赋(&N)"
        '
        'MenuEntrySeven
        '
        Me.MenuEntrySeven.AutoSize = False
        Me.MenuEntrySeven.Name = "Menu_JiangmingJJF"
        Me.MenuEntrySeven.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntrySeven.Text = "讲命捷径赋(&J)"
        '
        'MenuEntryEight
        '
        Me.MenuEntryEight.AutoSize = False
        Me.MenuEntryEight.Name = "Menu_YuzhaoDZHJ"
        Me.MenuEntryEight.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryEight.Text = "玉照定真经(&Y)"
        '
        'MenuEntryNine
        '
        Me.MenuEntryNine.AutoSize = False
        Me.MenuEntryNine.Name = "Menu_yuzhaoshyzhj"
        Me.MenuEntryNine.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryNine.Text = "玉照神应真经"
        '
        'MenuEntryTen
        '
        Me.MenuEntryTen.AutoSize = False
        Me.MenuEntryTen.Name = "Menu_xinjingge"
        Me.MenuEntryTen.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryTen.Text = "心境歌"
        '
        'MenuEntryEleven
        '
        Me.MenuEntryEleven.AutoSize = False
        Me.MenuEntryEleven.Name = "Menu_jishanpian"
        Me.MenuEntryEleven.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryEleven.Text = "善继篇"
        '
        'MenuEntryTwelve
        '
        Me.MenuEntryTwelve.AutoSize = False
        Me.MenuEntryTwelve.Name = "Menu_zaoweilun"
        Me.MenuEntryTwelve.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryTwelve.Text = "造微论"
        '
        'MenuEntryThirteen
        '
        Me.MenuEntryThirteen.AutoSize = False
        Me.MenuEntryThirteen.Name = "Menu_zengaifu"
        Me.MenuEntryThirteen.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryThirteen.Text = "憎爱赋"
        '
        'MenuEntryFourteen
        '
        Me.MenuEntryFourteen.AutoSize = False
        Me.MenuEntryFourteen.Name = "Menu_biyuanfu"
        Me.MenuEntryFourteen.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryFourteen.Text = "碧渊赋"
        '
        'MenuEntryFifteen
        '
        Me.MenuEntryFifteen.AutoSize = False
        Me.MenuEntryFifteen.Name = "Menu_jieqiduan"
        Me.MenuEntryFifteen.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryFifteen.Text = "节气断"
        '
        'MenuEntrySixteen
        '
        Me.MenuEntrySixteen.AutoSize = False
        Me.MenuEntrySixteen.Name = "Menu_jinyufu"
        Me.MenuEntrySixteen.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntrySixteen.Text = "金玉赋"
        '
        'MenuEntrySeventeen
        '
        Me.MenuEntrySeventeen.AutoSize = False
        Me.MenuEntrySeventeen.Name = "Menu_mingtongfu"
        Me.MenuEntrySeventeen.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntrySeventeen.Text = "明通赋"
        '
        'MenuEntryEighteen
        '
        Me.MenuEntryEighteen.AutoSize = False
        Me.MenuEntryEighteen.Name = "Menu_wanjinfu"
        Me.MenuEntryEighteen.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryEighteen.Text = "万金赋"
        '
        'MenuEntryNineteen
        '
        Me.MenuEntryNineteen.AutoSize = False
        Me.MenuEntryNineteen.Name = "Menu_xiaoxifu"
        Me.MenuEntryNineteen.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryNineteen.Text = "消息赋"
        '
        'MenuEntryTwenty
        '
        Me.MenuEntryTwenty.AutoSize = False
        Me.MenuEntryTwenty.Name = "Menu_yuanlifu"
        Me.MenuEntryTwenty.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryTwenty.Text = "原理赋"
        '
        'MenuEntryTwentyOne
        '
        Me.MenuEntryTwentyOne.AutoSize = False
        Me.MenuEntryTwentyOne.Name = "Menu_yaoxiangfu"
        Me.MenuEntryTwentyOne.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryTwentyOne.Text = "妖祥赋"
        '
        'MenuEntryTwentyTwo
        '
        Me.MenuEntryTwentyTwo.AutoSize = False
        Me.MenuEntryTwentyTwo.Name = "Menu_zhenbaofu"
        Me.MenuEntryTwentyTwo.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryTwentyTwo.Text = "真宝赋"
        '
        'MenuEntryTwentyThree
        '
        Me.MenuEntryTwentyThree.AutoSize = False
        Me.MenuEntryTwentyThree.Name = "Menu_xiangxinfu"
        Me.MenuEntryTwentyThree.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryTwentyThree.Text = "相心赋"
        '
        'MenuEntryTwentyFour
        '
        Me.MenuEntryTwentyFour.AutoSize = False
        Me.MenuEntryTwentyFour.Name = "Menu_youweifu"
        Me.MenuEntryTwentyFour.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryTwentyFour.Text = "幽微赋"
        '
        'MenuEntryTwentyFive
        '
        Me.MenuEntryTwentyFive.AutoSize = False
        Me.MenuEntryTwentyFive.Name = "Menu_luoyifu"
        Me.MenuEntryTwentyFive.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryTwentyFive.Text = "络绎赋"
        '
        'MenuEntryTwentySix
        '
        Me.MenuEntryTwentySix.AutoSize = False
        Me.MenuEntryTwentySix.Name = "Menu_xuanjifu"
        Me.MenuEntryTwentySix.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryTwentySix.Text = "玄机赋"
        '
        'MenuEntryTwentySeven
        '
        Me.MenuEntryTwentySeven.AutoSize = False
        Me.MenuEntryTwentySeven.Name = "Menu_tianyuanfuzhujie"
        Me.MenuEntryTwentySeven.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryTwentySeven.Text = "天元赋注解 "
        '
        'MenuEntryTwentyEight
        '
        Me.MenuEntryTwentyEight.AutoSize = False
        Me.MenuEntryTwentyEight.Name = "Menu_wuxingshkufu"
        Me.MenuEntryTwentyEight.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryTwentyEight.Text = "五行生克赋"
        '
        'MenuEntryTwentyNine
        '
        Me.MenuEntryTwentyNine.AutoSize = False
        Me.MenuEntryTwentyNine.Name = "Menu_sanmingzhmf"
        Me.MenuEntryTwentyNine.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryTwentyNine.Text = "三命指谜赋"
        '
        'MenuEntryThirty
        '
        Me.MenuEntryThirty.AutoSize = False
        Me.MenuEntryThirty.Name = "Menu_wuxingylxxf"
        Me.MenuEntryThirty.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryThirty.Text = "五行原理消息赋"
        '
        'MenuEntryThirtyOne
        '
        Me.MenuEntryThirtyOne.AutoSize = False
        Me.MenuEntryThirtyOne.Name = "Menu_renjianlun"
        Me.MenuEntryThirtyOne.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryThirtyOne.Text = "人鉴论"
        '
        'MenuEntryThirtyTwo
        '
        Me.MenuEntryThirtyTwo.AutoSize = False
        Me.MenuEntryThirtyTwo.Name = "Menu_xijipian"
        Me.MenuEntryThirtyTwo.Size = New System.Drawing.Size(154, 18)
        Me.MenuEntryThirtyTwo.Text = "喜忌篇"
        '
        'MenuItemSlot1
        '
        Me.MenuItemSlot1.AutoSize = False
        Me.MenuItemSlot1.Name = "Menu_ganzhitongtige"
        Me.MenuItemSlot1.Size = New System.Drawing.Size(154, 18)
        Me.MenuItemSlot1.Text = "干支同体歌"
        '
        'MenuItemSlot2
        '
        Me.MenuItemSlot2.AutoSize = False
        Me.MenuItemSlot2.Name = "Menu_yujingaojue"
        Me.MenuItemSlot2.Size = New System.Drawing.Size(154, 18)
        Me.MenuItemSlot2.Text = "玉井奥诀"
        '
        'MenuItemSlot3
        '
        Me.MenuItemSlot3.AutoSize = False
        Me.MenuItemSlot3.Name = "Menu_zipingjuyaoge"
        Me.MenuItemSlot3.Size = New System.Drawing.Size(154, 18)
        Me.MenuItemSlot3.Text = "子平举要歌"
        '
        'MenuItemSlot4
        '
        Me.MenuItemSlot4.AutoSize = False
        Me.MenuItemSlot4.Name = "Menu_baizhanglkjg"
        Me.MenuItemSlot4.Size = New System.Drawing.Size(154, 18)
        Me.MenuItemSlot4.Text = "百章论科甲歌"
        '
        'MenuItemSlot5
        '
        Me.MenuItemSlot5.AutoSize = False
        Me.MenuItemSlot5.Name = "Menu_tianyuanyizige"
        Me.MenuItemSlot5.Size = New System.Drawing.Size(154, 18)
        Me.MenuItemSlot5.Text = "天元一字歌"
        '
        'MenuItemSlot6
        '
        Me.MenuItemSlot6.AutoSize = False
        Me.MenuItemSlot6.Name = "Menu_nvmingjwp"
        Me.MenuItemSlot6.Size = New System.Drawing.Size(154, 18)
        Me.MenuItemSlot6.Text = "女命泾渭篇 "
        '
        'MenuItemSlot7
        '
        Me.MenuItemSlot7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSlot8, Me.MenuItemSlot9, Me.MenuItemSlot10, Me.MenuItemSlot11, Me.MenuItemSlot12, Me.MenuItemSlot13, Me.MenuItemSlot14, Me.MenuItemSlot15, Me.MenuItemSlot16, Me.MenuItemSlot23, Me.MenuItemSlot28, Me.MenuItemSlot32, Me.ToolStripMenuItem1, Me.MenuItem172})
        Me.MenuItemSlot7.Name = "Menu_moreArticle"
        Me.MenuItemSlot7.Size = New System.Drawing.Size(237, 22)
        Me.MenuItemSlot7.Text = "更多文章"
        '
        'MenuItemSlot8
        '
        Me.MenuItemSlot8.AutoSize = False
        Me.MenuItemSlot8.Name = "Menu_HunyinHechong"
        Me.MenuItemSlot8.Size = New System.Drawing.Size(256, 20)
        Me.MenuItemSlot8.Text = "婚姻六合、六冲歌(&H)"
        '
        'MenuItemSlot9
        '
        Me.MenuItemSlot9.AutoSize = False
        Me.MenuItemSlot9.Name = "Menu_ShengchenJX"
        Me.MenuItemSlot9.Size = New System.Drawing.Size(256, 20)
        Me.MenuItemSlot9.Text = "生辰吉凶感应表(&S)"
        '
        'MenuItemSlot10
        '
        Me.MenuItemSlot10.AutoSize = False
        Me.MenuItemSlot10.Name = "Menu_Xghunyin"
        Me.MenuItemSlot10.Size = New System.Drawing.Size(256, 20)
        Me.MenuItemSlot10.Text = "性格影响婚姻(&X)"
        '
        'MenuItemSlot11
        '
        Me.MenuItemSlot11.AutoSize = False
        Me.MenuItemSlot11.Name = "Menu_Tuishichen"
        Me.MenuItemSlot11.Size = New System.Drawing.Size(256, 20)
        Me.MenuItemSlot11.Text = "不知道时间怎么算命（推时法）(&T)"
        '
        'MenuItemSlot12
        '
        Me.MenuItemSlot12.AutoSize = False
        Me.MenuItemSlot12.Name = "Menu_Minjian"
        Me.MenuItemSlot12.Size = New System.Drawing.Size(256, 20)
        Me.MenuItemSlot12.Text = "民间命理绝学(&M)"
        '
        'MenuItemSlot13
        '
        Me.MenuItemSlot13.AutoSize = False
        Me.MenuItemSlot13.Name = "Menu_SiwangGL"
        Me.MenuItemSlot13.Size = New System.Drawing.Size(256, 20)
        Me.MenuItemSlot13.Text = "死亡在命理中的显现规律初探(&S)"
        '
        'MenuItemSlot14
        '
        Me.MenuItemSlot14.Name = "yixingchshToolStripMenuItem"
        Me.MenuItemSlot14.Size = New System.Drawing.Size(259, 22)
        Me.MenuItemSlot14.Text = "一行禅师天元赋注解"
        '
        'MenuItemSlot15
        '
        Me.MenuItemSlot15.Name = "QiongtbjToolStripMenuItem"
        Me.MenuItemSlot15.Size = New System.Drawing.Size(259, 22)
        Me.MenuItemSlot15.Text = "穷通宝鉴"
        '
        'MenuItemSlot16
        '
        Me.MenuItemSlot16.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSlot17, Me.MenuItemSlot18, Me.MenuItemSlot19, Me.MenuItemSlot20, Me.MenuItemSlot21, Me.MenuItemSlot22})
        Me.MenuItemSlot16.Name = "yuanhzpToolStripMenuItem"
        Me.MenuItemSlot16.Size = New System.Drawing.Size(259, 22)
        Me.MenuItemSlot16.Text = "渊海子平"
        '
        'MenuItemSlot17
        '
        Me.MenuItemSlot17.Name = "yuanhzp1ToolStripMenuItem"
        Me.MenuItemSlot17.Size = New System.Drawing.Size(148, 22)
        Me.MenuItemSlot17.Text = "渊海子平卷一"
        '
        'MenuItemSlot18
        '
        Me.MenuItemSlot18.Name = "yuanhzp2ToolStripMenuItem1"
        Me.MenuItemSlot18.Size = New System.Drawing.Size(148, 22)
        Me.MenuItemSlot18.Text = "渊海子平卷二"
        '
        'MenuItemSlot19
        '
        Me.MenuItemSlot19.Name = "yuanhzp3ToolStripMenuItem2"
        Me.MenuItemSlot19.Size = New System.Drawing.Size(148, 22)
        Me.MenuItemSlot19.Text = "渊海子平卷三"
        '
        'MenuItemSlot20
        '
        Me.MenuItemSlot20.Name = "yuanhzp4ToolStripMenuItem3"
        Me.MenuItemSlot20.Size = New System.Drawing.Size(148, 22)
        Me.MenuItemSlot20.Text = "渊海子平卷四"
        '
        'MenuItemSlot21
        '
        Me.MenuItemSlot21.Name = "yuanhzp5ToolStripMenuItem4"
        Me.MenuItemSlot21.Size = New System.Drawing.Size(148, 22)
        Me.MenuItemSlot21.Text = "渊海子平卷五"
        '
        'MenuItemSlot22
        '
        Me.MenuItemSlot22.Name = "yuanhzp6ToolStripMenuItem"
        Me.MenuItemSlot22.Size = New System.Drawing.Size(148, 22)
        Me.MenuItemSlot22.Text = "渊海子平卷六"
        '
        'MenuItemSlot23
        '
        Me.MenuItemSlot23.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSlot24, Me.MenuItemSlot25, Me.MenuItemSlot26, Me.MenuItemSlot27})
        Me.MenuItemSlot23.Name = "ditiansuiToolStripMenuItem"
        Me.MenuItemSlot23.Size = New System.Drawing.Size(259, 22)
        Me.MenuItemSlot23.Text = "滴天髓"
        '
        'MenuItemSlot24
        '
        Me.MenuItemSlot24.Name = "ditiansui1ToolStripMenuItem"
        Me.MenuItemSlot24.Size = New System.Drawing.Size(164, 22)
        Me.MenuItemSlot24.Text = "滴天髓 通神论一"
        '
        'MenuItemSlot25
        '
        Me.MenuItemSlot25.Name = "ditiansui2ToolStripMenuItem"
        Me.MenuItemSlot25.Size = New System.Drawing.Size(164, 22)
        Me.MenuItemSlot25.Text = "滴天髓 通神论二"
        '
        'MenuItemSlot26
        '
        Me.MenuItemSlot26.Name = "ditiansui3ToolStripMenuItem"
        Me.MenuItemSlot26.Size = New System.Drawing.Size(164, 22)
        Me.MenuItemSlot26.Text = "滴天髓 六亲论一"
        '
        'MenuItemSlot27
        '
        Me.MenuItemSlot27.Name = "ditiansui4ToolStripMenuItem"
        Me.MenuItemSlot27.Size = New System.Drawing.Size(164, 22)
        Me.MenuItemSlot27.Text = "滴天髓 六亲论二"
        '
        'MenuItemSlot28
        '
        Me.MenuItemSlot28.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSlot29, Me.MenuItemSlot30, Me.MenuItemSlot31})
        Me.MenuItemSlot28.Name = "QianlmgToolStripMenuItem"
        Me.MenuItemSlot28.Size = New System.Drawing.Size(259, 22)
        Me.MenuItemSlot28.Text = "千里命稿"
        '
        'MenuItemSlot29
        '
        Me.MenuItemSlot29.Name = "Qianlmg1ToolStripMenuItem"
        Me.MenuItemSlot29.Size = New System.Drawing.Size(152, 22)
        Me.MenuItemSlot29.Text = "千里命稿 上篇"
        '
        'MenuItemSlot30
        '
        Me.MenuItemSlot30.Name = "Qianlmg2ToolStripMenuItem"
        Me.MenuItemSlot30.Size = New System.Drawing.Size(152, 22)
        Me.MenuItemSlot30.Text = "千里命稿 中篇"
        '
        'MenuItemSlot31
        '
        Me.MenuItemSlot31.Name = "Qianlmg3ToolStripMenuItem"
        Me.MenuItemSlot31.Size = New System.Drawing.Size(152, 22)
        Me.MenuItemSlot31.Text = "千里命稿 下篇"
        '
        'MenuItemSlot32
        '
        Me.MenuItemSlot32.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSlot33, Me.zipzhqpzh2ToolStripMenuItem, Me.zipzhqpzh3ToolStripMenuItem})
        Me.MenuItemSlot32.Name = "zipzhqpzhToolStripMenuItem"
        Me.MenuItemSlot32.Size = New System.Drawing.Size(259, 22)
        Me.MenuItemSlot32.Text = "子平真诠评注"
        '
        'MenuItemSlot33
        '
        Me.MenuItemSlot33.Name = "zipzhqpzh1ToolStripMenuItem"
        Me.MenuItemSlot33.Size = New System.Drawing.Size(176, 22)
        Me.MenuItemSlot33.Text = "子平真诠评注 上篇"
        '
        'zipzhqpzh2ToolStripMenuItem
        '
        Me.zipzhqpzh2ToolStripMenuItem.Name = "zipzhqpzh2ToolStripMenuItem"
        Me.zipzhqpzh2ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.zipzhqpzh2ToolStripMenuItem.Text = "子平真诠评注 中篇"
        '
        'zipzhqpzh3ToolStripMenuItem
        '
        Me.zipzhqpzh3ToolStripMenuItem.Name = "zipzhqpzh3ToolStripMenuItem"
        Me.zipzhqpzh3ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.zipzhqpzh3ToolStripMenuItem.Text = "子平真诠评注 下篇"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sanmth1ToolStripMenuItem, Me.Sanmth2ToolStripMenuItem, Me.Sanmth3ToolStripMenuItem, Me.Sanmth4ToolStripMenuItem, Me.Sanmth5ToolStripMenuItem, Me.MenuItem102, Me.MenuItem112, Me.MenuItem122, Me.MenuItem132, Me.MenuItem142, Me.MenuItem152, Me.MenuItem162})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(259, 22)
        Me.ToolStripMenuItem1.Text = "三命通会"
        '
        'Sanmth1ToolStripMenuItem
        '
        Me.Sanmth1ToolStripMenuItem.Name = "Sanmth1ToolStripMenuItem"
        Me.Sanmth1ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.Sanmth1ToolStripMenuItem.Text = "三命通会 卷一"
        '
        'Sanmth2ToolStripMenuItem
        '
        Me.Sanmth2ToolStripMenuItem.Name = "Sanmth2ToolStripMenuItem"
        Me.Sanmth2ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.Sanmth2ToolStripMenuItem.Text = "三命通会 卷二"
        '
        'Sanmth3ToolStripMenuItem
        '
        Me.Sanmth3ToolStripMenuItem.Name = "Sanmth3ToolStripMenuItem"
        Me.Sanmth3ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.Sanmth3ToolStripMenuItem.Text = "三命通会 卷三"
        '
        'Sanmth4ToolStripMenuItem
        '
        Me.Sanmth4ToolStripMenuItem.Name = "Sanmth4ToolStripMenuItem"
        Me.Sanmth4ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.Sanmth4ToolStripMenuItem.Text = "三命通会 卷四"
        '
        'Sanmth5ToolStripMenuItem
        '
        Me.Sanmth5ToolStripMenuItem.Name = "Sanmth5ToolStripMenuItem"
        Me.Sanmth5ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.Sanmth5ToolStripMenuItem.Text = "三命通会 卷五"
        '
        'MenuItem102
        '
        Me.MenuItem102.Name = "Sanmth6ToolStripMenuItem"
        Me.MenuItem102.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem102.Text = "三命通会 卷六"
        '
        'MenuItem112
        '
        Me.MenuItem112.Name = "Sanmth7ToolStripMenuItem"
        Me.MenuItem112.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem112.Text = "三命通会 卷七"
        '
        'MenuItem122
        '
        Me.MenuItem122.Name = "Sanmth8ToolStripMenuItem"
        Me.MenuItem122.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem122.Text = "三命通会 卷八"
        '
        'MenuItem132
        '
        Me.MenuItem132.Name = "Sanmth9ToolStripMenuItem"
        Me.MenuItem132.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem132.Text = "三命通会 卷九"
        '
        'MenuItem142
        '
        Me.MenuItem142.Name = "Sanmth10ToolStripMenuItem"
        Me.MenuItem142.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem142.Text = "三命通会 卷十"
        '
        'MenuItem152
        '
        Me.MenuItem152.Name = "Sanmth11ToolStripMenuItem"
        Me.MenuItem152.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem152.Text = "三命通会 卷十一"
        '
        'MenuItem162
        '
        Me.MenuItem162.Name = "Sanmth12ToolStripMenuItem"
        Me.MenuItem162.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem162.Text = "三命通会 卷十二"
        '
        'MenuItem172
        '
        Me.MenuItem172.Name = "DuanyjjToolStripMenuItem"
        Me.MenuItem172.Size = New System.Drawing.Size(259, 22)
        Me.MenuItem172.Text = "断验集锦"
        '
        'MenuItem182
        '
        Me.MenuItem182.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem192, Me.MenuItem202, Me.FirstMenuItem, Me.MenuItem212, Me.MenuItem222, Me.SecondMenuItem, Me.Menu_Bar7, Me.MenuItem232, Me.MenuItem242, Me.Menu_Bar8, Me.MenuItem252, Me.MenuItem262})
        Me.MenuItem182.Name = "Menu_Tool"
        Me.MenuItem182.Size = New System.Drawing.Size(59, 21)
        Me.MenuItem182.Text = "工具(&T)"
        '
        'MenuItem192
        '
        Me.MenuItem192.Name = "Menu_ToolOpen"
        Me.MenuItem192.Size = New System.Drawing.Size(188, 22)
        Me.MenuItem192.Text = "打开新窗口(&O)"
        '
        'MenuItem202
        '
        Me.MenuItem202.Name = "Menu_Liushijiazi"
        Me.MenuItem202.Size = New System.Drawing.Size(188, 22)
        Me.MenuItem202.Text = "六十甲子数(&L)"
        '
        'FirstMenuItem
        '
        Me.FirstMenuItem.Name = "mnu_ShuziJixiong"
        Me.FirstMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.FirstMenuItem.Text = "数字吉凶(&S)"
        '
        'MenuItem212
        '
        Me.MenuItem212.Name = "mnu_Riganzhi"
        Me.MenuItem212.Size = New System.Drawing.Size(188, 22)
        Me.MenuItem212.Text = "日干支(&G)"
        '
        'MenuItem222
        '
        Me.MenuItem222.Name = "Menu_Paibazi"
        Me.MenuItem222.Size = New System.Drawing.Size(188, 22)
        Me.MenuItem222.Text = "排八字小窗口(&P)"
        '
        'SecondMenuItem
        '
        Me.SecondMenuItem.Name = "baziToDateRToolStripMenuItem"
        Me.SecondMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SecondMenuItem.Text = "由八字求出生日期(&R)"
        '
        'Menu_Bar7
        '
        Me.Menu_Bar7.Name = "Menu_Bar7"
        Me.Menu_Bar7.Size = New System.Drawing.Size(185, 6)
        '
        'MenuItem232
        '
        Me.MenuItem232.Name = "mnu_Set"
        Me.MenuItem232.Size = New System.Drawing.Size(188, 22)
        Me.MenuItem232.Text = "批八字设置(&E)"
        '
        'MenuItem242
        '
        Me.MenuItem242.Name = "mnu_SetPass"
        Me.MenuItem242.Size = New System.Drawing.Size(188, 22)
        Me.MenuItem242.Text = "设置启动密码(&D)"
        '
        'Menu_Bar8
        '
        Me.Menu_Bar8.Name = "Menu_Bar8"
        Me.Menu_Bar8.Size = New System.Drawing.Size(185, 6)
        '
        'MenuItem252
        '
        Me.MenuItem252.Name = "mnu_Client"
        Me.MenuItem252.Size = New System.Drawing.Size(188, 22)
        Me.MenuItem252.Text = "客户资料(&C)"
        '
        'MenuItem262
        '
        Me.MenuItem262.Name = "mnu_Info"
        Me.MenuItem262.Size = New System.Drawing.Size(188, 22)
        Me.MenuItem262.Text = "抬头及结尾信息(&I)"
        '
        'MenuItem272
        '
        Me.MenuItem272.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem282, Me.Menu_zhuce, Me.MenuItem302, Me.Menu_Bar5, Me.MenuItem312, Me.Separator10, Me.MenuItem283})
        Me.MenuItem272.Name = "Menu_bangzhu"
        Me.MenuItem272.Size = New System.Drawing.Size(61, 21)
        Me.MenuItem272.Text = "帮助(&H)"
        '
        'MenuItem282
        '
        Me.MenuItem282.Name = "Menu_ruanjianjieshao"
        Me.MenuItem282.Size = New System.Drawing.Size(200, 22)
        Me.MenuItem282.Text = "帮助主题(&H)"
        '
        'Menu_zhuce
        '
        Me.Menu_zhuce.Name = "Menu_zhuce"
        Me.Menu_zhuce.Size = New System.Drawing.Size(200, 22)
        Me.Menu_zhuce.Text = "注　　册(&R)"
        '
        'MenuItem302
        '
        Me.MenuItem302.Name = "Menu_myweb"
        Me.MenuItem302.Size = New System.Drawing.Size(200, 22)
        Me.MenuItem302.Text = "进入主页(&I)"
        '
        'Menu_Bar5
        '
        Me.Menu_Bar5.Name = "Menu_Bar5"
        Me.Menu_Bar5.Size = New System.Drawing.Size(197, 6)
        '
        'MenuItem312
        '
        Me.MenuItem312.Name = "Menu_softprotect"
        Me.MenuItem312.Size = New System.Drawing.Size(200, 22)
        Me.MenuItem312.Text = "计算机软件保护条例(&C)"
        '
        'Separator10
        '
        Me.Separator10.Name = "Menu_Bar9"
        Me.Separator10.Size = New System.Drawing.Size(197, 6)
        '
        'MenuItem283
        '
        Me.MenuItem283.Name = "Menu_about"
        Me.MenuItem283.Size = New System.Drawing.Size(200, 22)
        Me.MenuItem283.Text = "关于批八字(&A)"
        '
        'PrintDialog
        '
        Me.PrintDialog.UseEXDialog = True
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "pibazihelp.chm"
        '
        'ContextMenu0
        '
        Me.ContextMenu0.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem284, Me.MenuItem285, Me.MenuItem286, Me.MenuItem287, Me.MenuItem288, Me.Separator11, Me.MenuItem289, Me.MenuItem290})
        Me.ContextMenu0.Name = "docContextMenuStrip"
        Me.ContextMenu0.Size = New System.Drawing.Size(118, 164)
        '
        'MenuItem284
        '
        Me.MenuItem284.Name = "UndoToolStripMenuItem"
        Me.MenuItem284.Size = New System.Drawing.Size(117, 22)
        Me.MenuItem284.Text = "撤消(&U)"
        '
        'MenuItem285
        '
        Me.MenuItem285.Name = "CutToolStripMenuItem"
        Me.MenuItem285.Size = New System.Drawing.Size(117, 22)
        Me.MenuItem285.Text = "剪切(&T)"
        '
        'MenuItem286
        '
        Me.MenuItem286.Name = "CopyToolStripMenuItem"
        Me.MenuItem286.Size = New System.Drawing.Size(117, 22)
        Me.MenuItem286.Text = "复制(&C)"
        '
        'MenuItem287
        '
        Me.MenuItem287.Name = "PasteToolStripMenuItem"
        Me.MenuItem287.Size = New System.Drawing.Size(117, 22)
        Me.MenuItem287.Text = "粘贴(&P)"
        '
        'MenuItem288
        '
        Me.MenuItem288.Name = "SelectAllToolStripMenuItem"
        Me.MenuItem288.Size = New System.Drawing.Size(117, 22)
        Me.MenuItem288.Text = "全选(&A)"
        '
        'Separator11
        '
        Me.Separator11.Name = "ToolStripSeparator3"
        Me.Separator11.Size = New System.Drawing.Size(114, 6)
        '
        'MenuItem289
        '
        Me.MenuItem289.Name = "SearchToolStripMenuItem"
        Me.MenuItem289.Size = New System.Drawing.Size(117, 22)
        Me.MenuItem289.Text = "查找(&S)"
        '
        'MenuItem290
        '
        Me.MenuItem290.Name = "FontToolStripMenuItem"
        Me.MenuItem290.Size = New System.Drawing.Size(117, 22)
        Me.MenuItem290.Text = "字体(&F)"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem291, Me.MenuItem292, Me.MenuItem293, Me.MenuItem294, Me.MenuItem295, Me.MenuItem296})
        Me.ContextMenu1.Name = "docContextMenuStrip"
        Me.ContextMenu1.Size = New System.Drawing.Size(143, 136)
        '
        'MenuItem291
        '
        Me.MenuItem291.Name = "ToolStripMenuItem16"
        Me.MenuItem291.Size = New System.Drawing.Size(142, 22)
        Me.MenuItem291.Text = "保存记录(&S)"
        '
        'MenuItem292
        '
        Me.MenuItem292.Name = "NToolStripMenuItemOpenfile"
        Me.MenuItem292.Size = New System.Drawing.Size(142, 22)
        Me.MenuItem292.Text = "打开记录(&O)"
        '
        'MenuItem293
        '
        Me.MenuItem293.Name = "ToolStripMenuItem17"
        Me.MenuItem293.Size = New System.Drawing.Size(142, 22)
        Me.MenuItem293.Text = "删除记录(&D)"
        '
        'MenuItem294
        '
        Me.MenuItem294.Name = "RenameToolStripMenuItem"
        Me.MenuItem294.Size = New System.Drawing.Size(142, 22)
        Me.MenuItem294.Text = "重  命 名(&R)"
        '
        'MenuItem295
        '
        Me.MenuItem295.Name = "AddGenjiedianAToolStripMenuItem"
        Me.MenuItem295.Size = New System.Drawing.Size(142, 22)
        Me.MenuItem295.Text = "添加目录(&A)"
        '
        'MenuItem296
        '
        Me.MenuItem296.Name = "TongjiJToolStripMenuItem"
        Me.MenuItem296.Size = New System.Drawing.Size(142, 22)
        Me.MenuItem296.Text = "统计记录(&C)"
        '
        'TreeView
        '
        Me.TreeView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView.BackColor = System.Drawing.SystemColors.Control
        Me.TreeView.ContextMenuStrip = Me.ContextMenu1
        Me.TreeView.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.TreeView.Location = New System.Drawing.Point(-5, 27)
        Me.TreeView.Name = "TreeView1"
        TreeNode1.Name = "Jiedian_Gongzuo"
        TreeNode1.Text = "亲人"
        TreeNode2.Name = "Jiedian_jingying"
        TreeNode2.Text = "同学"
        TreeNode3.Name = "Jiedian_hunyin"
        TreeNode3.Text = "同事"
        TreeNode4.Name = "Jiedian_shengyu"
        TreeNode4.Text = "朋友"
        TreeNode5.Name = "Jiedian_fengshui"
        TreeNode5.Text = "客户"
        TreeNode6.Name = "Jiedian_qita"
        TreeNode6.Text = "其它"
        Me.TreeView.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6})
        Me.TreeView.Size = New System.Drawing.Size(120, 633)
        Me.TreeView.TabIndex = 72
        '
        'Panel
        '
        Me.Panel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel.Controls.Add(Me.FirstPanel)
        Me.Panel.Controls.Add(Me.OptionCheckBox)
        Me.Panel.Controls.Add(Me.SecondPanel)
        Me.Panel.Controls.Add(Me.GroupBox0)
        Me.Panel.Controls.Add(Me.Button0)
        Me.Panel.Controls.Add(Me.GroupBox1)
        Me.Panel.Controls.Add(Me.ComboBox2)
        Me.Panel.Controls.Add(Me.ComboBox3)
        Me.Panel.Controls.Add(Me.ComboBox4)
        Me.Panel.Controls.Add(Me.TextBox1)
        Me.Panel.Controls.Add(Me.ComboBox5)
        Me.Panel.Controls.Add(Me.ComboBox6)
        Me.Panel.Controls.Add(Me.PrimaryButton)
        Me.Panel.Controls.Add(Me.FirstLabel)
        Me.Panel.Controls.Add(Me.SecondLabel)
        Me.Panel.Controls.Add(Me.ThirdLabel)
        Me.Panel.Controls.Add(Me.FourthLabel)
        Me.Panel.Controls.Add(Me.FifthLabel)
        Me.Panel.Controls.Add(Me.SecondButton)
        Me.Panel.Controls.Add(Me.InputTextBox)
        Me.Panel.Controls.Add(Me.ThirdButton)
        Me.Panel.Controls.Add(Me.SixthLabel)
        Me.Panel.Controls.Add(Me.FourthButton)
        Me.Panel.Location = New System.Drawing.Point(812, 27)
        Me.Panel.Name = "Panel1"
        Me.Panel.Size = New System.Drawing.Size(170, 608)
        Me.Panel.TabIndex = 73
        '
        'FirstPanel
        '
        Me.FirstPanel.Controls.Add(Me.FirstRadioButton)
        Me.FirstPanel.Controls.Add(Me.SecondRadioButton)
        Me.FirstPanel.Location = New System.Drawing.Point(18, 167)
        Me.FirstPanel.Name = "Panel3"
        Me.FirstPanel.Size = New System.Drawing.Size(138, 27)
        Me.FirstPanel.TabIndex = 64
        '
        'FirstRadioButton
        '
        Me.FirstRadioButton.AutoSize = True
        Me.FirstRadioButton.Location = New System.Drawing.Point(75, 3)
        Me.FirstRadioButton.Name = "rdbNv"
        Me.FirstRadioButton.Size = New System.Drawing.Size(35, 16)
        Me.FirstRadioButton.TabIndex = 1
        Me.FirstRadioButton.Text = "女"
        Me.FirstRadioButton.UseVisualStyleBackColor = True
        '
        'SecondRadioButton
        '
        Me.SecondRadioButton.AutoSize = True
        Me.SecondRadioButton.Checked = True
        Me.SecondRadioButton.Location = New System.Drawing.Point(6, 4)
        Me.SecondRadioButton.Name = "rdbNan"
        Me.SecondRadioButton.Size = New System.Drawing.Size(35, 16)
        Me.SecondRadioButton.TabIndex = 0
        Me.SecondRadioButton.TabStop = True
        Me.SecondRadioButton.Text = "男"
        Me.SecondRadioButton.UseVisualStyleBackColor = True
        '
        'OptionCheckBox
        '
        Me.OptionCheckBox.AutoSize = True
        Me.OptionCheckBox.Location = New System.Drawing.Point(31, 196)
        Me.OptionCheckBox.Name = "chkNongliRunyue"
        Me.OptionCheckBox.Size = New System.Drawing.Size(72, 16)
        Me.OptionCheckBox.TabIndex = 63
        Me.OptionCheckBox.Text = "农历闰月"
        Me.OptionCheckBox.UseVisualStyleBackColor = True
        '
        'SecondPanel
        '
        Me.SecondPanel.Controls.Add(Me.ThirdRadioButton)
        Me.SecondPanel.Controls.Add(Me.FourthRadioButton)
        Me.SecondPanel.Location = New System.Drawing.Point(18, 138)
        Me.SecondPanel.Name = "Panel2"
        Me.SecondPanel.Size = New System.Drawing.Size(138, 27)
        Me.SecondPanel.TabIndex = 62
        '
        'ThirdRadioButton
        '
        Me.ThirdRadioButton.AutoSize = True
        Me.ThirdRadioButton.Checked = True
        Me.ThirdRadioButton.Location = New System.Drawing.Point(6, 4)
        Me.ThirdRadioButton.Name = "rdbYangli"
        Me.ThirdRadioButton.Size = New System.Drawing.Size(47, 16)
        Me.ThirdRadioButton.TabIndex = 28
        Me.ThirdRadioButton.TabStop = True
        Me.ThirdRadioButton.Text = "阳历"
        Me.ThirdRadioButton.UseVisualStyleBackColor = True
        '
        'FourthRadioButton
        '
        Me.FourthRadioButton.AutoSize = True
        Me.FourthRadioButton.Location = New System.Drawing.Point(75, 4)
        Me.FourthRadioButton.Name = "rdbYinli"
        Me.FourthRadioButton.Size = New System.Drawing.Size(47, 16)
        Me.FourthRadioButton.TabIndex = 29
        Me.FourthRadioButton.Text = "阴历"
        Me.FourthRadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox0
        '
        Me.GroupBox0.Controls.Add(Me.TextBox0)
        Me.GroupBox0.Controls.Add(Me.Label0)
        Me.GroupBox0.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.GroupBox0.Location = New System.Drawing.Point(20, 247)
        Me.GroupBox0.Name = "GroupBox1"
        Me.GroupBox0.Size = New System.Drawing.Size(132, 49)
        Me.GroupBox0.TabIndex = 59
        Me.GroupBox0.TabStop = False
        Me.GroupBox0.Text = "串宫压运"
        '
        'TextBox0
        '
        Me.TextBox0.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.TextBox0.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TextBox0.Location = New System.Drawing.Point(62, 20)
        Me.TextBox0.Name = "TextBoxLiun"
        Me.TextBox0.Size = New System.Drawing.Size(59, 23)
        Me.TextBox0.TabIndex = 1
        Me.TextBox0.Text = "2006"
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.Label0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label0.Location = New System.Drawing.Point(5, 22)
        Me.Label0.Name = "Label9"
        Me.Label0.Size = New System.Drawing.Size(56, 17)
        Me.Label0.TabIndex = 0
        Me.Label0.Text = "输入流年"
        '
        'Button0
        '
        Me.Button0.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.Button0.Location = New System.Drawing.Point(7, 374)
        Me.Button0.Name = "Button1"
        Me.Button0.Size = New System.Drawing.Size(160, 28)
        Me.Button0.TabIndex = 58
        Me.Button0.Text = "八字五行十神图解"
        Me.Button0.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox0)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 296)
        Me.GroupBox1.Name = "GroupBoxChshd"
        Me.GroupBox1.Size = New System.Drawing.Size(153, 76)
        Me.GroupBox1.TabIndex = 57
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "出生地"
        '
        'ComboBox0
        '
        Me.ComboBox0.FormattingEnabled = True
        Me.ComboBox0.Location = New System.Drawing.Point(5, 48)
        Me.ComboBox0.Name = "ComboBoxCou"
        Me.ComboBox0.Size = New System.Drawing.Size(140, 25)
        Me.ComboBox0.TabIndex = 1
        Me.ComboBox0.Text = "未知知地东乌地东乌珠穆沁旗"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(5, 21)
        Me.ComboBox1.Name = "ComboBoxPro"
        Me.ComboBox1.Size = New System.Drawing.Size(140, 25)
        Me.ComboBox1.TabIndex = 0
        Me.ComboBox1.Text = "未知地"
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ComboBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox2.Location = New System.Drawing.Point(70, 83)
        Me.ComboBox2.MaxDropDownItems = 24
        Me.ComboBox2.Name = "Combo4"
        Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox2.Size = New System.Drawing.Size(76, 25)
        Me.ComboBox2.TabIndex = 40
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox3.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ComboBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox3.Location = New System.Drawing.Point(70, 109)
        Me.ComboBox3.MaxDropDownItems = 30
        Me.ComboBox3.Name = "Combo5"
        Me.ComboBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox3.Size = New System.Drawing.Size(76, 25)
        Me.ComboBox3.TabIndex = 41
        '
        'ComboBox4
        '
        Me.ComboBox4.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox4.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ComboBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox4.Location = New System.Drawing.Point(70, 57)
        Me.ComboBox4.MaxDropDownItems = 31
        Me.ComboBox4.Name = "Combo3"
        Me.ComboBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox4.Size = New System.Drawing.Size(76, 25)
        Me.ComboBox4.TabIndex = 39
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Blue
        Me.TextBox1.Location = New System.Drawing.Point(42, 468)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "txtBaZi"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(86, 47)
        Me.TextBox1.TabIndex = 56
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboBox5
        '
        Me.ComboBox5.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox5.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ComboBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox5.Location = New System.Drawing.Point(70, 30)
        Me.ComboBox5.MaxDropDownItems = 12
        Me.ComboBox5.Name = "Combo2"
        Me.ComboBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox5.Size = New System.Drawing.Size(76, 25)
        Me.ComboBox5.TabIndex = 38
        '
        'ComboBox6
        '
        Me.ComboBox6.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox6.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ComboBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox6.Location = New System.Drawing.Point(70, 4)
        Me.ComboBox6.MaxDropDownItems = 30
        Me.ComboBox6.Name = "Combo1"
        Me.ComboBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox6.Size = New System.Drawing.Size(76, 25)
        Me.ComboBox6.TabIndex = 37
        '
        'PrimaryButton
        '
        Me.PrimaryButton.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrimaryButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.PrimaryButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryButton.Location = New System.Drawing.Point(89, 433)
        Me.PrimaryButton.Name = "cmdExit"
        Me.PrimaryButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryButton.Size = New System.Drawing.Size(78, 28)
        Me.PrimaryButton.TabIndex = 55
        Me.PrimaryButton.Text = "退  出"
        Me.PrimaryButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PrimaryButton.UseVisualStyleBackColor = False
        '
        'FirstLabel
        '
        Me.FirstLabel.AutoSize = True
        Me.FirstLabel.BackColor = System.Drawing.SystemColors.Control
        Me.FirstLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.FirstLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstLabel.Location = New System.Drawing.Point(21, 6)
        Me.FirstLabel.Name = "Label1"
        Me.FirstLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstLabel.Size = New System.Drawing.Size(20, 17)
        Me.FirstLabel.TabIndex = 31
        Me.FirstLabel.Text = "年"
        '
        'SecondLabel
        '
        Me.SecondLabel.AutoSize = True
        Me.SecondLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SecondLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.SecondLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondLabel.Location = New System.Drawing.Point(21, 33)
        Me.SecondLabel.Name = "Label2"
        Me.SecondLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondLabel.Size = New System.Drawing.Size(20, 17)
        Me.SecondLabel.TabIndex = 32
        Me.SecondLabel.Text = "月"
        '
        'ThirdLabel
        '
        Me.ThirdLabel.AutoSize = True
        Me.ThirdLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ThirdLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThirdLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ThirdLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdLabel.Location = New System.Drawing.Point(21, 60)
        Me.ThirdLabel.Name = "Label3"
        Me.ThirdLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdLabel.Size = New System.Drawing.Size(20, 17)
        Me.ThirdLabel.TabIndex = 33
        Me.ThirdLabel.Text = "日"
        '
        'FourthLabel
        '
        Me.FourthLabel.AutoSize = True
        Me.FourthLabel.BackColor = System.Drawing.SystemColors.Control
        Me.FourthLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FourthLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.FourthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FourthLabel.Location = New System.Drawing.Point(21, 86)
        Me.FourthLabel.Name = "Label4"
        Me.FourthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FourthLabel.Size = New System.Drawing.Size(20, 17)
        Me.FourthLabel.TabIndex = 34
        Me.FourthLabel.Text = "时"
        '
        'FifthLabel
        '
        Me.FifthLabel.AutoSize = True
        Me.FifthLabel.BackColor = System.Drawing.SystemColors.Control
        Me.FifthLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FifthLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.FifthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FifthLabel.Location = New System.Drawing.Point(21, 114)
        Me.FifthLabel.Name = "Label5"
        Me.FifthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FifthLabel.Size = New System.Drawing.Size(20, 17)
        Me.FifthLabel.TabIndex = 35
        Me.FifthLabel.Text = "分"
        '
        'SecondButton
        '
        Me.SecondButton.BackColor = System.Drawing.SystemColors.Control
        Me.SecondButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.SecondButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SecondButton.Location = New System.Drawing.Point(89, 403)
        Me.SecondButton.Name = "cmdShowNew"
        Me.SecondButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondButton.Size = New System.Drawing.Size(78, 28)
        Me.SecondButton.TabIndex = 52
        Me.SecondButton.Text = "打开新窗口"
        Me.SecondButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SecondButton.UseVisualStyleBackColor = False
        '
        'InputTextBox
        '
        Me.InputTextBox.AcceptsReturn = True
        Me.InputTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.InputTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputTextBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.InputTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputTextBox.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.InputTextBox.Location = New System.Drawing.Point(65, 217)
        Me.InputTextBox.MaxLength = 0
        Me.InputTextBox.Name = "txtName"
        Me.InputTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputTextBox.Size = New System.Drawing.Size(91, 23)
        Me.InputTextBox.TabIndex = 45
        '
        'ThirdButton
        '
        Me.ThirdButton.BackColor = System.Drawing.SystemColors.Control
        Me.ThirdButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThirdButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.ThirdButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdButton.Location = New System.Drawing.Point(7, 433)
        Me.ThirdButton.Name = "cmdPrint"
        Me.ThirdButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdButton.Size = New System.Drawing.Size(78, 28)
        Me.ThirdButton.TabIndex = 51
        Me.ThirdButton.Text = "打  印"
        Me.ThirdButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ThirdButton.UseVisualStyleBackColor = False
        '
        'SixthLabel
        '
        Me.SixthLabel.AutoSize = True
        Me.SixthLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SixthLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SixthLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.SixthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SixthLabel.Location = New System.Drawing.Point(24, 221)
        Me.SixthLabel.Name = "lblName"
        Me.SixthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SixthLabel.Size = New System.Drawing.Size(32, 17)
        Me.SixthLabel.TabIndex = 49
        Me.SixthLabel.Text = "姓名"
        '
        'FourthButton
        '
        Me.FourthButton.BackColor = System.Drawing.SystemColors.Control
        Me.FourthButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.FourthButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.FourthButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FourthButton.Location = New System.Drawing.Point(7, 403)
        Me.FourthButton.Name = "cmdOk"
        Me.FourthButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FourthButton.Size = New System.Drawing.Size(78, 28)
        Me.FourthButton.TabIndex = 50
        Me.FourthButton.Text = "执  行"
        Me.FourthButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.FourthButton.UseVisualStyleBackColor = False
        '
        'PrintControl
        '
        Me.PrintControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintControl.ContextMenuStrip = Me.ContextMenu0
        Me.PrintControl.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PrintControl.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.PrintControl.Location = New System.Drawing.Point(105, 27)
        Me.PrintControl.Name = "RtbPrintCtrl1"
        Me.PrintControl.Size = New System.Drawing.Size(706, 633)
        Me.PrintControl.TabIndex = 74
        Me.PrintControl.Text = ""
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.PrintControl)
        Me.Controls.Add(Me.Panel)
        Me.Controls.Add(Me.TreeView)
        Me.Controls.Add(Me.MainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ContextMenu0.ResumeLayout(False)
        Me.ContextMenu1.ResumeLayout(False)
        Me.Panel.ResumeLayout(False)
        Me.Panel.PerformLayout()
        Me.FirstPanel.ResumeLayout(False)
        Me.FirstPanel.PerformLayout()
        Me.SecondPanel.ResumeLayout(False)
        Me.SecondPanel.PerformLayout()
        Me.GroupBox0.ResumeLayout(False)
        Me.GroupBox0.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private _components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Separator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_LittleBuShi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Hittle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_MaoDun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_QuQiuBai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_QiaoDan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_ShiTaiLong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_MarryLian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_YiLiShaBai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_bazirumen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_yinyangwuxing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_wuxingshengke As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_wuxingzhixing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_tiangandizhi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_jiazinayin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_sizhupaifa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_painianzhu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_paiyuezhu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_pairizhu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_paishizhu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_sizhusanyuan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_tianyuan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_diyuan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_renyuan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_riganwangshuai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_yongshenxiji As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_minggtaiyuan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_minggong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_taiyuan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_paidayun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_LiushijiaziGZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Shiershenjx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_sizhushensha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_tianyiguiren As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_taijiguiren As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_tianyuede As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_sanqi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_wenchang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_kuigang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_guoyin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_xuetangciguan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_yima As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_huagai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_jiangxing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_jinyu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_jinshen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_tianyi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_lushen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_gonglu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_tianshe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_tianluodiwang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_yangren As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_wangshen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_jiesha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_zaisha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_goujiaosha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_guchenguaxiu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_yuanchen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_kongwang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_shierdabai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_xianchi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_guluansha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_yinyangchacuo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_sifei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_pima As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_hongluan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem08 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem09 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi9ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi13ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi14ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi17ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi18ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi19ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi21ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi22ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi23ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi24ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi25ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi26ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Sanshiyinguo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Xinming As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ershisixiao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Dizigui As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_TaishangGYP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_qitaziliao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_yucexingge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_jixiongshichen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_riganzhiyl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Taishugj As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Shichengsh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Lunshiergong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Shierxx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_SizhuLiushen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_LvmzhTanming As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_MinggLnLy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_ShishenTexing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_YuceMinggong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Bar21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_ShishenYF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Liushiri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Shishenzhuanlun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_gaimingfa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_minglizhengzong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_yucebahen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Shenqubafa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Liushenpian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_LiuNiangejue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_xianglunwuxing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_xingjiashiyao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuEntryTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryThree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryFour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryFive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntrySix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntrySeven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryEight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryNine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryTen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryEleven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryTwelve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryThirteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryFourteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryFifteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntrySixteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntrySeventeen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryEighteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryNineteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryTwenty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryTwentyOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryTwentyTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryTwentyThree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryTwentyFour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryTwentyFive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryTwentySix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryTwentySeven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryTwentyEight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryTwentyNine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryThirty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryThirtyOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEntryThirtyTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zipzhqpzh2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zipzhqpzh3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sanmth1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sanmth2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sanmth3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sanmth4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sanmth5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem102 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem112 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem122 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem132 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem142 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem152 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Bar7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_Bar8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_zhuce As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Bar5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Separator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem283 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents ContextMenu0 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem284 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem285 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem286 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem287 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem288 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem289 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem290 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem291 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem293 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem294 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem295 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem296 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeView As System.Windows.Forms.TreeView
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents FirstPanel As System.Windows.Forms.Panel
    Friend WithEvents FirstRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SecondRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents OptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SecondPanel As System.Windows.Forms.Panel
    Friend WithEvents ThirdRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents FourthRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox0 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox0 As System.Windows.Forms.TextBox
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents Button0 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox0 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents PrimaryButton As System.Windows.Forms.Button
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents SecondButton As System.Windows.Forms.Button
    Friend WithEvents InputTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThirdButton As System.Windows.Forms.Button
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents FourthButton As System.Windows.Forms.Button
    Friend WithEvents PrintControl As RTBPrintCtrl.RTBPrintCtrl.RTBPrintCtrl
End Class
