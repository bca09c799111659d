' Holds the instance state and the designer-managed lifetime code for the application's main
' window. The state includes large page-indexed string tables, cached text values, a browser
' process object, the current process name and two Chinese notice strings shown to the user.
' Construction sets every field initializer and then builds the form's controls. Disposal releases
' the component container before the base form tears down its window. The long run of menu and
' separator fields holds the form's menu entries, and each entry stays Nothing until the form's
' designer initialization assigns it.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Image
Imports System.Drawing.Bitmap
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.CallType
Imports RTBPrintCtrl

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string methods can be called on it right
    ''' away; the other String fields below start as Nothing.
    ''' </summary>
    Private _cachedInput As String = ""
    ''' <summary>
    ''' VB array bounds are inclusive upper limits, so this table has 201 × 2001 = 402,201 slots,
    ''' read as a page index and a line index within that page. Every slot starts as Nothing and is
    ''' allocated each time the form is constructed.
    ''' </summary>
    Private _pageTexts(200, 2000) As String
    ''' <summary>
    ''' Works like the table above with a third index of 0 to 2, giving 201 × 2001 × 3 = 1,206,603
    ''' string references. On a 64-bit process that is roughly 9.6 MB of references per form
    ''' instance, allocated before any text is stored.
    ''' </summary>
    Private _pageBuffer(200, 2000, 2) As String
    ''' <summary>
    ''' Holds one count per page index, 0 through 200. This matches the first dimension of the two
    ''' page tables above.
    ''' </summary>
    Private _pageLengths(200) As Integer
    Private _isActive As Boolean
    Private _counter As Integer
    Private _cachedPillarText As String
    Private _cachedHintText As String
    Private _cachedResultText As String
    ''' <summary>
    ''' Short fields hold values only from -32768 to 32767. Assigning a larger Integer to them
    ''' raises an overflow exception at run time.
    ''' </summary>
    Private _inputError As Short
    Private _configShort1 As Short
    Private _configShort2 As Short
    Private _lineCount As Integer
    Private _headerText As String
    Private _footerText As String
    ''' <summary>
    ''' Created unstarted when the form is constructed. It is Public so code outside this class can
    ''' set its start information and launch it through this same instance.
    ''' </summary>
    Public BrowserProcess As New Process()
    ''' <summary>
    ''' Evaluated once, while the form is being constructed, from the process running this form. It
    ''' is the executable name without path or extension, so it stays fixed for the life of the
    ''' form.
    ''' </summary>
    Private _processName As String = Process.GetCurrentProcess().ProcessName
    ''' <summary>
    ''' Starts at zero for each new form. Nothing in the initializers here changes it.
    ''' </summary>
    Private _matchingProcessCount As Integer = 0
    Private _isPrinting As Boolean
    Private _documentTitle As String
    ''' <summary>
    ''' Chinese notice, built by concatenation, telling the user the software is not registered and
    ''' pointing to the Help menu's help-topic and registration items, followed by contact details.
    ''' ChrW(8220) and ChrW(8221) are the Unicode left and right curly double quotes around the menu
    ''' names. Three trailing line breaks leave blank space after the contact lines when it is shown
    ''' or joined with other text.
    ''' </summary>
    Private _unregisteredMessage As String = "您还没有注册本软件。" & vbCrLf & vbCrLf & _
        "用鼠标点击" & ChrW(8220) & "帮助" & ChrW(8221) & "菜单里的" & ChrW(8220) & "帮助主题" & ChrW(8221) & "查看如何注册。" & vbCrLf & _
        "点击" & ChrW(8220) & "帮助" & ChrW(8221) & "菜单里的" & ChrW(8220) & "注册" & ChrW(8221) & "获取机器码和注册本软件。" & vbCrLf & vbCrLf & _
        "联系人：李明" & vbCrLf & _
        "电话：13800000000" & vbCrLf & _
        "手机：13800000000" & vbCrLf & _
        "网址：http://www.vendor.example" & vbCrLf & _
        "邮箱：support@vendor.example" & vbCrLf & _
        "QQ号：10000000" & vbCrLf & vbCrLf & vbCrLf
    ''' <summary>
    ''' Chinese notice that an upgraded version exists, with the same style of contact lines. Unlike
    ''' the notice above, it begins with a line break and ends without one, so any text appended to
    ''' it continues on its last line.
    ''' </summary>
    Private _upgradeMessage As String = vbCrLf & "尊敬的用户：" & vbCrLf & vbCrLf & _
        "本程序已有升级版，请通过以下方式与李明联系获取升级文件。" & vbCrLf & vbCrLf & _
        "1、邮箱：support@vendor.example" & vbCrLf & _
        "2、QQ号：10000000" & vbCrLf & _
        "联系人：李 明" & vbCrLf & _
        "电话：13800000000" & vbCrLf & _
        "手机：13800000000" & vbCrLf & _
        "网址：http://www.vendor.example"


#Region " Windows 窗体设计器生成的代码 "

    '窗体重载 dispose 以清理组件列表。
    Sub New()
        ' In VB, the instance field initializers above run right after this base call and before
        ' InitializeComponent. That order means the page tables, notices, process object and
        ' process name already exist when the controls are built.
        MyBase.New()

        'Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' The attribute makes the debugger step over this method, as it does for other
    ''' designer-maintained code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form releases its window and handles even if
        ' disposing the component container throws.
        Try
            ' Managed components are released only on an explicit Dispose call. When the finalizer
            ' path passes False, they are left alone, because they may already have been
            ' finalized.
            If disposing Then
                If Not (_components Is Nothing) Then
                    _components.Dispose()
                End If
            End If
        Finally
            ' Must run last, after the form's own components are released. Base disposal destroys
            ' the window handle that those components may still depend on.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'winform设计器必需。

    '注: winform设计器需要以下过程
    '可以使用winform设计器修改它。 
    '请不要使用代码编辑器修改它。
    Private _hintToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Separator and menu item fields are filled in by the form's designer initialization. They are
    ''' Nothing before InitializeComponent runs, so any code that reads them earlier in construction
    ''' would get a null reference.
    ''' </summary>
    Private _separator4 As System.Windows.Forms.ToolStripSeparator
    Private _menuItem60 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem61 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem62 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem63 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem64 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem65 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem66 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem67 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem68 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem69 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem70 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem71 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem72 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem73 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem74 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem75 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem76 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem77 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem78 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem79 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem80 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem81 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem82 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem83 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem84 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem85 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem86 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem87 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem88 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem89 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem90 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem91 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem92 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem93 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem94 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem95 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem96 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem97 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem98 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem99 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem100 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem101 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem103 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem104 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem105 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem106 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem107 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem108 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem109 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem110 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem111 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem113 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem114 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem115 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem116 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem117 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem118 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem119 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem120 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem121 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem123 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem124 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem125 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem126 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem127 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem128 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem129 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem130 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem131 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem133 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem134 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem135 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem136 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem137 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem138 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem139 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem140 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem141 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem143 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem144 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem145 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem146 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem147 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem148 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem149 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem150 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem151 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem153 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem154 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem155 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem156 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The item numbers jump after this separator. They are identifiers only, and code should refer
    ''' to each entry by its field rather than by any position the number seems to suggest.
    ''' </summary>
    Private _separator6 As System.Windows.Forms.ToolStripSeparator
    Private _menuItem189 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem190 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem191 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem193 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem194 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem195 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem196 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem197 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem198 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem199 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem200 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem201 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem203 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem204 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem205 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem206 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem207 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem208 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem209 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem210 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem211 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem213 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem214 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem215 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem216 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem217 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem218 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Like every menu field here, this one is Private, so only code in frmMain's partial class
    ''' parts can read it or handle its events.
    ''' </summary>
    Private _menuItem253 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem254 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem255 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem256 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem257 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem258 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem259 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem260 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem261 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem263 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem264 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem265 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem266 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem267 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem268 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem269 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem270 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem271 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem273 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This separator sits between menu item fields in declaration order. Its visible position
    ''' comes from how the designer initialization adds items to their parent, not from the order of
    ''' these declarations.
    ''' </summary>
    Private _separator7 As System.Windows.Forms.ToolStripSeparator
    Private _menuItem274 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem275 As System.Windows.Forms.ToolStripMenuItem
    Private _separator8 As System.Windows.Forms.ToolStripSeparator
    Private _menuItem276 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem277 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem278 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem279 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem280 As System.Windows.Forms.ToolStripMenuItem
    Private _menuItem281 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Last field of the designer region. Adding or removing menu entries here also requires
    ''' matching changes in the designer initialization, or the field stays Nothing and is never
    ''' shown.
    ''' </summary>
    Private _separator9 As System.Windows.Forms.ToolStripSeparator

#End Region
End Class
