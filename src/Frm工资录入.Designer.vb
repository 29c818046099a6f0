<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm工资录入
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm工资录入))
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.cmdfile = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.保存 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink
        Me.取消 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink
        Me.导入 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink
        Me.导出 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
        Me.关闭 = New C1.Win.C1Command.C1Command
        Me.cmdedit = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
        Me.查找和替换 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink
        Me.排序 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.过滤 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink18 = New C1.Win.C1Command.C1CommandLink
        Me.列属性 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink38 = New C1.Win.C1Command.C1CommandLink
        Me.冻结列 = New C1.Win.C1Command.C1Command
        Me.计算器 = New C1.Win.C1Command.C1Command
        Me.替换 = New C1.Win.C1Command.C1Command
        Me.操作 = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink37 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.导入计件工资合计 = New C1.Win.C1Command.C1Command
        Me.部门导航 = New C1.Win.C1Command.C1Command
        Me.新增 = New C1.Win.C1Command.C1Command
        Me.删除 = New C1.Win.C1Command.C1Command
        Me.刷新 = New C1.Win.C1Command.C1Command
        Me.计算 = New C1.Win.C1Command.C1Command
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink22 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink23 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink20 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink21 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink24 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink27 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink25 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink17 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink19 = New C1.Win.C1Command.C1CommandLink
        Me.C1MainMenu1 = New C1.Win.C1Command.C1MainMenu
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.AxScriptControl1 = New AxMSScriptControl.AxScriptControl
        Me.CmbGx = New C1.Win.C1Input.C1DropDownControl
        Me.CmbCp = New C1.Win.C1Input.C1DropDownControl
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxScriptControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbGx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbCp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.cmdfile)
        Me.C1CommandHolder1.Commands.Add(Me.保存)
        Me.C1CommandHolder1.Commands.Add(Me.取消)
        Me.C1CommandHolder1.Commands.Add(Me.关闭)
        Me.C1CommandHolder1.Commands.Add(Me.cmdedit)
        Me.C1CommandHolder1.Commands.Add(Me.计算器)
        Me.C1CommandHolder1.Commands.Add(Me.导入)
        Me.C1CommandHolder1.Commands.Add(Me.导出)
        Me.C1CommandHolder1.Commands.Add(Me.查找和替换)
        Me.C1CommandHolder1.Commands.Add(Me.替换)
        Me.C1CommandHolder1.Commands.Add(Me.冻结列)
        Me.C1CommandHolder1.Commands.Add(Me.过滤)
        Me.C1CommandHolder1.Commands.Add(Me.列属性)
        Me.C1CommandHolder1.Commands.Add(Me.操作)
        Me.C1CommandHolder1.Commands.Add(Me.部门导航)
        Me.C1CommandHolder1.Commands.Add(Me.新增)
        Me.C1CommandHolder1.Commands.Add(Me.删除)
        Me.C1CommandHolder1.Commands.Add(Me.排序)
        Me.C1CommandHolder1.Commands.Add(Me.刷新)
        Me.C1CommandHolder1.Commands.Add(Me.计算)
        Me.C1CommandHolder1.Commands.Add(Me.导入计件工资合计)
        Me.C1CommandHolder1.ImageList = Me.ImageList1
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'cmdfile
        '
        Me.cmdfile.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink2, Me.C1CommandLink9, Me.C1CommandLink10, Me.C1CommandLink11, Me.C1CommandLink14})
        Me.cmdfile.HideNonRecentLinks = False
        Me.cmdfile.Name = "cmdfile"
        Me.cmdfile.Text = "文件(&F)"
        Me.cmdfile.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.保存
        '
        '保存
        '
        Me.保存.ImageIndex = 5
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
        Me.取消.ImageIndex = 8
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
        Me.导入.ImageIndex = 3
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
        Me.导出.ImageIndex = 4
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
        'cmdedit
        '
        Me.cmdedit.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink12, Me.C1CommandLink16, Me.C1CommandLink5, Me.C1CommandLink18, Me.C1CommandLink38})
        Me.cmdedit.HideNonRecentLinks = False
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Text = "编辑(&E)"
        Me.cmdedit.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.查找和替换
        '
        '查找和替换
        '
        Me.查找和替换.ImageIndex = 6
        Me.查找和替换.Name = "查找和替换"
        Me.查找和替换.Text = "查找和替换"
        Me.查找和替换.ToolTipText = "查找和替换"
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.排序
        Me.C1CommandLink16.Delimiter = True
        Me.C1CommandLink16.SortOrder = 1
        '
        '排序
        '
        Me.排序.ImageIndex = 17
        Me.排序.Name = "排序"
        Me.排序.Text = "排序"
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.过滤
        Me.C1CommandLink5.SortOrder = 2
        '
        '过滤
        '
        Me.过滤.ImageIndex = 16
        Me.过滤.Name = "过滤"
        Me.过滤.Text = "过滤"
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.列属性
        Me.C1CommandLink18.SortOrder = 3
        '
        '列属性
        '
        Me.列属性.ImageIndex = 13
        Me.列属性.Name = "列属性"
        Me.列属性.Text = "列属性"
        '
        'C1CommandLink38
        '
        Me.C1CommandLink38.Command = Me.冻结列
        Me.C1CommandLink38.Delimiter = True
        Me.C1CommandLink38.SortOrder = 4
        '
        '冻结列
        '
        Me.冻结列.Name = "冻结列"
        Me.冻结列.Text = "冻结列"
        '
        '计算器
        '
        Me.计算器.ImageIndex = 33
        Me.计算器.Name = "计算器"
        Me.计算器.Text = "计算器"
        '
        '替换
        '
        Me.替换.Name = "替换"
        Me.替换.Text = "替换"
        '
        '操作
        '
        Me.操作.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink37, Me.C1CommandLink8})
        Me.操作.HideNonRecentLinks = False
        Me.操作.Name = "操作"
        Me.操作.Text = "操作(&O)"
        Me.操作.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink37
        '
        Me.C1CommandLink37.Command = Me.计算器
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.导入计件工资合计
        Me.C1CommandLink8.SortOrder = 1
        '
        '导入计件工资合计
        '
        Me.导入计件工资合计.ImageIndex = 22
        Me.导入计件工资合计.Name = "导入计件工资合计"
        Me.导入计件工资合计.Text = "导入计件工资合计"
        Me.导入计件工资合计.Visible = False
        '
        '部门导航
        '
        Me.部门导航.Name = "部门导航"
        Me.部门导航.Text = "部门导航"
        '
        '新增
        '
        Me.新增.ImageIndex = 20
        Me.新增.Name = "新增"
        Me.新增.Text = "新增"
        Me.新增.Visible = False
        '
        '删除
        '
        Me.删除.ImageIndex = 19
        Me.删除.Name = "删除"
        Me.删除.Text = "删除"
        Me.删除.Visible = False
        '
        '刷新
        '
        Me.刷新.ImageIndex = 15
        Me.刷新.Name = "刷新"
        Me.刷新.Text = "刷新"
        '
        '计算
        '
        Me.计算.ImageIndex = 21
        Me.计算.Name = "计算"
        Me.计算.Text = "计算"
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
        Me.ImageList1.Images.SetKeyName(11, "下一.png")
        Me.ImageList1.Images.SetKeyName(12, "最后.png")
        Me.ImageList1.Images.SetKeyName(13, "列属性.png")
        Me.ImageList1.Images.SetKeyName(14, "排序.png")
        Me.ImageList1.Images.SetKeyName(15, "刷新.png")
        Me.ImageList1.Images.SetKeyName(16, "过滤.png")
        Me.ImageList1.Images.SetKeyName(17, "排序.png")
        Me.ImageList1.Images.SetKeyName(18, "设置.png")
        Me.ImageList1.Images.SetKeyName(19, "删除.png")
        Me.ImageList1.Images.SetKeyName(20, "新增.png")
        Me.ImageList1.Images.SetKeyName(21, "计算器.png")
        Me.ImageList1.Images.SetKeyName(22, "计件.png")
        '
        'C1CommandDock1
        '
        Me.C1CommandDock1.AutoSize = False
        Me.C1CommandDock1.BackColor = System.Drawing.SystemColors.Control
        Me.C1CommandDock1.Controls.Add(Me.C1ToolBar1)
        Me.C1CommandDock1.Id = 1
        Me.C1CommandDock1.Location = New System.Drawing.Point(0, 25)
        Me.C1CommandDock1.Name = "C1CommandDock1"
        Me.C1CommandDock1.Size = New System.Drawing.Size(1027, 44)
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "Tool Bar"
        Me.C1ToolBar1.ButtonLayoutHorz = C1.Win.C1Command.ButtonLayoutEnum.TextBelow
        Me.C1ToolBar1.ButtonLookHorz = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1ToolBar1.ButtonWidth = 56
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink22, Me.C1CommandLink23, Me.C1CommandLink6, Me.C1CommandLink20, Me.C1CommandLink21, Me.C1CommandLink24, Me.C1CommandLink27, Me.C1CommandLink7, Me.C1CommandLink13, Me.C1CommandLink25, Me.C1CommandLink15, Me.C1CommandLink17, Me.C1CommandLink19})
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.C1ToolBar1.Movable = False
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(730, 43)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        Me.C1ToolBar1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1ToolBar1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink22
        '
        Me.C1CommandLink22.Command = Me.保存
        '
        'C1CommandLink23
        '
        Me.C1CommandLink23.Command = Me.取消
        Me.C1CommandLink23.SortOrder = 1
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.刷新
        Me.C1CommandLink6.Delimiter = True
        Me.C1CommandLink6.SortOrder = 2
        '
        'C1CommandLink20
        '
        Me.C1CommandLink20.Command = Me.新增
        Me.C1CommandLink20.SortOrder = 3
        '
        'C1CommandLink21
        '
        Me.C1CommandLink21.Command = Me.删除
        Me.C1CommandLink21.SortOrder = 4
        '
        'C1CommandLink24
        '
        Me.C1CommandLink24.Command = Me.导入
        Me.C1CommandLink24.Delimiter = True
        Me.C1CommandLink24.SortOrder = 5
        '
        'C1CommandLink27
        '
        Me.C1CommandLink27.Command = Me.导出
        Me.C1CommandLink27.SortOrder = 6
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.查找和替换
        Me.C1CommandLink7.Delimiter = True
        Me.C1CommandLink7.SortOrder = 7
        Me.C1CommandLink7.Text = "查找"
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.计算
        Me.C1CommandLink13.SortOrder = 8
        '
        'C1CommandLink25
        '
        Me.C1CommandLink25.Command = Me.导入计件工资合计
        Me.C1CommandLink25.Delimiter = True
        Me.C1CommandLink25.SortOrder = 9
        Me.C1CommandLink25.Text = "计件"
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.排序
        Me.C1CommandLink15.Delimiter = True
        Me.C1CommandLink15.SortOrder = 10
        '
        'C1CommandLink17
        '
        Me.C1CommandLink17.Command = Me.过滤
        Me.C1CommandLink17.SortOrder = 11
        '
        'C1CommandLink19
        '
        Me.C1CommandLink19.Command = Me.列属性
        Me.C1CommandLink19.SortOrder = 12
        '
        'C1MainMenu1
        '
        Me.C1MainMenu1.AccessibleName = "Menu Bar"
        Me.C1MainMenu1.CommandHolder = Me.C1CommandHolder1
        Me.C1MainMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink3, Me.C1CommandLink4})
        Me.C1MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.C1MainMenu1.Name = "C1MainMenu1"
        Me.C1MainMenu1.Size = New System.Drawing.Size(1027, 25)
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
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.AutoResize = False
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.C1FlexGrid1.ColumnInfo = "0,0,0,0,0,0,Columns:"
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid
        Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1FlexGrid1.Location = New System.Drawing.Point(0, 69)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 13
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.MaxSize = 20
        Me.C1FlexGrid1.Rows.MinSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.C1FlexGrid1.Size = New System.Drawing.Size(1027, 481)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 6
        Me.C1FlexGrid1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'AxScriptControl1
        '
        Me.AxScriptControl1.Enabled = True
        Me.AxScriptControl1.Location = New System.Drawing.Point(791, 240)
        Me.AxScriptControl1.Name = "AxScriptControl1"
        Me.AxScriptControl1.OcxState = CType(resources.GetObject("AxScriptControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxScriptControl1.Size = New System.Drawing.Size(38, 38)
        Me.AxScriptControl1.TabIndex = 11
        '
        'CmbGx
        '
        Me.CmbGx.Location = New System.Drawing.Point(436, 290)
        Me.CmbGx.Name = "CmbGx"
        Me.CmbGx.Size = New System.Drawing.Size(155, 21)
        Me.CmbGx.TabIndex = 157
        Me.CmbGx.Tag = Nothing
        Me.CmbGx.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.CmbGx.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'CmbCp
        '
        Me.CmbCp.Location = New System.Drawing.Point(436, 240)
        Me.CmbCp.Name = "CmbCp"
        Me.CmbCp.Size = New System.Drawing.Size(155, 21)
        Me.CmbCp.TabIndex = 156
        Me.CmbCp.Tag = Nothing
        Me.CmbCp.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.CmbCp.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Frm工资录入
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1027, 550)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.Controls.Add(Me.AxScriptControl1)
        Me.Controls.Add(Me.CmbGx)
        Me.Controls.Add(Me.CmbCp)
        Me.Controls.Add(Me.C1MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm工资录入"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "工资录入"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxScriptControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbGx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbCp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdfile As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 保存 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 取消 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink14 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 关闭 As C1.Win.C1Command.C1Command
    Friend WithEvents cmdedit As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents 计算器 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandDock1 As C1.Win.C1Command.C1CommandDock
    Friend WithEvents C1ToolBar1 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandLink22 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink23 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1MainMenu1 As C1.Win.C1Command.C1MainMenu
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 导入 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 导出 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 查找和替换 As C1.Win.C1Command.C1Command
    Friend WithEvents 替换 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink38 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 冻结列 As C1.Win.C1Command.C1Command
    Friend WithEvents 过滤 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink18 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 列属性 As C1.Win.C1Command.C1Command
    Friend WithEvents 操作 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink37 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink24 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink27 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 部门导航 As C1.Win.C1Command.C1Command
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents 新增 As C1.Win.C1Command.C1Command
    Friend WithEvents 删除 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink15 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 排序 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink17 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink19 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink16 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents AxScriptControl1 As AxMSScriptControl.AxScriptControl
    Friend WithEvents 刷新 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink20 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink21 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents CmbGx As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents CmbCp As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 计算 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink13 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 导入计件工资合计 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink25 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
