Partial Class Frm工资报表
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm工资报表))
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
        Me.cmdfile = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink37 = New C1.Win.C1Command.C1CommandLink()
        Me.打印 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink()
        Me.预览 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink39 = New C1.Win.C1Command.C1CommandLink()
        Me.页面设置 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink()
        Me.导出 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink()
        Me.关闭 = New C1.Win.C1Command.C1Command()
        Me.保存 = New C1.Win.C1Command.C1Command()
        Me.取消 = New C1.Win.C1Command.C1Command()
        Me.cmdedit = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink()
        Me.过滤 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink18 = New C1.Win.C1Command.C1CommandLink()
        Me.列属性 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink38 = New C1.Win.C1Command.C1CommandLink()
        Me.冻结列 = New C1.Win.C1Command.C1Command()
        Me.操作 = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink()
        Me.按部门汇总 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink()
        Me.按部门分页打印 = New C1.Win.C1Command.C1Command()
        Me.C1Command1 = New C1.Win.C1Command.C1CommandMdiList()
        Me.部门 = New C1.Win.C1Command.C1Command()
        Me.性别 = New C1.Win.C1Command.C1Command()
        Me.学历 = New C1.Win.C1Command.C1Command()
        Me.岗位 = New C1.Win.C1Command.C1Command()
        Me.设置 = New C1.Win.C1Command.C1Command()
        Me.最前 = New C1.Win.C1Command.C1Command()
        Me.上一 = New C1.Win.C1Command.C1Command()
        Me.下一 = New C1.Win.C1Command.C1Command()
        Me.排序 = New C1.Win.C1Command.C1Command()
        Me.格式 = New C1.Win.C1Command.C1Command()
        Me.项目 = New C1.Win.C1Command.C1Command()
        Me.月份 = New C1.Win.C1Command.C1Command()
        Me.彩色打印 = New C1.Win.C1Command.C1Command()
        Me.恢复预设列宽 = New C1.Win.C1Command.C1Command()
        Me.刷新 = New C1.Win.C1Command.C1Command()
        Me.生成 = New C1.Win.C1Command.C1Command()
        Me.人均 = New C1.Win.C1Command.C1Command()
        Me.最后 = New C1.Win.C1Command.C1Command()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.汇总关键字 = New System.Windows.Forms.ComboBox()
        Me.LblTo = New System.Windows.Forms.Label()
        Me.工资报表_终止月份 = New System.Windows.Forms.DateTimePicker()
        Me.工资报表_起始月份 = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Lbl关键字 = New System.Windows.Forms.Label()
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar()
        Me.C1CommandLink22 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink23 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink28 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink31 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink36 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink20 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink30 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink19 = New C1.Win.C1Command.C1CommandLink()
        Me.C1MainMenu1 = New C1.Win.C1Command.C1MainMenu()
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink34 = New C1.Win.C1Command.C1CommandLink()
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.C1CommandLink17 = New C1.Win.C1Command.C1CommandLink()
        Me.邮件 = New C1.Win.C1Command.C1Command()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.cmdfile)
        Me.C1CommandHolder1.Commands.Add(Me.保存)
        Me.C1CommandHolder1.Commands.Add(Me.取消)
        Me.C1CommandHolder1.Commands.Add(Me.关闭)
        Me.C1CommandHolder1.Commands.Add(Me.cmdedit)
        Me.C1CommandHolder1.Commands.Add(Me.导出)
        Me.C1CommandHolder1.Commands.Add(Me.冻结列)
        Me.C1CommandHolder1.Commands.Add(Me.过滤)
        Me.C1CommandHolder1.Commands.Add(Me.列属性)
        Me.C1CommandHolder1.Commands.Add(Me.操作)
        Me.C1CommandHolder1.Commands.Add(Me.预览)
        Me.C1CommandHolder1.Commands.Add(Me.按部门分页打印)
        Me.C1CommandHolder1.Commands.Add(Me.按部门汇总)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command1)
        Me.C1CommandHolder1.Commands.Add(Me.部门)
        Me.C1CommandHolder1.Commands.Add(Me.性别)
        Me.C1CommandHolder1.Commands.Add(Me.学历)
        Me.C1CommandHolder1.Commands.Add(Me.岗位)
        Me.C1CommandHolder1.Commands.Add(Me.设置)
        Me.C1CommandHolder1.Commands.Add(Me.最前)
        Me.C1CommandHolder1.Commands.Add(Me.上一)
        Me.C1CommandHolder1.Commands.Add(Me.下一)
        Me.C1CommandHolder1.Commands.Add(Me.打印)
        Me.C1CommandHolder1.Commands.Add(Me.排序)
        Me.C1CommandHolder1.Commands.Add(Me.格式)
        Me.C1CommandHolder1.Commands.Add(Me.项目)
        Me.C1CommandHolder1.Commands.Add(Me.月份)
        Me.C1CommandHolder1.Commands.Add(Me.页面设置)
        Me.C1CommandHolder1.Commands.Add(Me.彩色打印)
        Me.C1CommandHolder1.Commands.Add(Me.恢复预设列宽)
        Me.C1CommandHolder1.Commands.Add(Me.刷新)
        Me.C1CommandHolder1.Commands.Add(Me.生成)
        Me.C1CommandHolder1.Commands.Add(Me.人均)
        Me.C1CommandHolder1.Commands.Add(Me.最后)
        Me.C1CommandHolder1.Commands.Add(Me.邮件)
        Me.C1CommandHolder1.ImageList = Me.ImageList1
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'cmdfile
        '
        Me.cmdfile.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink37, Me.C1CommandLink6, Me.C1CommandLink39, Me.C1CommandLink11, Me.C1CommandLink14})
        Me.cmdfile.HideNonRecentLinks = False
        Me.cmdfile.Name = "cmdfile"
        Me.cmdfile.Text = "文件(&F)"
        Me.cmdfile.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink37
        '
        Me.C1CommandLink37.Command = Me.打印
        '
        '打印
        '
        Me.打印.ImageIndex = 1
        Me.打印.Name = "打印"
        Me.打印.Text = "打印"
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.预览
        Me.C1CommandLink6.SortOrder = 1
        '
        '预览
        '
        Me.预览.ImageIndex = 2
        Me.预览.Name = "预览"
        Me.预览.Text = "预览"
        '
        'C1CommandLink39
        '
        Me.C1CommandLink39.Command = Me.页面设置
        Me.C1CommandLink39.Delimiter = True
        Me.C1CommandLink39.SortOrder = 2
        '
        '页面设置
        '
        Me.页面设置.Name = "页面设置"
        Me.页面设置.Text = "页面设置"
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.导出
        Me.C1CommandLink11.Delimiter = True
        Me.C1CommandLink11.SortOrder = 3
        '
        '导出
        '
        Me.导出.Name = "导出"
        Me.导出.Text = "导出"
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.关闭
        Me.C1CommandLink14.Delimiter = True
        Me.C1CommandLink14.SortOrder = 4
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
        'cmdedit
        '
        Me.cmdedit.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink5, Me.C1CommandLink18, Me.C1CommandLink38})
        Me.cmdedit.HideNonRecentLinks = False
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Text = "编辑(&E)"
        Me.cmdedit.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.过滤
        '
        '过滤
        '
        Me.过滤.ImageIndex = 21
        Me.过滤.Name = "过滤"
        Me.过滤.Text = "过滤"
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.列属性
        Me.C1CommandLink18.SortOrder = 1
        '
        '列属性
        '
        Me.列属性.ImageIndex = 14
        Me.列属性.Name = "列属性"
        Me.列属性.Text = "列属性"
        Me.列属性.Visible = False
        '
        'C1CommandLink38
        '
        Me.C1CommandLink38.Command = Me.冻结列
        Me.C1CommandLink38.SortOrder = 2
        '
        '冻结列
        '
        Me.冻结列.Name = "冻结列"
        Me.冻结列.Text = "冻结列"
        '
        '操作
        '
        Me.操作.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink15, Me.C1CommandLink8})
        Me.操作.HideNonRecentLinks = False
        Me.操作.Name = "操作"
        Me.操作.Text = "操作(&O)"
        Me.操作.Visible = False
        Me.操作.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.按部门汇总
        '
        '按部门汇总
        '
        Me.按部门汇总.Checked = True
        Me.按部门汇总.Name = "按部门汇总"
        Me.按部门汇总.Text = "按部门汇总"
        Me.按部门汇总.Visible = False
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.按部门分页打印
        Me.C1CommandLink8.SortOrder = 1
        '
        '按部门分页打印
        '
        Me.按部门分页打印.Checked = True
        Me.按部门分页打印.Name = "按部门分页打印"
        Me.按部门分页打印.Text = "按部门分页打印"
        Me.按部门分页打印.Visible = False
        '
        'C1Command1
        '
        Me.C1Command1.DropDown = True
        Me.C1Command1.Name = "C1Command1"
        '
        '部门
        '
        Me.部门.Name = "部门"
        Me.部门.Text = "部门"
        '
        '性别
        '
        Me.性别.Name = "性别"
        Me.性别.Text = "性别"
        '
        '学历
        '
        Me.学历.Name = "学历"
        Me.学历.ShowTextAsToolTip = False
        Me.学历.Text = "学历"
        '
        '岗位
        '
        Me.岗位.Name = "岗位"
        Me.岗位.Text = "岗位"
        '
        '设置
        '
        Me.设置.ImageIndex = 23
        Me.设置.Name = "设置"
        Me.设置.Text = "设置"
        Me.设置.Visible = False
        '
        '最前
        '
        Me.最前.Enabled = False
        Me.最前.ImageIndex = 7
        Me.最前.Name = "最前"
        Me.最前.Text = "最前"
        Me.最前.Visible = False
        '
        '上一
        '
        Me.上一.Enabled = False
        Me.上一.ImageIndex = 10
        Me.上一.Name = "上一"
        Me.上一.Text = "上一"
        Me.上一.Visible = False
        '
        '下一
        '
        Me.下一.ImageIndex = 12
        Me.下一.Name = "下一"
        Me.下一.Text = "下一"
        Me.下一.Visible = False
        '
        '排序
        '
        Me.排序.ImageIndex = 22
        Me.排序.Name = "排序"
        Me.排序.Text = "排序"
        Me.排序.Visible = False
        '
        '格式
        '
        Me.格式.Image = CType(resources.GetObject("格式.Image"), System.Drawing.Image)
        Me.格式.Name = "格式"
        Me.格式.Text = "格式"
        Me.格式.Visible = False
        '
        '项目
        '
        Me.项目.CheckAutoToggle = True
        Me.项目.ImageIndex = 19
        Me.项目.Name = "项目"
        Me.项目.Text = "项目"
        Me.项目.Visible = False
        '
        '月份
        '
        Me.月份.CheckAutoToggle = True
        Me.月份.Checked = True
        Me.月份.ImageIndex = 20
        Me.月份.Name = "月份"
        Me.月份.Text = "月份"
        Me.月份.Visible = False
        '
        '彩色打印
        '
        Me.彩色打印.Name = "彩色打印"
        Me.彩色打印.Text = "彩色打印"
        '
        '恢复预设列宽
        '
        Me.恢复预设列宽.Name = "恢复预设列宽"
        Me.恢复预设列宽.Text = "恢复预设列宽"
        '
        '刷新
        '
        Me.刷新.ImageIndex = 18
        Me.刷新.Name = "刷新"
        Me.刷新.Text = "刷新"
        '
        '生成
        '
        Me.生成.Name = "生成"
        Me.生成.Text = "生成"
        Me.生成.Visible = False
        '
        '人均
        '
        Me.人均.ImageIndex = 17
        Me.人均.Name = "人均"
        Me.人均.Text = "人均"
        Me.人均.Visible = False
        '
        '最后
        '
        Me.最后.ImageIndex = 13
        Me.最后.Name = "最后"
        Me.最后.Text = "最后"
        Me.最后.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "页面设置.png")
        Me.ImageList1.Images.SetKeyName(1, "打印.png")
        Me.ImageList1.Images.SetKeyName(2, "预览.png")
        Me.ImageList1.Images.SetKeyName(3, "导入.png")
        Me.ImageList1.Images.SetKeyName(4, "导出.png")
        Me.ImageList1.Images.SetKeyName(5, "保存.png")
        Me.ImageList1.Images.SetKeyName(6, "查找.png")
        Me.ImageList1.Images.SetKeyName(7, "第一.png")
        Me.ImageList1.Images.SetKeyName(8, "取消.png")
        Me.ImageList1.Images.SetKeyName(9, "删除1.png")
        Me.ImageList1.Images.SetKeyName(10, "上一.png")
        Me.ImageList1.Images.SetKeyName(11, "升序.png")
        Me.ImageList1.Images.SetKeyName(12, "下一.png")
        Me.ImageList1.Images.SetKeyName(13, "最后.png")
        Me.ImageList1.Images.SetKeyName(14, "列属性.png")
        Me.ImageList1.Images.SetKeyName(15, "人均.png")
        Me.ImageList1.Images.SetKeyName(16, "排序.png")
        Me.ImageList1.Images.SetKeyName(17, "人均.png")
        Me.ImageList1.Images.SetKeyName(18, "刷新.png")
        Me.ImageList1.Images.SetKeyName(19, "项目.png")
        Me.ImageList1.Images.SetKeyName(20, "月份.png")
        Me.ImageList1.Images.SetKeyName(21, "过滤.png")
        Me.ImageList1.Images.SetKeyName(22, "排序.png")
        Me.ImageList1.Images.SetKeyName(23, "设置.png")
        Me.ImageList1.Images.SetKeyName(24, "(46,43).png")
        '
        'C1CommandDock1
        '
        Me.C1CommandDock1.AutoSize = False
        Me.C1CommandDock1.BackColor = System.Drawing.SystemColors.Control
        Me.C1CommandDock1.Controls.Add(Me.Panel1)
        Me.C1CommandDock1.Controls.Add(Me.C1ToolBar1)
        Me.C1CommandDock1.Id = 1
        Me.C1CommandDock1.Location = New System.Drawing.Point(0, 25)
        Me.C1CommandDock1.Name = "C1CommandDock1"
        Me.C1CommandDock1.Size = New System.Drawing.Size(1284, 45)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.汇总关键字)
        Me.Panel1.Controls.Add(Me.LblTo)
        Me.Panel1.Controls.Add(Me.工资报表_终止月份)
        Me.Panel1.Controls.Add(Me.工资报表_起始月份)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Lbl关键字)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(870, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(414, 45)
        Me.Panel1.TabIndex = 2
        '
        '汇总关键字
        '
        Me.汇总关键字.FormattingEnabled = True
        Me.汇总关键字.Location = New System.Drawing.Point(80, 12)
        Me.汇总关键字.Name = "汇总关键字"
        Me.汇总关键字.Size = New System.Drawing.Size(93, 20)
        Me.汇总关键字.TabIndex = 17
        Me.汇总关键字.Visible = False
        '
        'LblTo
        '
        Me.LblTo.AutoSize = True
        Me.LblTo.Location = New System.Drawing.Point(311, 16)
        Me.LblTo.Name = "LblTo"
        Me.LblTo.Size = New System.Drawing.Size(17, 12)
        Me.LblTo.TabIndex = 15
        Me.LblTo.Text = "至"
        Me.LblTo.Visible = False
        '
        '工资报表_终止月份
        '
        Me.工资报表_终止月份.CustomFormat = "yyyy年MM月"
        Me.工资报表_终止月份.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.工资报表_终止月份.Location = New System.Drawing.Point(328, 12)
        Me.工资报表_终止月份.Name = "工资报表_终止月份"
        Me.工资报表_终止月份.ShowUpDown = True
        Me.工资报表_终止月份.Size = New System.Drawing.Size(83, 21)
        Me.工资报表_终止月份.TabIndex = 14
        Me.工资报表_终止月份.TabStop = False
        Me.工资报表_终止月份.Visible = False
        '
        '工资报表_起始月份
        '
        Me.工资报表_起始月份.CustomFormat = "yyyy年MM月"
        Me.工资报表_起始月份.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.工资报表_起始月份.Location = New System.Drawing.Point(228, 12)
        Me.工资报表_起始月份.Name = "工资报表_起始月份"
        Me.工资报表_起始月份.ShowUpDown = True
        Me.工资报表_起始月份.Size = New System.Drawing.Size(83, 21)
        Me.工资报表_起始月份.TabIndex = 13
        Me.工资报表_起始月份.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(178, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "月  份："
        '
        'Lbl关键字
        '
        Me.Lbl关键字.AutoSize = True
        Me.Lbl关键字.Location = New System.Drawing.Point(3, 16)
        Me.Lbl关键字.Name = "Lbl关键字"
        Me.Lbl关键字.Size = New System.Drawing.Size(77, 12)
        Me.Lbl关键字.TabIndex = 16
        Me.Lbl关键字.Text = "汇总关键字："
        Me.Lbl关键字.Visible = False
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "Tool Bar"
        Me.C1ToolBar1.ButtonLayoutHorz = C1.Win.C1Command.ButtonLayoutEnum.TextBelowImage
        Me.C1ToolBar1.ButtonLookHorz = CType((C1.Win.C1Command.ButtonLookFlags.Image Or C1.Win.C1Command.ButtonLookFlags.Text), C1.Win.C1Command.ButtonLookFlags)
        Me.C1ToolBar1.ButtonWidth = 56
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink22, Me.C1CommandLink7, Me.C1CommandLink10, Me.C1CommandLink12, Me.C1CommandLink9, Me.C1CommandLink13, Me.C1CommandLink16, Me.C1CommandLink17, Me.C1CommandLink23, Me.C1CommandLink28, Me.C1CommandLink31, Me.C1CommandLink36, Me.C1CommandLink2, Me.C1CommandLink20, Me.C1CommandLink30, Me.C1CommandLink19})
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(906, 43)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        Me.C1ToolBar1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1ToolBar1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink22
        '
        Me.C1CommandLink22.Command = Me.打印
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.预览
        Me.C1CommandLink7.SortOrder = 1
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.刷新
        Me.C1CommandLink10.Delimiter = True
        Me.C1CommandLink10.SortOrder = 2
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.最前
        Me.C1CommandLink12.Delimiter = True
        Me.C1CommandLink12.SortOrder = 3
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.上一
        Me.C1CommandLink9.SortOrder = 4
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.下一
        Me.C1CommandLink13.SortOrder = 5
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.最后
        Me.C1CommandLink16.SortOrder = 6
        '
        'C1CommandLink23
        '
        Me.C1CommandLink23.Command = Me.格式
        Me.C1CommandLink23.Delimiter = True
        Me.C1CommandLink23.SortOrder = 8
        '
        'C1CommandLink28
        '
        Me.C1CommandLink28.Command = Me.设置
        Me.C1CommandLink28.SortOrder = 9
        '
        'C1CommandLink31
        '
        Me.C1CommandLink31.Command = Me.项目
        Me.C1CommandLink31.SortOrder = 10
        '
        'C1CommandLink36
        '
        Me.C1CommandLink36.Command = Me.月份
        Me.C1CommandLink36.SortOrder = 11
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.人均
        Me.C1CommandLink2.SortOrder = 12
        '
        'C1CommandLink20
        '
        Me.C1CommandLink20.Command = Me.排序
        Me.C1CommandLink20.Delimiter = True
        Me.C1CommandLink20.SortOrder = 13
        '
        'C1CommandLink30
        '
        Me.C1CommandLink30.Command = Me.过滤
        Me.C1CommandLink30.SortOrder = 14
        '
        'C1CommandLink19
        '
        Me.C1CommandLink19.Command = Me.列属性
        Me.C1CommandLink19.SortOrder = 15
        '
        'C1MainMenu1
        '
        Me.C1MainMenu1.AccessibleName = "Menu Bar"
        Me.C1MainMenu1.CommandHolder = Me.C1CommandHolder1
        Me.C1MainMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink3, Me.C1CommandLink4})
        Me.C1MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.C1MainMenu1.Name = "C1MainMenu1"
        Me.C1MainMenu1.Size = New System.Drawing.Size(1284, 25)
        Me.C1MainMenu1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.cmdfile
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.cmdedit
        Me.C1CommandLink3.SortOrder = 1
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.操作
        Me.C1CommandLink4.SortOrder = 2
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowEditing = False
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.AutoResize = False
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid1.ColumnInfo = "0,0,0,0,0,0,Columns:"
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid1.Location = New System.Drawing.Point(0, 70)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 13
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.MaxSize = 20
        Me.C1FlexGrid1.Rows.MinSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid1.Size = New System.Drawing.Size(1284, 430)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 6
        '
        'C1CommandLink17
        '
        Me.C1CommandLink17.Command = Me.邮件
        Me.C1CommandLink17.Delimiter = True
        Me.C1CommandLink17.SortOrder = 7
        '
        '邮件
        '
        Me.邮件.ImageIndex = 24
        Me.邮件.Name = "邮件"
        Me.邮件.Text = "邮件"
        Me.邮件.Visible = False
        '
        'Frm工资报表
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1284, 500)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.Controls.Add(Me.C1MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm工资报表"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "工资数据录入"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdfile As C1.Win.C1Command.C1CommandMenu
End Class
