Partial Class Frm人事报表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm人事报表))
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
        Me.文件 = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink36 = New C1.Win.C1Command.C1CommandLink()
        Me.页面设置 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink()
        Me.打印预览 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink35 = New C1.Win.C1Command.C1CommandLink()
        Me.打印 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink()
        Me.导入 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink()
        Me.导出 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink()
        Me.关闭 = New C1.Win.C1Command.C1Command()
        Me.保存 = New C1.Win.C1Command.C1Command()
        Me.取消 = New C1.Win.C1Command.C1Command()
        Me.编辑 = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink()
        Me.新增 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink()
        Me.修改 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink37 = New C1.Win.C1Command.C1CommandLink()
        Me.删除 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink()
        Me.查找和替换 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink26 = New C1.Win.C1Command.C1CommandLink()
        Me.排序 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink()
        Me.过滤 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink18 = New C1.Win.C1Command.C1CommandLink()
        Me.列属性 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink38 = New C1.Win.C1Command.C1CommandLink()
        Me.冻结列 = New C1.Win.C1Command.C1Command()
        Me.查找 = New C1.Win.C1Command.C1Command()
        Me.替换 = New C1.Win.C1Command.C1Command()
        Me.操作 = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink()
        Me.显示导航窗口 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink()
        Me.员工职员代码规则设置 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink21 = New C1.Win.C1Command.C1CommandLink()
        Me.批量修改 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink22 = New C1.Win.C1Command.C1CommandLink()
        Me.样式 = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink19 = New C1.Win.C1Command.C1CommandLink()
        Me.显示受训员工 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink20 = New C1.Win.C1Command.C1CommandLink()
        Me.不显示受训员工 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink25 = New C1.Win.C1Command.C1CommandLink()
        Me.缩略图 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink23 = New C1.Win.C1Command.C1CommandLink()
        Me.列表 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink33 = New C1.Win.C1Command.C1CommandLink()
        Me.批量导入相片 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink34 = New C1.Win.C1Command.C1CommandLink()
        Me.批量导出相片 = New C1.Win.C1Command.C1Command()
        Me.刷新 = New C1.Win.C1Command.C1Command()
        Me.档案表 = New C1.Win.C1Command.C1Command()
        Me.公式更新 = New C1.Win.C1Command.C1Command()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock()
        Me.AxScriptControl1 = New AxMSScriptControl.AxScriptControl()
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar()
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink28 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink17 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink32 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink39 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink24 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink27 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink29 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink30 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink31 = New C1.Win.C1Command.C1CommandLink()
        Me.C1MainMenu1 = New C1.Win.C1Command.C1MainMenu()
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.FindTextBox = New System.Windows.Forms.TextBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        CType(Me.AxScriptControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.文件)
        Me.C1CommandHolder1.Commands.Add(Me.保存)
        Me.C1CommandHolder1.Commands.Add(Me.取消)
        Me.C1CommandHolder1.Commands.Add(Me.导入)
        Me.C1CommandHolder1.Commands.Add(Me.导出)
        Me.C1CommandHolder1.Commands.Add(Me.关闭)
        Me.C1CommandHolder1.Commands.Add(Me.编辑)
        Me.C1CommandHolder1.Commands.Add(Me.查找)
        Me.C1CommandHolder1.Commands.Add(Me.替换)
        Me.C1CommandHolder1.Commands.Add(Me.过滤)
        Me.C1CommandHolder1.Commands.Add(Me.列属性)
        Me.C1CommandHolder1.Commands.Add(Me.冻结列)
        Me.C1CommandHolder1.Commands.Add(Me.操作)
        Me.C1CommandHolder1.Commands.Add(Me.批量修改)
        Me.C1CommandHolder1.Commands.Add(Me.新增)
        Me.C1CommandHolder1.Commands.Add(Me.修改)
        Me.C1CommandHolder1.Commands.Add(Me.删除)
        Me.C1CommandHolder1.Commands.Add(Me.显示导航窗口)
        Me.C1CommandHolder1.Commands.Add(Me.员工职员代码规则设置)
        Me.C1CommandHolder1.Commands.Add(Me.样式)
        Me.C1CommandHolder1.Commands.Add(Me.显示受训员工)
        Me.C1CommandHolder1.Commands.Add(Me.不显示受训员工)
        Me.C1CommandHolder1.Commands.Add(Me.列表)
        Me.C1CommandHolder1.Commands.Add(Me.缩略图)
        Me.C1CommandHolder1.Commands.Add(Me.排序)
        Me.C1CommandHolder1.Commands.Add(Me.打印预览)
        Me.C1CommandHolder1.Commands.Add(Me.打印)
        Me.C1CommandHolder1.Commands.Add(Me.刷新)
        Me.C1CommandHolder1.Commands.Add(Me.批量导入相片)
        Me.C1CommandHolder1.Commands.Add(Me.批量导出相片)
        Me.C1CommandHolder1.Commands.Add(Me.页面设置)
        Me.C1CommandHolder1.Commands.Add(Me.查找和替换)
        Me.C1CommandHolder1.Commands.Add(Me.档案表)
        Me.C1CommandHolder1.Commands.Add(Me.公式更新)
        Me.C1CommandHolder1.ImageList = Me.ImageList2
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        '文件
        '
        Me.文件.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink36, Me.C1CommandLink4, Me.C1CommandLink35, Me.C1CommandLink10, Me.C1CommandLink11, Me.C1CommandLink14})
        Me.文件.HideNonRecentLinks = False
        Me.文件.Name = "文件"
        Me.文件.Text = "文件(&F)"
        Me.文件.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink36
        '
        Me.C1CommandLink36.Command = Me.页面设置
        '
        '页面设置
        '
        Me.页面设置.Name = "页面设置"
        Me.页面设置.Text = "页面设置"
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.打印预览
        Me.C1CommandLink4.SortOrder = 1
        '
        '打印预览
        '
        Me.打印预览.ImageIndex = 2
        Me.打印预览.Name = "打印预览"
        Me.打印预览.Text = "打印预览"
        '
        'C1CommandLink35
        '
        Me.C1CommandLink35.Command = Me.打印
        Me.C1CommandLink35.SortOrder = 2
        '
        '打印
        '
        Me.打印.ImageIndex = 1
        Me.打印.Name = "打印"
        Me.打印.Text = "打印"
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.导入
        Me.C1CommandLink10.Delimiter = True
        Me.C1CommandLink10.SortOrder = 3
        '
        '导入
        '
        Me.导入.ImageIndex = 3
        Me.导入.Name = "导入"
        Me.导入.Text = "导入"
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.导出
        Me.C1CommandLink11.SortOrder = 4
        '
        '导出
        '
        Me.导出.ImageIndex = 4
        Me.导出.Name = "导出"
        Me.导出.Text = "导出"
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.关闭
        Me.C1CommandLink14.Delimiter = True
        Me.C1CommandLink14.SortOrder = 5
        '
        '关闭
        '
        Me.关闭.Name = "关闭"
        Me.关闭.Text = "关闭"
        '
        '保存
        '
        Me.保存.ImageIndex = 17
        Me.保存.Name = "保存"
        Me.保存.Text = "保存"
        '
        '取消
        '
        Me.取消.ImageIndex = 43
        Me.取消.Name = "取消"
        Me.取消.Text = "取消"
        '
        '编辑
        '
        Me.编辑.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink12, Me.C1CommandLink13, Me.C1CommandLink37, Me.C1CommandLink2, Me.C1CommandLink26, Me.C1CommandLink5, Me.C1CommandLink18, Me.C1CommandLink38})
        Me.编辑.HideNonRecentLinks = False
        Me.编辑.Name = "编辑"
        Me.编辑.Text = "编辑(&E)"
        Me.编辑.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.新增
        '
        '新增
        '
        Me.新增.ImageIndex = 13
        Me.新增.Name = "新增"
        Me.新增.Text = "新增"
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.修改
        Me.C1CommandLink13.SortOrder = 1
        '
        '修改
        '
        Me.修改.ImageIndex = 14
        Me.修改.Name = "修改"
        Me.修改.Text = "修改"
        '
        'C1CommandLink37
        '
        Me.C1CommandLink37.Command = Me.删除
        Me.C1CommandLink37.SortOrder = 2
        '
        '删除
        '
        Me.删除.ImageIndex = 12
        Me.删除.Name = "删除"
        Me.删除.Text = "删除"
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.查找和替换
        Me.C1CommandLink2.Delimiter = True
        Me.C1CommandLink2.SortOrder = 3
        '
        '查找和替换
        '
        Me.查找和替换.ImageIndex = 6
        Me.查找和替换.Name = "查找和替换"
        Me.查找和替换.Text = "查找和替换"
        '
        'C1CommandLink26
        '
        Me.C1CommandLink26.Command = Me.排序
        Me.C1CommandLink26.Delimiter = True
        Me.C1CommandLink26.SortOrder = 4
        '
        '排序
        '
        Me.排序.ImageIndex = 11
        Me.排序.Name = "排序"
        Me.排序.Text = "排序"
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.过滤
        Me.C1CommandLink5.SortOrder = 5
        '
        '过滤
        '
        Me.过滤.ImageIndex = 10
        Me.过滤.Name = "过滤"
        Me.过滤.Text = "过滤"
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.列属性
        Me.C1CommandLink18.SortOrder = 6
        '
        '列属性
        '
        Me.列属性.ImageIndex = 8
        Me.列属性.Name = "列属性"
        Me.列属性.Text = "列属性"
        '
        'C1CommandLink38
        '
        Me.C1CommandLink38.Command = Me.冻结列
        Me.C1CommandLink38.Delimiter = True
        Me.C1CommandLink38.SortOrder = 7
        '
        '冻结列
        '
        Me.冻结列.Name = "冻结列"
        Me.冻结列.Text = "冻结列"
        '
        '查找
        '
        Me.查找.Name = "查找"
        Me.查找.Text = "查找"
        '
        '替换
        '
        Me.替换.Name = "替换"
        Me.替换.Text = "替换"
        '
        '操作
        '
        Me.操作.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink6, Me.C1CommandLink16, Me.C1CommandLink21, Me.C1CommandLink22, Me.C1CommandLink33, Me.C1CommandLink34})
        Me.操作.HideNonRecentLinks = False
        Me.操作.Name = "操作"
        Me.操作.Text = "操作(&O)"
        Me.操作.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.显示导航窗口
        Me.C1CommandLink6.Text = "显示导航窗口"
        '
        '显示导航窗口
        '
        Me.显示导航窗口.Checked = True
        Me.显示导航窗口.Name = "显示导航窗口"
        Me.显示导航窗口.Text = "显示人员类别"
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.员工职员代码规则设置
        Me.C1CommandLink16.SortOrder = 1
        '
        '员工职员代码规则设置
        '
        Me.员工职员代码规则设置.Name = "员工职员代码规则设置"
        Me.员工职员代码规则设置.Text = "员工职员代码规则设置"
        '
        'C1CommandLink21
        '
        Me.C1CommandLink21.Command = Me.批量修改
        Me.C1CommandLink21.SortOrder = 2
        '
        '批量修改
        '
        Me.批量修改.Name = "批量修改"
        Me.批量修改.Text = "批量修改"
        '
        'C1CommandLink22
        '
        Me.C1CommandLink22.Command = Me.样式
        Me.C1CommandLink22.SortOrder = 3
        '
        '样式
        '
        Me.样式.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink19, Me.C1CommandLink20, Me.C1CommandLink25, Me.C1CommandLink23})
        Me.样式.HideNonRecentLinks = False
        Me.样式.Name = "样式"
        Me.样式.Text = "样式"
        Me.样式.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink19
        '
        Me.C1CommandLink19.Command = Me.显示受训员工
        '
        '显示受训员工
        '
        Me.显示受训员工.Name = "显示受训员工"
        Me.显示受训员工.Text = "显示受训员工"
        '
        'C1CommandLink20
        '
        Me.C1CommandLink20.Command = Me.不显示受训员工
        Me.C1CommandLink20.SortOrder = 1
        '
        '不显示受训员工
        '
        Me.不显示受训员工.Checked = True
        Me.不显示受训员工.Name = "不显示受训员工"
        Me.不显示受训员工.Text = "不显示受训员工"
        '
        'C1CommandLink25
        '
        Me.C1CommandLink25.Command = Me.缩略图
        Me.C1CommandLink25.SortOrder = 2
        '
        '缩略图
        '
        Me.缩略图.Name = "缩略图"
        Me.缩略图.Text = "缩略图"
        '
        'C1CommandLink23
        '
        Me.C1CommandLink23.Command = Me.列表
        Me.C1CommandLink23.SortOrder = 3
        '
        '列表
        '
        Me.列表.Checked = True
        Me.列表.Name = "列表"
        Me.列表.Text = "列表"
        '
        'C1CommandLink33
        '
        Me.C1CommandLink33.Command = Me.批量导入相片
        Me.C1CommandLink33.SortOrder = 4
        '
        '批量导入相片
        '
        Me.批量导入相片.Name = "批量导入相片"
        Me.批量导入相片.Text = "批量导入相片"
        '
        'C1CommandLink34
        '
        Me.C1CommandLink34.Command = Me.批量导出相片
        Me.C1CommandLink34.SortOrder = 5
        '
        '批量导出相片
        '
        Me.批量导出相片.Name = "批量导出相片"
        Me.批量导出相片.Text = "批量导出相片"
        '
        '刷新
        '
        Me.刷新.ImageIndex = 9
        Me.刷新.Name = "刷新"
        Me.刷新.Text = "刷新"
        '
        '档案表
        '
        Me.档案表.Name = "档案表"
        Me.档案表.Text = "档案表"
        '
        '公式更新
        '
        Me.公式更新.ImageIndex = 15
        Me.公式更新.Name = "公式更新"
        Me.公式更新.Text = "公式"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "页面设置.png")
        Me.ImageList2.Images.SetKeyName(1, "打印.png")
        Me.ImageList2.Images.SetKeyName(2, "预览.png")
        Me.ImageList2.Images.SetKeyName(3, "导入.png")
        Me.ImageList2.Images.SetKeyName(4, "导出.png")
        Me.ImageList2.Images.SetKeyName(5, "保存.png")
        Me.ImageList2.Images.SetKeyName(6, "查找.png")
        Me.ImageList2.Images.SetKeyName(7, "取消.png")
        Me.ImageList2.Images.SetKeyName(8, "列属性.png")
        Me.ImageList2.Images.SetKeyName(9, "刷新.png")
        Me.ImageList2.Images.SetKeyName(10, "过滤.png")
        Me.ImageList2.Images.SetKeyName(11, "排序.png")
        Me.ImageList2.Images.SetKeyName(12, "删除.png")
        Me.ImageList2.Images.SetKeyName(13, "新增.png")
        Me.ImageList2.Images.SetKeyName(14, "修改.png")
        Me.ImageList2.Images.SetKeyName(15, "(09,04).png")
        '
        'C1CommandDock1
        '
        Me.C1CommandDock1.AutoSize = False
        Me.C1CommandDock1.BackColor = System.Drawing.SystemColors.Control
        Me.C1CommandDock1.Controls.Add(Me.AxScriptControl1)
        Me.C1CommandDock1.Controls.Add(Me.C1ToolBar1)
        Me.C1CommandDock1.Id = 1
        Me.C1CommandDock1.Location = New System.Drawing.Point(0, 25)
        Me.C1CommandDock1.Name = "C1CommandDock1"
        Me.C1CommandDock1.Size = New System.Drawing.Size(1010, 44)
        '
        'AxScriptControl1
        '
        Me.AxScriptControl1.Enabled = True
        Me.AxScriptControl1.Location = New System.Drawing.Point(486, 41)
        Me.AxScriptControl1.Name = "AxScriptControl1"
        Me.AxScriptControl1.OcxState = CType(resources.GetObject("AxScriptControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxScriptControl1.Size = New System.Drawing.Size(38, 38)
        Me.AxScriptControl1.TabIndex = 13
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "Tool Bar"
        Me.C1ToolBar1.ButtonLayoutHorz = C1.Win.C1Command.ButtonLayoutEnum.TextBelowImage
        Me.C1ToolBar1.ButtonLookHorz = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1ToolBar1.ButtonWidth = 60
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink7, Me.C1CommandLink8, Me.C1CommandLink15, Me.C1CommandLink28, Me.C1CommandLink17, Me.C1CommandLink32, Me.C1CommandLink9, Me.C1CommandLink39, Me.C1CommandLink24, Me.C1CommandLink27, Me.C1CommandLink29, Me.C1CommandLink30, Me.C1CommandLink31})
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.C1ToolBar1.Movable = False
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(782, 43)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        Me.C1ToolBar1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1ToolBar1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.新增
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.修改
        Me.C1CommandLink8.SortOrder = 1
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.删除
        Me.C1CommandLink15.SortOrder = 2
        '
        'C1CommandLink28
        '
        Me.C1CommandLink28.Command = Me.打印
        Me.C1CommandLink28.Delimiter = True
        Me.C1CommandLink28.SortOrder = 3
        '
        'C1CommandLink17
        '
        Me.C1CommandLink17.Command = Me.打印预览
        Me.C1CommandLink17.SortOrder = 4
        Me.C1CommandLink17.Text = "预览"
        '
        'C1CommandLink32
        '
        Me.C1CommandLink32.Command = Me.刷新
        Me.C1CommandLink32.Delimiter = True
        Me.C1CommandLink32.SortOrder = 5
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.查找和替换
        Me.C1CommandLink9.Delimiter = True
        Me.C1CommandLink9.SortOrder = 6
        Me.C1CommandLink9.Text = "查找"
        '
        'C1CommandLink39
        '
        Me.C1CommandLink39.Command = Me.公式更新
        Me.C1CommandLink39.SortOrder = 7
        '
        'C1CommandLink24
        '
        Me.C1CommandLink24.Command = Me.导入
        Me.C1CommandLink24.Delimiter = True
        Me.C1CommandLink24.SortOrder = 8
        '
        'C1CommandLink27
        '
        Me.C1CommandLink27.Command = Me.导出
        Me.C1CommandLink27.SortOrder = 9
        '
        'C1CommandLink29
        '
        Me.C1CommandLink29.Command = Me.排序
        Me.C1CommandLink29.Delimiter = True
        Me.C1CommandLink29.SortOrder = 10
        '
        'C1CommandLink30
        '
        Me.C1CommandLink30.Command = Me.过滤
        Me.C1CommandLink30.SortOrder = 11
        '
        'C1CommandLink31
        '
        Me.C1CommandLink31.Command = Me.列属性
        Me.C1CommandLink31.SortOrder = 12
        '
        'C1MainMenu1
        '
        Me.C1MainMenu1.AccessibleName = "Menu Bar"
        Me.C1MainMenu1.CommandHolder = Me.C1CommandHolder1
        Me.C1MainMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink3})
        Me.C1MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.C1MainMenu1.Name = "C1MainMenu1"
        Me.C1MainMenu1.Size = New System.Drawing.Size(1010, 25)
        Me.C1MainMenu1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.文件
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.编辑
        Me.C1CommandLink3.SortOrder = 1
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 69)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel1MinSize = 0
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer1.Panel2MinSize = 0
        Me.SplitContainer1.Size = New System.Drawing.Size(1010, 475)
        Me.SplitContainer1.SplitterDistance = 154
        Me.SplitContainer1.TabIndex = 4
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.PictureBox1)
        Me.SplitContainer2.Size = New System.Drawing.Size(154, 475)
        Me.SplitContainer2.SplitterDistance = 304
        Me.SplitContainer2.TabIndex = 3
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.ComboBox1)
        Me.SplitContainer3.Panel1MinSize = 21
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.TreeView1)
        Me.SplitContainer3.Size = New System.Drawing.Size(154, 304)
        Me.SplitContainer3.SplitterDistance = 21
        Me.SplitContainer3.TabIndex = 3
        '
        'ComboBox1
        '
        Me.ComboBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {""})
        Me.ComboBox1.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(154, 20)
        Me.ComboBox1.TabIndex = 0
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(154, 279)
        Me.TreeView1.TabIndex = 2
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(154, 167)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.FindTextBox)
        Me.SplitContainer4.Panel1.Controls.Add(Me.RadioButton2)
        Me.SplitContainer4.Panel1.Controls.Add(Me.RadioButton1)
        Me.SplitContainer4.Panel1MinSize = 0
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.C1FlexGrid1)
        Me.SplitContainer4.Panel2MinSize = 0
        Me.SplitContainer4.Size = New System.Drawing.Size(852, 475)
        Me.SplitContainer4.SplitterDistance = 21
        Me.SplitContainer4.TabIndex = 6
        '
        'FindTextBox
        '
        Me.FindTextBox.Location = New System.Drawing.Point(133, 0)
        Me.FindTextBox.Name = "FindTextBox"
        Me.FindTextBox.Size = New System.Drawing.Size(100, 21)
        Me.FindTextBox.TabIndex = 2
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(68, 2)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "按姓名"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(3, 2)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "按拼音"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowEditing = False
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.AutoResize = False
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.AliceBlue
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid1.ColumnInfo = "0,0,0,0,0,0,Columns:"
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid1.Location = New System.Drawing.Point(0, 0)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.MaxSize = 20
        Me.C1FlexGrid1.Rows.MinSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid1.Size = New System.Drawing.Size(852, 450)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 0
        '
        'Frm人事报表
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1010, 544)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.Controls.Add(Me.C1MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm人事报表"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "人事报表"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        CType(Me.AxScriptControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents C1CommandLink36 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 页面设置 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 打印预览 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink35 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 打印 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink13 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink37 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 查找和替换 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink33 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 批量导入相片 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink34 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 批量导出相片 As C1.Win.C1Command.C1Command
    Friend WithEvents 刷新 As C1.Win.C1Command.C1Command
    Friend WithEvents 档案表 As C1.Win.C1Command.C1Command
    Friend WithEvents 公式更新 As C1.Win.C1Command.C1Command
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents AxScriptControl1 As AxMSScriptControl.AxScriptControl
    Friend WithEvents C1CommandLink28 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink17 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink32 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink39 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink29 As C1.Win.C1Command.C1CommandLink

End Class
