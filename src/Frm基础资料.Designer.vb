<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm基础资料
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm基础资料))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
        Me.C1ContextMenu1 = New C1.Win.C1Command.C1ContextMenu()
        Me.C1CommandLink17 = New C1.Win.C1Command.C1CommandLink()
        Me.新增分类 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink28 = New C1.Win.C1Command.C1CommandLink()
        Me.修改分类 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink29 = New C1.Win.C1Command.C1CommandLink()
        Me.删除分类 = New C1.Win.C1Command.C1Command()
        Me.文件 = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink()
        Me.保存 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink()
        Me.取消 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink()
        Me.导入 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink()
        Me.导出 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink()
        Me.关闭 = New C1.Win.C1Command.C1Command()
        Me.编辑 = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink()
        Me.查找 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink()
        Me.替换 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink26 = New C1.Win.C1Command.C1CommandLink()
        Me.排序 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink()
        Me.过滤 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink18 = New C1.Win.C1Command.C1CommandLink()
        Me.列属性 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink38 = New C1.Win.C1Command.C1CommandLink()
        Me.冻结列 = New C1.Win.C1Command.C1Command()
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
        Me.新增 = New C1.Win.C1Command.C1Command()
        Me.修改 = New C1.Win.C1Command.C1Command()
        Me.删除 = New C1.Win.C1Command.C1Command()
        Me.打印预览 = New C1.Win.C1Command.C1Command()
        Me.打印 = New C1.Win.C1Command.C1Command()
        Me.上移 = New C1.Win.C1Command.C1Command()
        Me.下移 = New C1.Win.C1Command.C1Command()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock()
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar()
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink24 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink27 = New C1.Win.C1Command.C1CommandLink()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.C1FlexGrid1)
        Me.SplitContainer1.Size = New System.Drawing.Size(710, 388)
        Me.SplitContainer1.SplitterDistance = 184
        Me.SplitContainer1.TabIndex = 0
        '
        'TreeView1
        '
        Me.C1CommandHolder1.SetC1ContextMenu(Me.TreeView1, Me.C1ContextMenu1)
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(184, 388)
        Me.TreeView1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TreeView1, "单击右键展开操作菜单")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "(49,48).png")
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid1.Location = New System.Drawing.Point(0, 0)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.MaxSize = 20
        Me.C1FlexGrid1.Rows.MinSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid1.ShowSort = False
        Me.C1FlexGrid1.ShowThemedHeaders = C1.Win.C1FlexGrid.ShowThemedHeadersEnum.Both
        Me.C1FlexGrid1.Size = New System.Drawing.Size(522, 388)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 13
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
        Me.C1CommandHolder1.Commands.Add(Me.排序)
        Me.C1CommandHolder1.Commands.Add(Me.过滤)
        Me.C1CommandHolder1.Commands.Add(Me.列属性)
        Me.C1CommandHolder1.Commands.Add(Me.冻结列)
        Me.C1CommandHolder1.Commands.Add(Me.操作)
        Me.C1CommandHolder1.Commands.Add(Me.显示导航窗口)
        Me.C1CommandHolder1.Commands.Add(Me.员工职员代码规则设置)
        Me.C1CommandHolder1.Commands.Add(Me.批量修改)
        Me.C1CommandHolder1.Commands.Add(Me.样式)
        Me.C1CommandHolder1.Commands.Add(Me.显示受训员工)
        Me.C1CommandHolder1.Commands.Add(Me.不显示受训员工)
        Me.C1CommandHolder1.Commands.Add(Me.缩略图)
        Me.C1CommandHolder1.Commands.Add(Me.列表)
        Me.C1CommandHolder1.Commands.Add(Me.新增)
        Me.C1CommandHolder1.Commands.Add(Me.修改)
        Me.C1CommandHolder1.Commands.Add(Me.删除)
        Me.C1CommandHolder1.Commands.Add(Me.打印预览)
        Me.C1CommandHolder1.Commands.Add(Me.打印)
        Me.C1CommandHolder1.Commands.Add(Me.上移)
        Me.C1CommandHolder1.Commands.Add(Me.下移)
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu1)
        Me.C1CommandHolder1.Commands.Add(Me.新增分类)
        Me.C1CommandHolder1.Commands.Add(Me.修改分类)
        Me.C1CommandHolder1.Commands.Add(Me.删除分类)
        Me.C1CommandHolder1.ImageList = Me.ImageList2
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'C1ContextMenu1
        '
        Me.C1ContextMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink17, Me.C1CommandLink28, Me.C1CommandLink29})
        Me.C1ContextMenu1.Name = "C1ContextMenu1"
        Me.C1ContextMenu1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
        Me.C1ContextMenu1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'C1CommandLink17
        '
        Me.C1CommandLink17.Command = Me.新增分类
        '
        '新增分类
        '
        Me.新增分类.Name = "新增分类"
        Me.新增分类.Text = "新增分类"
        '
        'C1CommandLink28
        '
        Me.C1CommandLink28.Command = Me.修改分类
        Me.C1CommandLink28.SortOrder = 1
        '
        '修改分类
        '
        Me.修改分类.Name = "修改分类"
        Me.修改分类.Text = "修改分类"
        '
        'C1CommandLink29
        '
        Me.C1CommandLink29.Command = Me.删除分类
        Me.C1CommandLink29.SortOrder = 2
        '
        '删除分类
        '
        Me.删除分类.Name = "删除分类"
        Me.删除分类.Text = "删除分类"
        '
        '文件
        '
        Me.文件.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink2, Me.C1CommandLink9, Me.C1CommandLink10, Me.C1CommandLink11, Me.C1CommandLink14})
        Me.文件.HideNonRecentLinks = False
        Me.文件.Name = "文件"
        Me.文件.Text = "文件(&F)"
        Me.文件.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.保存
        '
        '保存
        '
        Me.保存.ImageIndex = 2
        Me.保存.Name = "保存"
        Me.保存.Text = "保存"
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.取消
        Me.C1CommandLink9.SortOrder = 1
        '
        '取消
        '
        Me.取消.ImageIndex = 3
        Me.取消.Name = "取消"
        Me.取消.Text = "取消"
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.导入
        Me.C1CommandLink10.Delimiter = True
        Me.C1CommandLink10.SortOrder = 2
        '
        '导入
        '
        Me.导入.ImageIndex = 0
        Me.导入.Name = "导入"
        Me.导入.Text = "导入"
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.导出
        Me.C1CommandLink11.SortOrder = 3
        '
        '导出
        '
        Me.导出.ImageIndex = 1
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
        '编辑
        '
        Me.编辑.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink12, Me.C1CommandLink13, Me.C1CommandLink26, Me.C1CommandLink5, Me.C1CommandLink18, Me.C1CommandLink38})
        Me.编辑.HideNonRecentLinks = False
        Me.编辑.Name = "编辑"
        Me.编辑.Text = "编辑(&E)"
        Me.编辑.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.查找
        '
        '查找
        '
        Me.查找.Name = "查找"
        Me.查找.Text = "查找"
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.替换
        Me.C1CommandLink13.SortOrder = 1
        '
        '替换
        '
        Me.替换.Name = "替换"
        Me.替换.Text = "替换"
        '
        'C1CommandLink26
        '
        Me.C1CommandLink26.Command = Me.排序
        Me.C1CommandLink26.SortOrder = 2
        '
        '排序
        '
        Me.排序.Name = "排序"
        Me.排序.Text = "排序"
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.过滤
        Me.C1CommandLink5.SortOrder = 3
        '
        '过滤
        '
        Me.过滤.Name = "过滤"
        Me.过滤.Text = "过滤"
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.列属性
        Me.C1CommandLink18.SortOrder = 4
        '
        '列属性
        '
        Me.列属性.Name = "列属性"
        Me.列属性.Text = "列属性"
        '
        'C1CommandLink38
        '
        Me.C1CommandLink38.Command = Me.冻结列
        Me.C1CommandLink38.SortOrder = 5
        '
        '冻结列
        '
        Me.冻结列.Name = "冻结列"
        Me.冻结列.Text = "冻结列"
        '
        '操作
        '
        Me.操作.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink6, Me.C1CommandLink16, Me.C1CommandLink21, Me.C1CommandLink22})
        Me.操作.HideNonRecentLinks = False
        Me.操作.Name = "操作"
        Me.操作.Text = "操作(&O)"
        Me.操作.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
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
        Me.样式.ShowToolTips = True
        Me.样式.Text = "样式"
        Me.样式.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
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
        '新增
        '
        Me.新增.ImageIndex = 5
        Me.新增.Name = "新增"
        Me.新增.Text = "新增"
        '
        '修改
        '
        Me.修改.Name = "修改"
        Me.修改.Text = "修改"
        '
        '删除
        '
        Me.删除.ImageIndex = 4
        Me.删除.Name = "删除"
        Me.删除.Text = "删除"
        '
        '打印预览
        '
        Me.打印预览.Name = "打印预览"
        Me.打印预览.Text = "打印预览"
        '
        '打印
        '
        Me.打印.Name = "打印"
        Me.打印.Text = "打印"
        '
        '上移
        '
        Me.上移.ImageIndex = 6
        Me.上移.Name = "上移"
        Me.上移.Text = "上移"
        '
        '下移
        '
        Me.下移.ImageIndex = 7
        Me.下移.Name = "下移"
        Me.下移.Text = "下移"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "导入.png")
        Me.ImageList2.Images.SetKeyName(1, "导出.png")
        Me.ImageList2.Images.SetKeyName(2, "保存.png")
        Me.ImageList2.Images.SetKeyName(3, "取消.png")
        Me.ImageList2.Images.SetKeyName(4, "删除.png")
        Me.ImageList2.Images.SetKeyName(5, "新增.png")
        Me.ImageList2.Images.SetKeyName(6, "上移.png")
        Me.ImageList2.Images.SetKeyName(7, "下移.png")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(710, 388)
        Me.Panel1.TabIndex = 3
        '
        'C1CommandDock1
        '
        Me.C1CommandDock1.AutoSize = False
        Me.C1CommandDock1.BackColor = System.Drawing.SystemColors.Control
        Me.C1CommandDock1.Controls.Add(Me.C1ToolBar1)
        Me.C1CommandDock1.Id = 1
        Me.C1CommandDock1.Location = New System.Drawing.Point(0, 0)
        Me.C1CommandDock1.Name = "C1CommandDock1"
        Me.C1CommandDock1.Size = New System.Drawing.Size(710, 44)
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "Tool Bar"
        Me.C1ToolBar1.ButtonLayoutHorz = C1.Win.C1Command.ButtonLayoutEnum.TextBelow
        Me.C1ToolBar1.ButtonLookHorz = CType((C1.Win.C1Command.ButtonLookFlags.Image Or C1.Win.C1Command.ButtonLookFlags.Text), C1.Win.C1Command.ButtonLookFlags)
        Me.C1ToolBar1.ButtonWidth = 56
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink7, Me.C1CommandLink15, Me.C1CommandLink4, Me.C1CommandLink8, Me.C1CommandLink1, Me.C1CommandLink3, Me.C1CommandLink24, Me.C1CommandLink27})
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.C1ToolBar1.Movable = False
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(450, 43)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        Me.C1ToolBar1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
        Me.C1ToolBar1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.新增
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.删除
        Me.C1CommandLink15.SortOrder = 1
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.上移
        Me.C1CommandLink4.SortOrder = 2
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.下移
        Me.C1CommandLink8.SortOrder = 3
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.保存
        Me.C1CommandLink1.Delimiter = True
        Me.C1CommandLink1.SortOrder = 4
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.取消
        Me.C1CommandLink3.SortOrder = 5
        '
        'C1CommandLink24
        '
        Me.C1CommandLink24.Command = Me.导入
        Me.C1CommandLink24.Delimiter = True
        Me.C1CommandLink24.SortOrder = 6
        '
        'C1CommandLink27
        '
        Me.C1CommandLink27.Command = Me.导出
        Me.C1CommandLink27.SortOrder = 7
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Frm基础资料
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(710, 432)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm基础资料"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "基础资料"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents 文件 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 保存 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 取消 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 导入 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 导出 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink14 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 关闭 As C1.Win.C1Command.C1Command
    Friend WithEvents 编辑 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 查找 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink13 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 替换 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink26 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 排序 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 过滤 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink18 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 列属性 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink38 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 冻结列 As C1.Win.C1Command.C1Command
    Friend WithEvents 操作 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 显示导航窗口 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink16 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 员工职员代码规则设置 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink21 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 批量修改 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink22 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 样式 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink19 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 显示受训员工 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink20 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 不显示受训员工 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink25 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 缩略图 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink23 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 列表 As C1.Win.C1Command.C1Command
    Friend WithEvents 新增 As C1.Win.C1Command.C1Command
    Friend WithEvents 修改 As C1.Win.C1Command.C1Command
    Friend WithEvents 删除 As C1.Win.C1Command.C1Command
    Friend WithEvents 打印预览 As C1.Win.C1Command.C1Command
    Friend WithEvents 打印 As C1.Win.C1Command.C1Command
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents C1CommandDock1 As C1.Win.C1Command.C1CommandDock
    Friend WithEvents C1ToolBar1 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink15 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink24 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink27 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 上移 As C1.Win.C1Command.C1Command
    Friend WithEvents 下移 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1ContextMenu1 As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents C1CommandLink17 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 新增分类 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink28 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 修改分类 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink29 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 删除分类 As C1.Win.C1Command.C1Command
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
End Class
