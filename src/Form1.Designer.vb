<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1我的软件 = New System.Windows.Forms.TabPage()
        Me.Label1我的软件提示 = New System.Windows.Forms.Label()
        Me.ListView1我的软件 = New lorbenor.ListViewNF()
        Me.ContextMenuStrip1我的软件 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.打开选中ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator()
        Me.小图标排列ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.大图标排列ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripSeparator()
        Me.打开ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.移到最前ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.移到最后ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripSeparator()
        Me.删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripSeparator()
        Me.添加程序ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.添加目录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImageList2我的软件大 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2我的软件小 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPage2我的网址 = New System.Windows.Forms.TabPage()
        Me.WebBrowser1我的网址 = New System.Windows.Forms.WebBrowser()
        Me.ContextMenuStrip1我的网址 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.小图标显示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.大图标显示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.添加网址ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage3桌面便签 = New System.Windows.Forms.TabPage()
        Me.DataGridView1桌面便签 = New System.Windows.Forms.DataGridView()
        Me.便签id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.便签内容 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.便签背景 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.便签字体 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1我的便签 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.添加新便签ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.删除便签ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.编辑便签ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.显示本便签ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPage1备忘录 = New System.Windows.Forms.TabPage()
        Me.RichTextBox1备忘录 = New System.Windows.Forms.RichTextBox()
        Me.WebBrowser1点击广告 = New System.Windows.Forms.WebBrowser()
        Me.Panel3工具箱 = New System.Windows.Forms.Panel()
        Me.PictureBox1淘宝 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1京东 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1当当购物 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1卓越网购物 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1天猫 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1支付宝 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2财付通 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1百度一下 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1打开谷歌 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1查询快递 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1我的电脑 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1计算器 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2IE浏览器 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2cmd = New System.Windows.Forms.PictureBox()
        Me.PictureBox1玩转颜色 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1汉字转拼音 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1html转js = New System.Windows.Forms.PictureBox()
        Me.PictureBox1截取屏幕到剪贴板 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2我的软件加密 = New System.Windows.Forms.PictureBox()
        Me.PictureBox我的网址加密 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1换皮肤 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1设置 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1底部显示日期时间 = New System.Windows.Forms.Label()
        Me.Label版本 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel3隐藏控件 = New System.Windows.Forms.Panel()
        Me.ListBox1我的软件排序 = New System.Windows.Forms.ListBox()
        Me.ListBox1我的网址排序 = New System.Windows.Forms.ListBox()
        Me.ListBox1我的网址不重复 = New System.Windows.Forms.ListBox()
        Me.DataGridView1便签提醒 = New System.Windows.Forms.DataGridView()
        Me.便签提醒id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.便签提醒时间 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WebBrowser1天气 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser2tj = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser广告1 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowsere爱广爱告 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowsere爱广爱告反馈 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser1打开网站 = New System.Windows.Forms.WebBrowser()
        Me.Timer1隐藏窗口 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1便签提醒 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer自动点击 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1刷新网站 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1版本检测 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1窗口获得焦点 = New System.Windows.Forms.Timer(Me.components)
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1托盘右键 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.返回程序ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.退出程序ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(340, 400)
        '
        'TabControl1
        '
        Me.TabControl1.AllowDrop = True
        Me.TabControl1.Controls.Add(Me.TabPage1我的软件)
        Me.TabControl1.Controls.Add(Me.TabPage2我的网址)
        Me.TabControl1.Controls.Add(Me.TabPage3桌面便签)
        Me.TabControl1.Controls.Add(Me.TabPage1备忘录)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabPage1我的软件
        '
        Me.TabPage1我的软件.Controls.Add(Me.Label1我的软件提示)
        Me.TabPage1我的软件.Controls.Add(Me.ListView1我的软件)
        Me.TabPage1我的软件.Text = "我的软件"
        '
        'Label1我的软件提示
        '
        Me.Label1我的软件提示.AutoSize = True
        Me.Label1我的软件提示.Location = New System.Drawing.Point(60, 150)
        Me.Label1我的软件提示.Text = "请把程序或快捷方式拖到这里"
        '
        'ListView1我的软件
        '
        Me.ListView1我的软件.AllowDrop = True
        Me.ListView1我的软件.ContextMenuStrip = Me.ContextMenuStrip1我的软件
        Me.ListView1我的软件.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1我的软件.LargeImageList = Me.ImageList2我的软件大
        Me.ListView1我的软件.SmallImageList = Me.ImageList2我的软件小
        '
        'ContextMenuStrip1我的软件
        '
        Me.ContextMenuStrip1我的软件.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打开选中ToolStripMenuItem, Me.ToolStripMenuItem25, Me.小图标排列ToolStripMenuItem, Me.大图标排列ToolStripMenuItem, Me.ToolStripMenuItem33, Me.打开ToolStripMenuItem, Me.移到最前ToolStripMenuItem, Me.移到最后ToolStripMenuItem, Me.ToolStripMenuItem34, Me.删除ToolStripMenuItem, Me.ToolStripMenuItem35, Me.添加程序ToolStripMenuItem, Me.添加目录ToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.打开选中ToolStripMenuItem.Text = "打开选中"
        Me.小图标排列ToolStripMenuItem.Text = "小图标排列"
        Me.大图标排列ToolStripMenuItem.Text = "大图标排列"
        Me.打开ToolStripMenuItem.Text = "打开所在目录"
        Me.移到最前ToolStripMenuItem.Text = "移到最前"
        Me.移到最后ToolStripMenuItem.Text = "移到最后"
        Me.删除ToolStripMenuItem.Text = "删除"
        Me.添加程序ToolStripMenuItem.Text = "添加程序"
        Me.添加目录ToolStripMenuItem.Text = "添加目录"
        '
        'TabPage2我的网址
        '
        Me.TabPage2我的网址.ContextMenuStrip = Me.ContextMenuStrip1我的网址
        Me.TabPage2我的网址.Controls.Add(Me.WebBrowser1我的网址)
        Me.TabPage2我的网址.Padding = New System.Windows.Forms.Padding(0, 0, 0, 12)
        Me.TabPage2我的网址.Text = "我的网址"
        '
        'WebBrowser1我的网址
        '
        Me.WebBrowser1我的网址.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1我的网址.IsWebBrowserContextMenuEnabled = False
        '
        'ContextMenuStrip1我的网址
        '
        Me.ContextMenuStrip1我的网址.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.小图标显示ToolStripMenuItem, Me.ToolStripMenuItem2, Me.大图标显示ToolStripMenuItem, Me.ToolStripMenuItem6, Me.添加网址ToolStripMenuItem})
        Me.小图标显示ToolStripMenuItem.Text = "小图标显示"
        Me.大图标显示ToolStripMenuItem.Text = "大图标显示"
        Me.添加网址ToolStripMenuItem.Text = "添加网址"
        '
        'TabPage3桌面便签
        '
        Me.TabPage3桌面便签.Controls.Add(Me.DataGridView1桌面便签)
        Me.TabPage3桌面便签.Text = "桌面便签"
        '
        'DataGridView1桌面便签
        '
        Me.DataGridView1桌面便签.AllowUserToAddRows = False
        Me.DataGridView1桌面便签.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.便签id, Me.便签内容, Me.便签背景, Me.便签字体})
        Me.DataGridView1桌面便签.ContextMenuStrip = Me.ContextMenuStrip1我的便签
        Me.DataGridView1桌面便签.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1桌面便签.ReadOnly = True
        Me.DataGridView1桌面便签.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.便签id.HeaderText = "便签id"
        Me.便签id.Name = "便签id"
        Me.便签id.Visible = False
        Me.便签内容.HeaderText = "便签内容"
        Me.便签内容.Name = "便签内容"
        Me.便签内容.Width = 240
        Me.便签背景.HeaderText = "背景"
        Me.便签背景.Name = "便签背景"
        Me.便签字体.HeaderText = "字体"
        Me.便签字体.Name = "便签字体"
        '
        'ContextMenuStrip1我的便签
        '
        Me.ContextMenuStrip1我的便签.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.添加新便签ToolStripMenuItem, Me.ToolStripMenuItem3, Me.删除便签ToolStripMenuItem, Me.编辑便签ToolStripMenuItem, Me.ToolStripMenuItem4, Me.显示本便签ToolStripMenuItem, Me.ToolStripMenuItem5})
        Me.添加新便签ToolStripMenuItem.Text = "添加新便签"
        Me.删除便签ToolStripMenuItem.Text = "删除便签"
        Me.编辑便签ToolStripMenuItem.Text = "编辑便签"
        Me.显示本便签ToolStripMenuItem.Text = "显示本便签"
        '
        'TabPage1备忘录
        '
        Me.TabPage1备忘录.Controls.Add(Me.RichTextBox1备忘录)
        Me.TabPage1备忘录.Text = "备忘录"
        Me.RichTextBox1备忘录.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'WebBrowser1点击广告
        '
        Me.WebBrowser1点击广告.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1点击广告.Location = New System.Drawing.Point(0, 400)
        Me.WebBrowser1点击广告.Size = New System.Drawing.Size(340, 60)
        '
        'Panel3工具箱
        '
        Me.Panel3工具箱.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3工具箱.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1淘宝, Me.PictureBox1京东, Me.PictureBox1当当购物, Me.PictureBox1卓越网购物, Me.PictureBox1天猫, Me.PictureBox1支付宝, Me.PictureBox2财付通, Me.PictureBox1百度一下, Me.PictureBox1打开谷歌, Me.PictureBox1查询快递, Me.PictureBox1我的电脑, Me.PictureBox1计算器, Me.PictureBox2IE浏览器, Me.PictureBox2cmd, Me.PictureBox1玩转颜色, Me.PictureBox1汉字转拼音, Me.PictureBox1html转js, Me.PictureBox1截取屏幕到剪贴板, Me.PictureBox1, Me.PictureBox2我的软件加密, Me.PictureBox我的网址加密, Me.PictureBox1换皮肤, Me.PictureBox1设置})
        Me.Panel3工具箱.Location = New System.Drawing.Point(0, 460)
        Me.Panel3工具箱.Size = New System.Drawing.Size(340, 66)
        '
        'PictureBox1淘宝
        '
        Me.PictureBox1淘宝.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1淘宝.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox1淘宝.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1淘宝.Tag = "http://www.taobao.com"
        Me.ToolTip1.SetToolTip(Me.PictureBox1淘宝, "淘宝")
        '
        'PictureBox1京东
        '
        Me.PictureBox1京东.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1京东.Location = New System.Drawing.Point(33, 6)
        Me.PictureBox1京东.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1京东.Tag = "http://www.jd.com"
        Me.ToolTip1.SetToolTip(Me.PictureBox1京东, "京东")
        '
        'PictureBox1当当购物
        '
        Me.PictureBox1当当购物.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1当当购物.Location = New System.Drawing.Point(60, 6)
        Me.PictureBox1当当购物.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1当当购物.Tag = "http://www.dangdang.com"
        Me.ToolTip1.SetToolTip(Me.PictureBox1当当购物, "当当购物")
        '
        'PictureBox1卓越网购物
        '
        Me.PictureBox1卓越网购物.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1卓越网购物.Location = New System.Drawing.Point(87, 6)
        Me.PictureBox1卓越网购物.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1卓越网购物.Tag = "http://www.amazon.cn"
        Me.ToolTip1.SetToolTip(Me.PictureBox1卓越网购物, "卓越网购物")
        '
        'PictureBox1天猫
        '
        Me.PictureBox1天猫.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1天猫.Location = New System.Drawing.Point(114, 6)
        Me.PictureBox1天猫.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1天猫.Tag = "http://www.tmall.com"
        Me.ToolTip1.SetToolTip(Me.PictureBox1天猫, "天猫")
        '
        'PictureBox1支付宝
        '
        Me.PictureBox1支付宝.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1支付宝.Location = New System.Drawing.Point(141, 6)
        Me.PictureBox1支付宝.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1支付宝.Tag = "https://www.alipay.com"
        Me.ToolTip1.SetToolTip(Me.PictureBox1支付宝, "支付宝")
        '
        'PictureBox2财付通
        '
        Me.PictureBox2财付通.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2财付通.Location = New System.Drawing.Point(168, 6)
        Me.PictureBox2财付通.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2财付通.Tag = "https://www.tenpay.com"
        Me.ToolTip1.SetToolTip(Me.PictureBox2财付通, "财付通")
        '
        'PictureBox1百度一下
        '
        Me.PictureBox1百度一下.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1百度一下.Location = New System.Drawing.Point(195, 6)
        Me.PictureBox1百度一下.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1百度一下.Tag = "http://www.baidu.com"
        Me.ToolTip1.SetToolTip(Me.PictureBox1百度一下, "百度一下")
        '
        'PictureBox1打开谷歌
        '
        Me.PictureBox1打开谷歌.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1打开谷歌.Location = New System.Drawing.Point(222, 6)
        Me.PictureBox1打开谷歌.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1打开谷歌.Tag = "http://www.google.com"
        Me.ToolTip1.SetToolTip(Me.PictureBox1打开谷歌, "打开谷歌")
        '
        'PictureBox1查询快递
        '
        Me.PictureBox1查询快递.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1查询快递.Location = New System.Drawing.Point(249, 6)
        Me.PictureBox1查询快递.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1查询快递.Tag = "http://www.kuaidi100.com"
        Me.ToolTip1.SetToolTip(Me.PictureBox1查询快递, "查询快递")
        '
        'PictureBox1我的电脑
        '
        Me.PictureBox1我的电脑.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1我的电脑.Location = New System.Drawing.Point(276, 6)
        Me.PictureBox1我的电脑.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1我的电脑.Tag = "explorer.exe"
        Me.ToolTip1.SetToolTip(Me.PictureBox1我的电脑, "我的电脑")
        '
        'PictureBox1计算器
        '
        Me.PictureBox1计算器.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1计算器.Location = New System.Drawing.Point(303, 6)
        Me.PictureBox1计算器.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1计算器.Tag = "calc.exe"
        Me.ToolTip1.SetToolTip(Me.PictureBox1计算器, "计算器")
        '
        'PictureBox2IE浏览器
        '
        Me.PictureBox2IE浏览器.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2IE浏览器.Location = New System.Drawing.Point(6, 36)
        Me.PictureBox2IE浏览器.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2IE浏览器.Tag = "iexplore.exe"
        Me.ToolTip1.SetToolTip(Me.PictureBox2IE浏览器, "IE浏览器")
        '
        'PictureBox2cmd
        '
        Me.PictureBox2cmd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2cmd.Location = New System.Drawing.Point(33, 36)
        Me.PictureBox2cmd.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2cmd.Tag = "cmd.exe"
        Me.ToolTip1.SetToolTip(Me.PictureBox2cmd, "命令提示符")
        '
        'PictureBox1玩转颜色
        '
        Me.PictureBox1玩转颜色.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1玩转颜色.Location = New System.Drawing.Point(60, 36)
        Me.PictureBox1玩转颜色.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox1玩转颜色, "玩转颜色")
        '
        'PictureBox1汉字转拼音
        '
        Me.PictureBox1汉字转拼音.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1汉字转拼音.Location = New System.Drawing.Point(87, 36)
        Me.PictureBox1汉字转拼音.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox1汉字转拼音, "汉字转拼音")
        '
        'PictureBox1html转js
        '
        Me.PictureBox1html转js.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1html转js.Location = New System.Drawing.Point(114, 36)
        Me.PictureBox1html转js.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox1html转js, "html转js")
        '
        'PictureBox1截取屏幕到剪贴板
        '
        Me.PictureBox1截取屏幕到剪贴板.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1截取屏幕到剪贴板.Location = New System.Drawing.Point(141, 36)
        Me.PictureBox1截取屏幕到剪贴板.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox1截取屏幕到剪贴板, "截取屏幕到剪贴板")
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(168, 36)
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "隐藏到托盘")
        '
        'PictureBox2我的软件加密
        '
        Me.PictureBox2我的软件加密.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2我的软件加密.Location = New System.Drawing.Point(195, 36)
        Me.PictureBox2我的软件加密.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox2我的软件加密, "锁定我的软件")
        '
        'PictureBox我的网址加密
        '
        Me.PictureBox我的网址加密.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox我的网址加密.Location = New System.Drawing.Point(222, 36)
        Me.PictureBox我的网址加密.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox我的网址加密, "锁定我的网址")
        '
        'PictureBox1换皮肤
        '
        Me.PictureBox1换皮肤.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1换皮肤.Location = New System.Drawing.Point(249, 36)
        Me.PictureBox1换皮肤.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox1换皮肤, "换皮肤")
        '
        'PictureBox1设置
        '
        Me.PictureBox1设置.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1设置.Location = New System.Drawing.Point(276, 36)
        Me.PictureBox1设置.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox1设置, "设置")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1底部显示日期时间)
        Me.Panel2.Controls.Add(Me.Label版本)
        Me.Panel2.Controls.Add(Me.StatusStrip1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(340, 50)
        Me.Label1底部显示日期时间.AutoSize = True
        Me.Label1底部显示日期时间.Location = New System.Drawing.Point(4, 6)
        Me.Label版本.AutoSize = True
        Me.Label版本.Location = New System.Drawing.Point(200, 6)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.ToolStripStatusLabel1.Text = "检测新版本"
        Me.ToolStripStatusLabel2.Text = ""
        '
        'Panel3隐藏控件
        '
        Me.Panel3隐藏控件.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListBox1我的软件排序, Me.ListBox1我的网址排序, Me.ListBox1我的网址不重复, Me.DataGridView1便签提醒, Me.WebBrowser1天气, Me.WebBrowser2tj, Me.WebBrowser广告1, Me.WebBrowsere爱广爱告, Me.WebBrowsere爱广爱告反馈, Me.WebBrowser1打开网站})
        Me.Panel3隐藏控件.Size = New System.Drawing.Size(10, 10)
        Me.Panel3隐藏控件.Visible = False
        '
        'DataGridView1便签提醒
        '
        Me.DataGridView1便签提醒.AllowUserToAddRows = False
        Me.DataGridView1便签提醒.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.便签提醒id, Me.便签提醒时间})
        Me.便签提醒id.HeaderText = "便签提醒id"
        Me.便签提醒id.Name = "便签提醒id"
        Me.便签提醒时间.HeaderText = "便签提醒时间"
        Me.便签提醒时间.Name = "便签提醒时间"
        '
        'Timer1刷新网站
        '
        Me.Timer1刷新网站.Enabled = True
        Me.Timer1刷新网站.Interval = 600000
        '
        'Timer自动点击
        '
        Me.Timer自动点击.Enabled = True
        Me.Timer自动点击.Interval = 1000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1托盘右键
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "lorbenor"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1托盘右键
        '
        Me.ContextMenuStrip1托盘右键.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.返回程序ToolStripMenuItem, Me.ToolStripMenuItem7, Me.退出程序ToolStripMenuItem})
        Me.返回程序ToolStripMenuItem.Text = "返回程序"
        Me.退出程序ToolStripMenuItem.Text = "退出程序"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 576)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.WebBrowser1点击广告)
        Me.Controls.Add(Me.Panel3工具箱)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3隐藏控件)
        Me.Text = "lorbenor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1隐藏窗口 As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1我的软件 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2我的网址 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3桌面便签 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents WebBrowser1我的网址 As System.Windows.Forms.WebBrowser
    Friend WithEvents DataGridView1桌面便签 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1底部显示日期时间 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1设置 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1换皮肤 As System.Windows.Forms.PictureBox
    Friend WithEvents ListView1我的软件 As ListViewNF
    Friend WithEvents ImageList2我的软件小 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2我的软件大 As System.Windows.Forms.ImageList
    Friend WithEvents ListBox1我的软件排序 As System.Windows.Forms.ListBox
    Friend WithEvents ContextMenuStrip1我的软件 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 打开选中ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 小图标排列ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 大图标排列ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 打开ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移到最前ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移到最后ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 添加程序ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 添加目录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents WebBrowser1天气 As System.Windows.Forms.WebBrowser
    Friend WithEvents Label1我的软件提示 As System.Windows.Forms.Label
    Friend WithEvents ListBox1我的网址排序 As System.Windows.Forms.ListBox
    Friend WithEvents ContextMenuStrip1我的网址 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 小图标显示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 大图标显示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1我的便签 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 添加新便签ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 删除便签ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 编辑便签ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox1截取屏幕到剪贴板 As System.Windows.Forms.PictureBox
    Friend WithEvents 显示本便签ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabPage1备忘录 As System.Windows.Forms.TabPage
    Friend WithEvents RichTextBox1备忘录 As System.Windows.Forms.RichTextBox
    Friend WithEvents DataGridView1便签提醒 As System.Windows.Forms.DataGridView
    Friend WithEvents 便签提醒id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 便签提醒时间 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Timer1便签提醒 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1玩转颜色 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1汉字转拼音 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1html转js As System.Windows.Forms.PictureBox
    Friend WithEvents WebBrowser1点击广告 As System.Windows.Forms.WebBrowser
    Friend WithEvents Panel3工具箱 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1我的电脑 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2IE浏览器 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1计算器 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1查询快递 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1百度一下 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1打开谷歌 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1淘宝 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1京东 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1当当购物 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1卓越网购物 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1天猫 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1支付宝 As System.Windows.Forms.PictureBox
    Friend WithEvents SkinEngine1 As Sunisoft.IrisSkin.SkinEngine
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents WebBrowser2tj As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer自动点击 As System.Windows.Forms.Timer
    Friend WithEvents Label版本 As System.Windows.Forms.Label
    Friend WithEvents WebBrowser广告1 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowsere爱广爱告 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowsere爱广爱告反馈 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowser1打开网站 As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer1刷新网站 As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1托盘右键 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 返回程序ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 退出程序ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListBox1我的网址不重复 As System.Windows.Forms.ListBox
    Friend WithEvents Timer1版本检测 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2cmd As System.Windows.Forms.PictureBox
    Friend WithEvents 便签id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 便签内容 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 便签背景 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 便签字体 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel3隐藏控件 As System.Windows.Forms.Panel
    Friend WithEvents Timer1窗口获得焦点 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox2财付通 As System.Windows.Forms.PictureBox
    Friend WithEvents 添加网址ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2我的软件加密 As PictureBox
    Friend WithEvents PictureBox我的网址加密 As PictureBox
End Class
