<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Dim C1TopicPage1 As C1.Win.C1Command.C1TopicPage = New C1.Win.C1Command.C1TopicPage
        Dim C1TopicLink1 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink2 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink3 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicPage2 As C1.Win.C1Command.C1TopicPage = New C1.Win.C1Command.C1TopicPage
        Dim C1TopicLink4 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink5 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicPage3 As C1.Win.C1Command.C1TopicPage = New C1.Win.C1Command.C1TopicPage
        Dim C1TopicLink6 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink7 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink8 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink9 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink10 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink11 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink12 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink13 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicPage4 As C1.Win.C1Command.C1TopicPage = New C1.Win.C1Command.C1TopicPage
        Dim C1TopicLink14 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink15 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink16 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicPage5 As C1.Win.C1Command.C1TopicPage = New C1.Win.C1Command.C1TopicPage
        Dim C1TopicLink17 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink18 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink19 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicPage6 As C1.Win.C1Command.C1TopicPage = New C1.Win.C1Command.C1TopicPage
        Dim C1TopicLink20 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink21 As C1.Win.C1Command.C1TopicLink = New C1.Win.C1Command.C1TopicLink
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.C1MainMenu1 = New C1.Win.C1Command.C1MainMenu
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.打开账套 = New C1.Win.C1Command.C1Command
        Me.文件 = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.退出 = New C1.Win.C1Command.C1Command
        Me.帮助手册 = New C1.Win.C1Command.C1Command
        Me.帮助 = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink
        Me.萨博软件网站 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
        Me.显示产品编号 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink
        Me.激活加密狗 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink
        Me.关于萨博人事通 = New C1.Win.C1Command.C1Command
        Me.C1Command1 = New C1.Win.C1Command.C1Command
        Me.网络设置 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink
        Me.Link2 = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TopPanel = New System.Windows.Forms.Panel
        Me.LeftPanel = New System.Windows.Forms.Panel
        Me.MySelItem = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.MainPanel = New System.Windows.Forms.Panel
        Me.BackPanel = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.考评管理 = New System.Windows.Forms.Label
        Me.物品管理 = New System.Windows.Forms.Label
        Me.证照管理 = New System.Windows.Forms.Label
        Me.合同管理 = New System.Windows.Forms.Label
        Me.人员变动 = New System.Windows.Forms.Label
        Me.人员奖惩 = New System.Windows.Forms.Label
        Me.职称评定 = New System.Windows.Forms.Label
        Me.培训管理 = New System.Windows.Forms.Label
        Me.人事档案 = New System.Windows.Forms.Label
        Me.人事管理 = New C1.Win.C1Command.C1TopicBar
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.工资公式 = New System.Windows.Forms.Label
        Me.月末处理 = New System.Windows.Forms.Label
        Me.计件工资 = New System.Windows.Forms.Label
        Me.工资录入 = New System.Windows.Forms.Label
        Me.工资项目 = New System.Windows.Forms.Label
        Me.工资菜单 = New C1.Win.C1Command.C1TopicBar
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.人才录用 = New System.Windows.Forms.Label
        Me.招聘甄选 = New System.Windows.Forms.Label
        Me.招聘面试 = New System.Windows.Forms.Label
        Me.人才储备 = New System.Windows.Forms.Label
        Me.招聘计划 = New System.Windows.Forms.Label
        Me.招聘菜单 = New C1.Win.C1Command.C1TopicBar
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.基础资料 = New System.Windows.Forms.Label
        Me.部门管理 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.新建账套 = New System.Windows.Forms.Label
        Me.人事提醒 = New System.Windows.Forms.Label
        Me.在线升级 = New System.Windows.Forms.Label
        Me.账套整理 = New System.Windows.Forms.Label
        Me.账套恢复 = New System.Windows.Forms.Label
        Me.账套备份 = New System.Windows.Forms.Label
        Me.账套设置 = New System.Windows.Forms.Label
        Me.修改密码 = New System.Windows.Forms.Label
        Me.用户管理 = New System.Windows.Forms.Label
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LeftPanel.SuspendLayout()
        CType(Me.MySelItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        Me.BackPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.人事管理, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.工资菜单, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.招聘菜单, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "(20,00).png")
        Me.ImageList1.Images.SetKeyName(1, "网络.png")
        Me.ImageList1.Images.SetKeyName(2, "(09,09).png")
        Me.ImageList1.Images.SetKeyName(3, "激活.png")
        Me.ImageList1.Images.SetKeyName(4, "首页.png")
        Me.ImageList1.Images.SetKeyName(5, "产品编号.png")
        '
        'C1MainMenu1
        '
        Me.C1MainMenu1.AccessibleName = "Menu Bar"
        Me.C1MainMenu1.CommandHolder = Me.C1CommandHolder1
        Me.C1MainMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink11})
        Me.C1MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.C1MainMenu1.Name = "C1MainMenu1"
        Me.C1MainMenu1.Size = New System.Drawing.Size(1012, 25)
        Me.C1MainMenu1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1MainMenu1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.打开账套)
        Me.C1CommandHolder1.Commands.Add(Me.文件)
        Me.C1CommandHolder1.Commands.Add(Me.退出)
        Me.C1CommandHolder1.Commands.Add(Me.帮助手册)
        Me.C1CommandHolder1.Commands.Add(Me.帮助)
        Me.C1CommandHolder1.Commands.Add(Me.萨博软件网站)
        Me.C1CommandHolder1.Commands.Add(Me.显示产品编号)
        Me.C1CommandHolder1.Commands.Add(Me.激活加密狗)
        Me.C1CommandHolder1.Commands.Add(Me.关于萨博人事通)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command1)
        Me.C1CommandHolder1.Commands.Add(Me.网络设置)
        Me.C1CommandHolder1.ImageList = Me.ImageList1
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        '打开账套
        '
        Me.打开账套.ImageIndex = 0
        Me.打开账套.Name = "打开账套"
        Me.打开账套.Text = "打开账套"
        '
        '文件
        '
        Me.文件.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink3, Me.C1CommandLink7})
        Me.文件.HideNonRecentLinks = False
        Me.文件.Name = "文件"
        Me.文件.Text = "文件(&F)"
        Me.文件.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.打开账套
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.退出
        Me.C1CommandLink7.Delimiter = True
        Me.C1CommandLink7.SortOrder = 1
        '
        '退出
        '
        Me.退出.Name = "退出"
        Me.退出.Text = "退出"
        '
        '帮助手册
        '
        Me.帮助手册.ImageIndex = 2
        Me.帮助手册.Name = "帮助手册"
        Me.帮助手册.Text = "帮助手册"
        '
        '帮助
        '
        Me.帮助.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink12, Me.C1CommandLink13, Me.C1CommandLink14, Me.C1CommandLink15, Me.C1CommandLink16})
        Me.帮助.HideNonRecentLinks = False
        Me.帮助.Name = "帮助"
        Me.帮助.Text = "帮助(&H)"
        Me.帮助.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.AlwaysRecent = True
        Me.C1CommandLink12.Command = Me.帮助手册
        Me.C1CommandLink12.Text = "帮助手册"
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.萨博软件网站
        Me.C1CommandLink13.Delimiter = True
        Me.C1CommandLink13.SortOrder = 1
        Me.C1CommandLink13.Text = "萨博软件网站"
        '
        '萨博软件网站
        '
        Me.萨博软件网站.ImageIndex = 4
        Me.萨博软件网站.Name = "萨博软件网站"
        Me.萨博软件网站.Text = "萨博软件网站"
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.显示产品编号
        Me.C1CommandLink14.SortOrder = 2
        Me.C1CommandLink14.Text = "显示产品编号"
        '
        '显示产品编号
        '
        Me.显示产品编号.ImageIndex = 5
        Me.显示产品编号.Name = "显示产品编号"
        Me.显示产品编号.Text = "显示产品编号"
        Me.显示产品编号.Visible = False
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.激活加密狗
        Me.C1CommandLink15.SortOrder = 3
        '
        '激活加密狗
        '
        Me.激活加密狗.ImageIndex = 3
        Me.激活加密狗.Name = "激活加密狗"
        Me.激活加密狗.Text = "激活加密狗"
        Me.激活加密狗.Visible = False
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.关于萨博人事通
        Me.C1CommandLink16.Delimiter = True
        Me.C1CommandLink16.SortOrder = 4
        Me.C1CommandLink16.Text = "关于萨博人事通"
        '
        '关于萨博人事通
        '
        Me.关于萨博人事通.Name = "关于萨博人事通"
        Me.关于萨博人事通.Text = "关于萨博人事通"
        '
        'C1Command1
        '
        Me.C1Command1.Name = "C1Command1"
        Me.C1Command1.Text = "New Command"
        '
        '网络设置
        '
        Me.网络设置.ImageIndex = 1
        Me.网络设置.Name = "网络设置"
        Me.网络设置.Text = "网络设置"
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.文件
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.帮助
        Me.C1CommandLink11.SortOrder = 1
        '
        'Link2
        '
        Me.Link2.AutoSize = True
        Me.Link2.LinkColor = System.Drawing.Color.White
        Me.Link2.Location = New System.Drawing.Point(37, 35)
        Me.Link2.Name = "Link2"
        Me.Link2.Size = New System.Drawing.Size(107, 12)
        Me.Link2.TabIndex = 3
        Me.Link2.TabStop = True
        Me.Link2.Text = "在线超过350例模板"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label2.Location = New System.Drawing.Point(2, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "搜索："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'TopPanel
        '
        Me.TopPanel.BackColor = System.Drawing.Color.Transparent
        Me.TopPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopPanel.Name = "TopPanel"
        Me.TopPanel.Size = New System.Drawing.Size(1012, 145)
        Me.TopPanel.TabIndex = 19
        '
        'LeftPanel
        '
        Me.LeftPanel.BackColor = System.Drawing.Color.Transparent
        Me.LeftPanel.Controls.Add(Me.MySelItem)
        Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftPanel.Location = New System.Drawing.Point(0, 145)
        Me.LeftPanel.Name = "LeftPanel"
        Me.LeftPanel.Padding = New System.Windows.Forms.Padding(8, 21, 5, 10)
        Me.LeftPanel.Size = New System.Drawing.Size(162, 511)
        Me.LeftPanel.TabIndex = 20
        '
        'MySelItem
        '
        Me.MySelItem.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.MySelItem.AllowEditing = False
        Me.MySelItem.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.MySelItem.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.MySelItem.BackColor = System.Drawing.Color.Transparent
        Me.MySelItem.BackgroundImage = CType(resources.GetObject("MySelItem.BackgroundImage"), System.Drawing.Image)
        Me.MySelItem.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.MySelItem.ColumnInfo = "1,0,0,0,0,115,Columns:"
        Me.MySelItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MySelItem.Dock = System.Windows.Forms.DockStyle.Top
        Me.MySelItem.ExtendLastCol = True
        Me.MySelItem.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.MySelItem.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MySelItem.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.MySelItem.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.MySelItem.Location = New System.Drawing.Point(8, 21)
        Me.MySelItem.Margin = New System.Windows.Forms.Padding(10)
        Me.MySelItem.Name = "MySelItem"
        Me.MySelItem.Rows.Count = 5
        Me.MySelItem.Rows.DefaultSize = 23
        Me.MySelItem.Rows.Fixed = 0
        Me.MySelItem.Rows.MaxSize = 76
        Me.MySelItem.Rows.MinSize = 76
        Me.MySelItem.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MySelItem.Size = New System.Drawing.Size(149, 380)
        Me.MySelItem.StyleInfo = resources.GetString("MySelItem.StyleInfo")
        Me.MySelItem.TabIndex = 5
        '
        'MainPanel
        '
        Me.MainPanel.BackgroundImage = CType(resources.GetObject("MainPanel.BackgroundImage"), System.Drawing.Image)
        Me.MainPanel.Controls.Add(Me.BackPanel)
        Me.MainPanel.Controls.Add(Me.LeftPanel)
        Me.MainPanel.Controls.Add(Me.TopPanel)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 25)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(1012, 656)
        Me.MainPanel.TabIndex = 23
        '
        'BackPanel
        '
        Me.BackPanel.Controls.Add(Me.Panel1)
        Me.BackPanel.Controls.Add(Me.Panel2)
        Me.BackPanel.Controls.Add(Me.Panel3)
        Me.BackPanel.Controls.Add(Me.Panel4)
        Me.BackPanel.Controls.Add(Me.Panel5)
        Me.BackPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackPanel.Location = New System.Drawing.Point(162, 145)
        Me.BackPanel.Name = "BackPanel"
        Me.BackPanel.Size = New System.Drawing.Size(850, 511)
        Me.BackPanel.TabIndex = 31
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel1.Controls.Add(Me.考评管理)
        Me.Panel1.Controls.Add(Me.物品管理)
        Me.Panel1.Controls.Add(Me.证照管理)
        Me.Panel1.Controls.Add(Me.合同管理)
        Me.Panel1.Controls.Add(Me.人员变动)
        Me.Panel1.Controls.Add(Me.人员奖惩)
        Me.Panel1.Controls.Add(Me.职称评定)
        Me.Panel1.Controls.Add(Me.培训管理)
        Me.Panel1.Controls.Add(Me.人事档案)
        Me.Panel1.Controls.Add(Me.人事管理)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(850, 511)
        Me.Panel1.TabIndex = 26
        '
        '考评管理
        '
        Me.考评管理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.考评管理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.考评管理.Image = CType(resources.GetObject("考评管理.Image"), System.Drawing.Image)
        Me.考评管理.Location = New System.Drawing.Point(441, 195)
        Me.考评管理.Name = "考评管理"
        Me.考评管理.Size = New System.Drawing.Size(120, 120)
        Me.考评管理.TabIndex = 47
        Me.考评管理.Text = "考评管理"
        Me.考评管理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '物品管理
        '
        Me.物品管理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.物品管理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.物品管理.Image = CType(resources.GetObject("物品管理.Image"), System.Drawing.Image)
        Me.物品管理.Location = New System.Drawing.Point(441, 350)
        Me.物品管理.Name = "物品管理"
        Me.物品管理.Size = New System.Drawing.Size(120, 120)
        Me.物品管理.TabIndex = 46
        Me.物品管理.Text = "物品管理"
        Me.物品管理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '证照管理
        '
        Me.证照管理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.证照管理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.证照管理.Image = CType(resources.GetObject("证照管理.Image"), System.Drawing.Image)
        Me.证照管理.Location = New System.Drawing.Point(280, 350)
        Me.证照管理.Name = "证照管理"
        Me.证照管理.Size = New System.Drawing.Size(120, 120)
        Me.证照管理.TabIndex = 45
        Me.证照管理.Text = "证照管理"
        Me.证照管理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '合同管理
        '
        Me.合同管理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.合同管理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.合同管理.Image = CType(resources.GetObject("合同管理.Image"), System.Drawing.Image)
        Me.合同管理.Location = New System.Drawing.Point(119, 350)
        Me.合同管理.Name = "合同管理"
        Me.合同管理.Size = New System.Drawing.Size(120, 120)
        Me.合同管理.TabIndex = 44
        Me.合同管理.Text = "合同管理"
        Me.合同管理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '人员变动
        '
        Me.人员变动.Cursor = System.Windows.Forms.Cursors.Hand
        Me.人员变动.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.人员变动.Image = CType(resources.GetObject("人员变动.Image"), System.Drawing.Image)
        Me.人员变动.Location = New System.Drawing.Point(280, 40)
        Me.人员变动.Name = "人员变动"
        Me.人员变动.Size = New System.Drawing.Size(120, 120)
        Me.人员变动.TabIndex = 43
        Me.人员变动.Text = "人员变动"
        Me.人员变动.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '人员奖惩
        '
        Me.人员奖惩.Cursor = System.Windows.Forms.Cursors.Hand
        Me.人员奖惩.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.人员奖惩.Image = CType(resources.GetObject("人员奖惩.Image"), System.Drawing.Image)
        Me.人员奖惩.Location = New System.Drawing.Point(441, 40)
        Me.人员奖惩.Name = "人员奖惩"
        Me.人员奖惩.Size = New System.Drawing.Size(120, 120)
        Me.人员奖惩.TabIndex = 42
        Me.人员奖惩.Text = "人员奖惩"
        Me.人员奖惩.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '职称评定
        '
        Me.职称评定.Cursor = System.Windows.Forms.Cursors.Hand
        Me.职称评定.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.职称评定.Image = CType(resources.GetObject("职称评定.Image"), System.Drawing.Image)
        Me.职称评定.Location = New System.Drawing.Point(119, 195)
        Me.职称评定.Name = "职称评定"
        Me.职称评定.Size = New System.Drawing.Size(120, 120)
        Me.职称评定.TabIndex = 41
        Me.职称评定.Text = "职称评定"
        Me.职称评定.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '培训管理
        '
        Me.培训管理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.培训管理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.培训管理.Image = CType(resources.GetObject("培训管理.Image"), System.Drawing.Image)
        Me.培训管理.Location = New System.Drawing.Point(280, 195)
        Me.培训管理.Name = "培训管理"
        Me.培训管理.Size = New System.Drawing.Size(120, 120)
        Me.培训管理.TabIndex = 40
        Me.培训管理.Text = "培训管理"
        Me.培训管理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '人事档案
        '
        Me.人事档案.Cursor = System.Windows.Forms.Cursors.Hand
        Me.人事档案.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.人事档案.Image = CType(resources.GetObject("人事档案.Image"), System.Drawing.Image)
        Me.人事档案.Location = New System.Drawing.Point(119, 40)
        Me.人事档案.Name = "人事档案"
        Me.人事档案.Size = New System.Drawing.Size(120, 120)
        Me.人事档案.TabIndex = 39
        Me.人事档案.Text = "人事档案"
        Me.人事档案.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '人事管理
        '
        Me.人事管理.AutoScrollMinSize = New System.Drawing.Size(0, 210)
        Me.人事管理.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.人事管理.BackgroundImage = CType(resources.GetObject("人事管理.BackgroundImage"), System.Drawing.Image)
        Me.人事管理.Dock = System.Windows.Forms.DockStyle.Right
        Me.人事管理.ImageList = Nothing
        Me.人事管理.Location = New System.Drawing.Point(676, 0)
        Me.人事管理.Name = "人事管理"
        Me.人事管理.PagePadding = New System.Windows.Forms.Padding(10)
        C1TopicPage1.ImageList = Me.ImageList1
        C1TopicLink1.Text = "人事项目"
        C1TopicLink1.ToolTipText = "人事项目"
        C1TopicLink2.Text = "部门"
        C1TopicLink3.Text = "人员类别"
        C1TopicPage1.Links.Add(C1TopicLink1)
        C1TopicPage1.Links.Add(C1TopicLink2)
        C1TopicPage1.Links.Add(C1TopicLink3)
        C1TopicPage1.Text = "基础资料"
        C1TopicPage2.ImageList = Me.ImageList1
        C1TopicLink4.Text = "人员结构分析"
        C1TopicLink5.Text = "年龄工龄分析"
        C1TopicPage2.Links.Add(C1TopicLink4)
        C1TopicPage2.Links.Add(C1TopicLink5)
        C1TopicPage2.Text = "人事汇总分析"
        Me.人事管理.Pages.Add(C1TopicPage1)
        Me.人事管理.Pages.Add(C1TopicPage2)
        Me.人事管理.Size = New System.Drawing.Size(174, 511)
        Me.人事管理.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.人事管理.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel2.Controls.Add(Me.工资公式)
        Me.Panel2.Controls.Add(Me.月末处理)
        Me.Panel2.Controls.Add(Me.计件工资)
        Me.Panel2.Controls.Add(Me.工资录入)
        Me.Panel2.Controls.Add(Me.工资项目)
        Me.Panel2.Controls.Add(Me.工资菜单)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(850, 511)
        Me.Panel2.TabIndex = 27
        '
        '工资公式
        '
        Me.工资公式.Cursor = System.Windows.Forms.Cursors.Hand
        Me.工资公式.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.工资公式.Image = CType(resources.GetObject("工资公式.Image"), System.Drawing.Image)
        Me.工资公式.Location = New System.Drawing.Point(116, 216)
        Me.工资公式.Name = "工资公式"
        Me.工资公式.Size = New System.Drawing.Size(90, 90)
        Me.工资公式.TabIndex = 37
        Me.工资公式.Text = "工资公式"
        Me.工资公式.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '月末处理
        '
        Me.月末处理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.月末处理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.月末处理.Image = CType(resources.GetObject("月末处理.Image"), System.Drawing.Image)
        Me.月末处理.Location = New System.Drawing.Point(298, 365)
        Me.月末处理.Name = "月末处理"
        Me.月末处理.Size = New System.Drawing.Size(90, 90)
        Me.月末处理.TabIndex = 36
        Me.月末处理.Text = "月末处理"
        Me.月末处理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '计件工资
        '
        Me.计件工资.Cursor = System.Windows.Forms.Cursors.Hand
        Me.计件工资.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.计件工资.Image = CType(resources.GetObject("计件工资.Image"), System.Drawing.Image)
        Me.计件工资.Location = New System.Drawing.Point(474, 216)
        Me.计件工资.Name = "计件工资"
        Me.计件工资.Size = New System.Drawing.Size(90, 90)
        Me.计件工资.TabIndex = 35
        Me.计件工资.Text = "计件工资"
        Me.计件工资.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '工资录入
        '
        Me.工资录入.Cursor = System.Windows.Forms.Cursors.Hand
        Me.工资录入.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.工资录入.Image = CType(resources.GetObject("工资录入.Image"), System.Drawing.Image)
        Me.工资录入.Location = New System.Drawing.Point(298, 216)
        Me.工资录入.Name = "工资录入"
        Me.工资录入.Size = New System.Drawing.Size(90, 90)
        Me.工资录入.TabIndex = 34
        Me.工资录入.Text = "工资录入"
        Me.工资录入.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '工资项目
        '
        Me.工资项目.Cursor = System.Windows.Forms.Cursors.Hand
        Me.工资项目.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.工资项目.Image = CType(resources.GetObject("工资项目.Image"), System.Drawing.Image)
        Me.工资项目.Location = New System.Drawing.Point(298, 55)
        Me.工资项目.Name = "工资项目"
        Me.工资项目.Size = New System.Drawing.Size(90, 90)
        Me.工资项目.TabIndex = 33
        Me.工资项目.Text = "工资项目"
        Me.工资项目.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '工资菜单
        '
        Me.工资菜单.AutoScrollMinSize = New System.Drawing.Size(0, 312)
        Me.工资菜单.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.工资菜单.BackgroundImage = CType(resources.GetObject("工资菜单.BackgroundImage"), System.Drawing.Image)
        Me.工资菜单.Dock = System.Windows.Forms.DockStyle.Right
        Me.工资菜单.ImageList = Nothing
        Me.工资菜单.Location = New System.Drawing.Point(676, 0)
        Me.工资菜单.Name = "工资菜单"
        Me.工资菜单.PagePadding = New System.Windows.Forms.Padding(10)
        C1TopicPage3.ImageList = Nothing
        C1TopicLink6.Text = "工资条"
        C1TopicLink7.Text = "工资发放表"
        C1TopicLink8.Text = "工资汇总表"
        C1TopicLink9.Text = "工资统计表"
        C1TopicLink10.Text = "工资配款表"
        C1TopicLink11.Text = "银行代发表"
        C1TopicLink12.Text = "职员台账"
        C1TopicLink13.Text = "职员台账汇总表"
        C1TopicPage3.Links.Add(C1TopicLink6)
        C1TopicPage3.Links.Add(C1TopicLink7)
        C1TopicPage3.Links.Add(C1TopicLink8)
        C1TopicPage3.Links.Add(C1TopicLink9)
        C1TopicPage3.Links.Add(C1TopicLink10)
        C1TopicPage3.Links.Add(C1TopicLink11)
        C1TopicPage3.Links.Add(C1TopicLink12)
        C1TopicPage3.Links.Add(C1TopicLink13)
        C1TopicPage3.Text = "工资报表"
        C1TopicPage4.ImageList = Nothing
        C1TopicLink14.Text = "产品"
        C1TopicLink15.Text = "工序"
        C1TopicLink16.Text = "工价"
        C1TopicPage4.Links.Add(C1TopicLink14)
        C1TopicPage4.Links.Add(C1TopicLink15)
        C1TopicPage4.Links.Add(C1TopicLink16)
        C1TopicPage4.Text = "计件工资"
        Me.工资菜单.Pages.Add(C1TopicPage3)
        Me.工资菜单.Pages.Add(C1TopicPage4)
        Me.工资菜单.Size = New System.Drawing.Size(174, 511)
        Me.工资菜单.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.工资菜单.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(80, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(500, 450)
        Me.PictureBox1.TabIndex = 39
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel3.Controls.Add(Me.人才录用)
        Me.Panel3.Controls.Add(Me.招聘甄选)
        Me.Panel3.Controls.Add(Me.招聘面试)
        Me.Panel3.Controls.Add(Me.人才储备)
        Me.Panel3.Controls.Add(Me.招聘计划)
        Me.Panel3.Controls.Add(Me.招聘菜单)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(850, 511)
        Me.Panel3.TabIndex = 28
        '
        '人才录用
        '
        Me.人才录用.Cursor = System.Windows.Forms.Cursors.Hand
        Me.人才录用.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.人才录用.Image = CType(resources.GetObject("人才录用.Image"), System.Drawing.Image)
        Me.人才录用.Location = New System.Drawing.Point(529, 195)
        Me.人才录用.Name = "人才录用"
        Me.人才录用.Size = New System.Drawing.Size(90, 120)
        Me.人才录用.TabIndex = 35
        Me.人才录用.Text = "人才录用"
        Me.人才录用.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '招聘甄选
        '
        Me.招聘甄选.Cursor = System.Windows.Forms.Cursors.Hand
        Me.招聘甄选.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.招聘甄选.Image = CType(resources.GetObject("招聘甄选.Image"), System.Drawing.Image)
        Me.招聘甄选.Location = New System.Drawing.Point(373, 195)
        Me.招聘甄选.Name = "招聘甄选"
        Me.招聘甄选.Size = New System.Drawing.Size(90, 120)
        Me.招聘甄选.TabIndex = 34
        Me.招聘甄选.Text = "招聘甄选"
        Me.招聘甄选.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '招聘面试
        '
        Me.招聘面试.Cursor = System.Windows.Forms.Cursors.Hand
        Me.招聘面试.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.招聘面试.Image = CType(resources.GetObject("招聘面试.Image"), System.Drawing.Image)
        Me.招聘面试.Location = New System.Drawing.Point(217, 195)
        Me.招聘面试.Name = "招聘面试"
        Me.招聘面试.Size = New System.Drawing.Size(90, 120)
        Me.招聘面试.TabIndex = 33
        Me.招聘面试.Text = "招聘面试"
        Me.招聘面试.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '人才储备
        '
        Me.人才储备.Cursor = System.Windows.Forms.Cursors.Hand
        Me.人才储备.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.人才储备.Image = CType(resources.GetObject("人才储备.Image"), System.Drawing.Image)
        Me.人才储备.Location = New System.Drawing.Point(61, 350)
        Me.人才储备.Name = "人才储备"
        Me.人才储备.Size = New System.Drawing.Size(90, 120)
        Me.人才储备.TabIndex = 32
        Me.人才储备.Text = "人才储备"
        Me.人才储备.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '招聘计划
        '
        Me.招聘计划.Cursor = System.Windows.Forms.Cursors.Hand
        Me.招聘计划.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.招聘计划.Image = CType(resources.GetObject("招聘计划.Image"), System.Drawing.Image)
        Me.招聘计划.Location = New System.Drawing.Point(61, 40)
        Me.招聘计划.Name = "招聘计划"
        Me.招聘计划.Size = New System.Drawing.Size(90, 120)
        Me.招聘计划.TabIndex = 31
        Me.招聘计划.Text = "招聘计划"
        Me.招聘计划.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '招聘菜单
        '
        Me.招聘菜单.Align = System.Windows.Forms.HorizontalAlignment.Center
        Me.招聘菜单.AutoScrollMinSize = New System.Drawing.Size(0, 210)
        Me.招聘菜单.BackgroundImage = CType(resources.GetObject("招聘菜单.BackgroundImage"), System.Drawing.Image)
        Me.招聘菜单.Dock = System.Windows.Forms.DockStyle.Right
        Me.招聘菜单.ImageList = Me.ImageList1
        Me.招聘菜单.Location = New System.Drawing.Point(670, 0)
        Me.招聘菜单.Name = "招聘菜单"
        Me.招聘菜单.PagePadding = New System.Windows.Forms.Padding(10)
        C1TopicPage5.ImageList = Me.ImageList1
        C1TopicLink17.Text = "招聘来源"
        C1TopicLink18.Text = "招聘方式"
        C1TopicLink19.Text = "招聘分类"
        C1TopicPage5.Links.Add(C1TopicLink17)
        C1TopicPage5.Links.Add(C1TopicLink18)
        C1TopicPage5.Links.Add(C1TopicLink19)
        C1TopicPage5.Text = "招聘类型"
        C1TopicPage6.ImageList = Nothing
        C1TopicLink20.Text = "人才等级"
        C1TopicLink21.Text = "岗位"
        C1TopicPage6.Links.Add(C1TopicLink20)
        C1TopicPage6.Links.Add(C1TopicLink21)
        C1TopicPage6.Text = "基础资料"
        Me.招聘菜单.Pages.Add(C1TopicPage5)
        Me.招聘菜单.Pages.Add(C1TopicPage6)
        Me.招聘菜单.Size = New System.Drawing.Size(180, 511)
        Me.招聘菜单.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.招聘菜单.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(48, 19)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(600, 500)
        Me.PictureBox2.TabIndex = 37
        Me.PictureBox2.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel4.Controls.Add(Me.基础资料)
        Me.Panel4.Controls.Add(Me.部门管理)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(850, 511)
        Me.Panel4.TabIndex = 29
        '
        '基础资料
        '
        Me.基础资料.Cursor = System.Windows.Forms.Cursors.Hand
        Me.基础资料.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.基础资料.Image = CType(resources.GetObject("基础资料.Image"), System.Drawing.Image)
        Me.基础资料.Location = New System.Drawing.Point(428, 195)
        Me.基础资料.Name = "基础资料"
        Me.基础资料.Size = New System.Drawing.Size(120, 120)
        Me.基础资料.TabIndex = 8
        Me.基础资料.Text = "基础资料"
        Me.基础资料.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '部门管理
        '
        Me.部门管理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.部门管理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.部门管理.Image = CType(resources.GetObject("部门管理.Image"), System.Drawing.Image)
        Me.部门管理.Location = New System.Drawing.Point(132, 195)
        Me.部门管理.Name = "部门管理"
        Me.部门管理.Size = New System.Drawing.Size(120, 120)
        Me.部门管理.TabIndex = 7
        Me.部门管理.Text = "部门管理"
        Me.部门管理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel5.Controls.Add(Me.新建账套)
        Me.Panel5.Controls.Add(Me.人事提醒)
        Me.Panel5.Controls.Add(Me.在线升级)
        Me.Panel5.Controls.Add(Me.账套整理)
        Me.Panel5.Controls.Add(Me.账套恢复)
        Me.Panel5.Controls.Add(Me.账套备份)
        Me.Panel5.Controls.Add(Me.账套设置)
        Me.Panel5.Controls.Add(Me.修改密码)
        Me.Panel5.Controls.Add(Me.用户管理)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(850, 511)
        Me.Panel5.TabIndex = 30
        '
        '新建账套
        '
        Me.新建账套.Cursor = System.Windows.Forms.Cursors.Hand
        Me.新建账套.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.新建账套.Image = CType(resources.GetObject("新建账套.Image"), System.Drawing.Image)
        Me.新建账套.Location = New System.Drawing.Point(73, 195)
        Me.新建账套.Name = "新建账套"
        Me.新建账套.Size = New System.Drawing.Size(120, 120)
        Me.新建账套.TabIndex = 20
        Me.新建账套.Text = "新建账套"
        Me.新建账套.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '人事提醒
        '
        Me.人事提醒.Cursor = System.Windows.Forms.Cursors.Hand
        Me.人事提醒.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.人事提醒.Image = CType(resources.GetObject("人事提醒.Image"), System.Drawing.Image)
        Me.人事提醒.Location = New System.Drawing.Point(73, 40)
        Me.人事提醒.Name = "人事提醒"
        Me.人事提醒.Size = New System.Drawing.Size(120, 120)
        Me.人事提醒.TabIndex = 19
        Me.人事提醒.Text = "人事提醒"
        Me.人事提醒.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '在线升级
        '
        Me.在线升级.Cursor = System.Windows.Forms.Cursors.Hand
        Me.在线升级.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.在线升级.Image = CType(resources.GetObject("在线升级.Image"), System.Drawing.Image)
        Me.在线升级.Location = New System.Drawing.Point(487, 350)
        Me.在线升级.Name = "在线升级"
        Me.在线升级.Size = New System.Drawing.Size(120, 120)
        Me.在线升级.TabIndex = 18
        Me.在线升级.Text = "在线升级"
        Me.在线升级.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '账套整理
        '
        Me.账套整理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.账套整理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.账套整理.Image = CType(resources.GetObject("账套整理.Image"), System.Drawing.Image)
        Me.账套整理.Location = New System.Drawing.Point(73, 350)
        Me.账套整理.Name = "账套整理"
        Me.账套整理.Size = New System.Drawing.Size(120, 120)
        Me.账套整理.TabIndex = 17
        Me.账套整理.Text = "账套整理"
        Me.账套整理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '账套恢复
        '
        Me.账套恢复.Cursor = System.Windows.Forms.Cursors.Hand
        Me.账套恢复.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.账套恢复.Image = CType(resources.GetObject("账套恢复.Image"), System.Drawing.Image)
        Me.账套恢复.Location = New System.Drawing.Point(487, 195)
        Me.账套恢复.Name = "账套恢复"
        Me.账套恢复.Size = New System.Drawing.Size(120, 120)
        Me.账套恢复.TabIndex = 16
        Me.账套恢复.Text = "账套恢复"
        Me.账套恢复.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '账套备份
        '
        Me.账套备份.Cursor = System.Windows.Forms.Cursors.Hand
        Me.账套备份.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.账套备份.Image = CType(resources.GetObject("账套备份.Image"), System.Drawing.Image)
        Me.账套备份.Location = New System.Drawing.Point(280, 195)
        Me.账套备份.Name = "账套备份"
        Me.账套备份.Size = New System.Drawing.Size(120, 120)
        Me.账套备份.TabIndex = 15
        Me.账套备份.Text = "账套备份"
        Me.账套备份.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '账套设置
        '
        Me.账套设置.Cursor = System.Windows.Forms.Cursors.Hand
        Me.账套设置.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.账套设置.Image = CType(resources.GetObject("账套设置.Image"), System.Drawing.Image)
        Me.账套设置.Location = New System.Drawing.Point(280, 350)
        Me.账套设置.Name = "账套设置"
        Me.账套设置.Size = New System.Drawing.Size(120, 120)
        Me.账套设置.TabIndex = 14
        Me.账套设置.Text = "账套设置"
        Me.账套设置.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '修改密码
        '
        Me.修改密码.Cursor = System.Windows.Forms.Cursors.Hand
        Me.修改密码.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.修改密码.Image = CType(resources.GetObject("修改密码.Image"), System.Drawing.Image)
        Me.修改密码.Location = New System.Drawing.Point(487, 40)
        Me.修改密码.Name = "修改密码"
        Me.修改密码.Size = New System.Drawing.Size(120, 120)
        Me.修改密码.TabIndex = 13
        Me.修改密码.Text = "修改密码"
        Me.修改密码.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '用户管理
        '
        Me.用户管理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.用户管理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.用户管理.Image = CType(resources.GetObject("用户管理.Image"), System.Drawing.Image)
        Me.用户管理.Location = New System.Drawing.Point(280, 40)
        Me.用户管理.Name = "用户管理"
        Me.用户管理.Size = New System.Drawing.Size(120, 120)
        Me.用户管理.TabIndex = 12
        Me.用户管理.Text = "用户管理"
        Me.用户管理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Menu
        Me.ClientSize = New System.Drawing.Size(1012, 681)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.C1MainMenu1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "主界面"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LeftPanel.ResumeLayout(False)
        CType(Me.MySelItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        Me.BackPanel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.人事管理, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.工资菜单, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.招聘菜单, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1MainMenu1 As C1.Win.C1Command.C1MainMenu
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 文件 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 打开账套 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 退出 As C1.Win.C1Command.C1Command
    Friend WithEvents 帮助 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 帮助手册 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink13 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 萨博软件网站 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink14 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 显示产品编号 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink15 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 激活加密狗 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink16 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 关于萨博人事通 As C1.Win.C1Command.C1Command
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Link2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1Command1 As C1.Win.C1Command.C1Command
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents LeftPanel As System.Windows.Forms.Panel
    Friend WithEvents TopPanel As System.Windows.Forms.Panel
    Friend WithEvents 网络设置 As C1.Win.C1Command.C1Command
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents 考评管理 As System.Windows.Forms.Label
    Friend WithEvents 物品管理 As System.Windows.Forms.Label
    Friend WithEvents 证照管理 As System.Windows.Forms.Label
    Friend WithEvents 合同管理 As System.Windows.Forms.Label
    Friend WithEvents 人员变动 As System.Windows.Forms.Label
    Friend WithEvents 人员奖惩 As System.Windows.Forms.Label
    Friend WithEvents 职称评定 As System.Windows.Forms.Label
    Friend WithEvents 培训管理 As System.Windows.Forms.Label
    Friend WithEvents 人事档案 As System.Windows.Forms.Label
    Friend WithEvents 人事管理 As C1.Win.C1Command.C1TopicBar
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents 招聘菜单 As C1.Win.C1Command.C1TopicBar
    Friend WithEvents 人才录用 As System.Windows.Forms.Label
    Friend WithEvents 招聘甄选 As System.Windows.Forms.Label
    Friend WithEvents 招聘面试 As System.Windows.Forms.Label
    Friend WithEvents 人才储备 As System.Windows.Forms.Label
    Friend WithEvents 招聘计划 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents 工资公式 As System.Windows.Forms.Label
    Friend WithEvents 月末处理 As System.Windows.Forms.Label
    Friend WithEvents 计件工资 As System.Windows.Forms.Label
    Friend WithEvents 工资录入 As System.Windows.Forms.Label
    Friend WithEvents 工资项目 As System.Windows.Forms.Label
    Friend WithEvents 工资菜单 As C1.Win.C1Command.C1TopicBar
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents 新建账套 As System.Windows.Forms.Label
    Friend WithEvents 人事提醒 As System.Windows.Forms.Label
    Friend WithEvents 在线升级 As System.Windows.Forms.Label
    Friend WithEvents 账套整理 As System.Windows.Forms.Label
    Friend WithEvents 账套恢复 As System.Windows.Forms.Label
    Friend WithEvents 账套备份 As System.Windows.Forms.Label
    Friend WithEvents 账套设置 As System.Windows.Forms.Label
    Friend WithEvents 修改密码 As System.Windows.Forms.Label
    Friend WithEvents 用户管理 As System.Windows.Forms.Label
    Friend WithEvents 基础资料 As System.Windows.Forms.Label
    Friend WithEvents 部门管理 As System.Windows.Forms.Label
    Friend WithEvents MySelItem As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents BackPanel As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
