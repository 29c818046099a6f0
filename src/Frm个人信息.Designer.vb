Partial Class Frm个人信息
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm个人信息))
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.C1FlexGrid2 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.BtnNew1 = New C1.Win.C1Input.C1Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.C1FlexGrid3 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.BtnNew2 = New C1.Win.C1Input.C1Button
        Me.BtnDel2 = New C1.Win.C1Input.C1Button
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.C1FlexGrid4 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.C1FlexGrid5 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.C1FlexGrid6 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.C1FlexGrid7 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.C1FlexGrid8 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.C1FlexGrid9 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.C1FlexGrid10 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.C1FlexGrid11 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.日期 = New C1.Win.C1Input.C1DateEdit
        Me.部门 = New C1.Win.C1Input.C1DropDownControl
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.cmdfile = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink19 = New C1.Win.C1Command.C1CommandLink
        Me.保存 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink
        Me.取消 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
        Me.关闭 = New C1.Win.C1Command.C1Command
        Me.cmdedit = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
        Me.第一 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.上一 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink
        Me.下一 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink
        Me.最后 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.基础资料 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink
        Me.人事项目公式 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.生成职员档案表 = New C1.Win.C1Command.C1Command
        Me.添加相片 = New C1.Win.C1Command.C1Command
        Me.删除相片 = New C1.Win.C1Command.C1Command
        Me.导出相片 = New C1.Win.C1Command.C1Command
        Me.相片 = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink18 = New C1.Win.C1Command.C1CommandLink
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock
        Me.AxScriptControl1 = New AxMSScriptControl.AxScriptControl
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink23 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink17 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink25 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink26 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink32 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.C1MainMenu1 = New C1.Win.C1Command.C1MainMenu
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.Panel1 = New System.Windows.Forms.Panel
        Dim BtnDel1 As C1.Win.C1Input.C1Button = New C1.Win.C1Input.C1Button
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.C1FlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.C1FlexGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.C1FlexGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.C1FlexGrid5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.C1FlexGrid6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.C1FlexGrid7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.C1FlexGrid8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        CType(Me.C1FlexGrid9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage11.SuspendLayout()
        CType(Me.C1FlexGrid10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage12.SuspendLayout()
        CType(Me.C1FlexGrid11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.日期, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.部门, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        CType(Me.AxScriptControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnDel1
        '
        BtnDel1.Location = New System.Drawing.Point(668, 202)
        BtnDel1.Name = "BtnDel1"
        BtnDel1.Size = New System.Drawing.Size(61, 23)
        BtnDel1.TabIndex = 20
        BtnDel1.Text = "删除"
        BtnDel1.UseVisualStyleBackColor = True
        BtnDel1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler BtnDel1.Click, AddressOf Me.BtnDel1_Click
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.C1FlexGrid1.Location = New System.Drawing.Point(3, 17)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 0
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.Fixed = 0
        Me.C1FlexGrid1.Rows.MaxSize = 22
        Me.C1FlexGrid1.Rows.MinSize = 22
        Me.C1FlexGrid1.Size = New System.Drawing.Size(626, 154)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 17)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(756, 259)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.C1FlexGrid2)
        Me.TabPage3.Controls.Add(Me.BtnNew1)
        Me.TabPage3.Controls.Add(BtnDel1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(748, 234)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "个人经历"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'C1FlexGrid2
        '
        Me.C1FlexGrid2.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.C1FlexGrid2.ColumnInfo = resources.GetString("C1FlexGrid2.ColumnInfo")
        Me.C1FlexGrid2.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1FlexGrid2.ExtendLastCol = True
        Me.C1FlexGrid2.Location = New System.Drawing.Point(3, 3)
        Me.C1FlexGrid2.Name = "C1FlexGrid2"
        Me.C1FlexGrid2.Rows.Count = 1
        Me.C1FlexGrid2.Rows.DefaultSize = 18
        Me.C1FlexGrid2.Size = New System.Drawing.Size(742, 188)
        Me.C1FlexGrid2.StyleInfo = resources.GetString("C1FlexGrid2.StyleInfo")
        Me.C1FlexGrid2.TabIndex = 1
        Me.C1FlexGrid2.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'BtnNew1
        '
        Me.BtnNew1.Location = New System.Drawing.Point(594, 202)
        Me.BtnNew1.Name = "BtnNew1"
        Me.BtnNew1.Size = New System.Drawing.Size(61, 23)
        Me.BtnNew1.TabIndex = 19
        Me.BtnNew1.Text = "新增"
        Me.BtnNew1.UseVisualStyleBackColor = True
        Me.BtnNew1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.C1FlexGrid3)
        Me.TabPage4.Controls.Add(Me.BtnNew2)
        Me.TabPage4.Controls.Add(Me.BtnDel2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(748, 234)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "社会关系"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'C1FlexGrid3
        '
        Me.C1FlexGrid3.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.C1FlexGrid3.ColumnInfo = resources.GetString("C1FlexGrid3.ColumnInfo")
        Me.C1FlexGrid3.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1FlexGrid3.ExtendLastCol = True
        Me.C1FlexGrid3.Location = New System.Drawing.Point(3, 3)
        Me.C1FlexGrid3.Name = "C1FlexGrid3"
        Me.C1FlexGrid3.Rows.Count = 1
        Me.C1FlexGrid3.Rows.DefaultSize = 18
        Me.C1FlexGrid3.Size = New System.Drawing.Size(742, 188)
        Me.C1FlexGrid3.StyleInfo = resources.GetString("C1FlexGrid3.StyleInfo")
        Me.C1FlexGrid3.TabIndex = 2
        Me.C1FlexGrid3.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'BtnNew2
        '
        Me.BtnNew2.Location = New System.Drawing.Point(594, 202)
        Me.BtnNew2.Name = "BtnNew2"
        Me.BtnNew2.Size = New System.Drawing.Size(61, 23)
        Me.BtnNew2.TabIndex = 21
        Me.BtnNew2.Text = "新增"
        Me.BtnNew2.UseVisualStyleBackColor = True
        Me.BtnNew2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnDel2
        '
        Me.BtnDel2.Location = New System.Drawing.Point(668, 202)
        Me.BtnDel2.Name = "BtnDel2"
        Me.BtnDel2.Size = New System.Drawing.Size(61, 23)
        Me.BtnDel2.TabIndex = 22
        Me.BtnDel2.Text = "删除"
        Me.BtnDel2.UseVisualStyleBackColor = True
        Me.BtnDel2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.C1FlexGrid4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(748, 234)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "证照列表"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'C1FlexGrid4
        '
        Me.C1FlexGrid4.AllowEditing = False
        Me.C1FlexGrid4.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid4.ColumnInfo = resources.GetString("C1FlexGrid4.ColumnInfo")
        Me.C1FlexGrid4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid4.ExtendLastCol = True
        Me.C1FlexGrid4.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid4.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1FlexGrid4.Location = New System.Drawing.Point(3, 3)
        Me.C1FlexGrid4.Name = "C1FlexGrid4"
        Me.C1FlexGrid4.Rows.Count = 1
        Me.C1FlexGrid4.Rows.DefaultSize = 18
        Me.C1FlexGrid4.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid4.Size = New System.Drawing.Size(742, 228)
        Me.C1FlexGrid4.StyleInfo = resources.GetString("C1FlexGrid4.StyleInfo")
        Me.C1FlexGrid4.TabIndex = 4
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.C1FlexGrid5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(748, 234)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "培训记录"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'C1FlexGrid5
        '
        Me.C1FlexGrid5.AllowEditing = False
        Me.C1FlexGrid5.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid5.ColumnInfo = resources.GetString("C1FlexGrid5.ColumnInfo")
        Me.C1FlexGrid5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid5.ExtendLastCol = True
        Me.C1FlexGrid5.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid5.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1FlexGrid5.Location = New System.Drawing.Point(3, 3)
        Me.C1FlexGrid5.Name = "C1FlexGrid5"
        Me.C1FlexGrid5.Rows.Count = 1
        Me.C1FlexGrid5.Rows.DefaultSize = 18
        Me.C1FlexGrid5.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid5.Size = New System.Drawing.Size(742, 228)
        Me.C1FlexGrid5.StyleInfo = resources.GetString("C1FlexGrid5.StyleInfo")
        Me.C1FlexGrid5.TabIndex = 4
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.C1FlexGrid6)
        Me.TabPage7.Location = New System.Drawing.Point(4, 21)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(748, 234)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "变动记录"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'C1FlexGrid6
        '
        Me.C1FlexGrid6.AllowEditing = False
        Me.C1FlexGrid6.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid6.ColumnInfo = resources.GetString("C1FlexGrid6.ColumnInfo")
        Me.C1FlexGrid6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid6.ExtendLastCol = True
        Me.C1FlexGrid6.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid6.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1FlexGrid6.Location = New System.Drawing.Point(3, 3)
        Me.C1FlexGrid6.Name = "C1FlexGrid6"
        Me.C1FlexGrid6.Rows.Count = 1
        Me.C1FlexGrid6.Rows.DefaultSize = 18
        Me.C1FlexGrid6.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid6.Size = New System.Drawing.Size(742, 228)
        Me.C1FlexGrid6.StyleInfo = resources.GetString("C1FlexGrid6.StyleInfo")
        Me.C1FlexGrid6.TabIndex = 5
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.C1FlexGrid7)
        Me.TabPage8.Location = New System.Drawing.Point(4, 21)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(748, 234)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "职称评定"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'C1FlexGrid7
        '
        Me.C1FlexGrid7.AllowEditing = False
        Me.C1FlexGrid7.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid7.ColumnInfo = resources.GetString("C1FlexGrid7.ColumnInfo")
        Me.C1FlexGrid7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid7.ExtendLastCol = True
        Me.C1FlexGrid7.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid7.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1FlexGrid7.Location = New System.Drawing.Point(3, 3)
        Me.C1FlexGrid7.Name = "C1FlexGrid7"
        Me.C1FlexGrid7.Rows.Count = 1
        Me.C1FlexGrid7.Rows.DefaultSize = 18
        Me.C1FlexGrid7.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid7.Size = New System.Drawing.Size(742, 228)
        Me.C1FlexGrid7.StyleInfo = resources.GetString("C1FlexGrid7.StyleInfo")
        Me.C1FlexGrid7.TabIndex = 6
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.C1FlexGrid8)
        Me.TabPage9.Location = New System.Drawing.Point(4, 21)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(748, 234)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "奖惩情况"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'C1FlexGrid8
        '
        Me.C1FlexGrid8.AllowEditing = False
        Me.C1FlexGrid8.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid8.ColumnInfo = resources.GetString("C1FlexGrid8.ColumnInfo")
        Me.C1FlexGrid8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid8.ExtendLastCol = True
        Me.C1FlexGrid8.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid8.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1FlexGrid8.Location = New System.Drawing.Point(3, 3)
        Me.C1FlexGrid8.Name = "C1FlexGrid8"
        Me.C1FlexGrid8.Rows.Count = 1
        Me.C1FlexGrid8.Rows.DefaultSize = 18
        Me.C1FlexGrid8.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid8.Size = New System.Drawing.Size(742, 228)
        Me.C1FlexGrid8.StyleInfo = resources.GetString("C1FlexGrid8.StyleInfo")
        Me.C1FlexGrid8.TabIndex = 7
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.C1FlexGrid9)
        Me.TabPage10.Location = New System.Drawing.Point(4, 21)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(748, 234)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "合同状态"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'C1FlexGrid9
        '
        Me.C1FlexGrid9.AllowEditing = False
        Me.C1FlexGrid9.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid9.ColumnInfo = resources.GetString("C1FlexGrid9.ColumnInfo")
        Me.C1FlexGrid9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid9.ExtendLastCol = True
        Me.C1FlexGrid9.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid9.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1FlexGrid9.Location = New System.Drawing.Point(0, 0)
        Me.C1FlexGrid9.Name = "C1FlexGrid9"
        Me.C1FlexGrid9.Rows.Count = 1
        Me.C1FlexGrid9.Rows.DefaultSize = 18
        Me.C1FlexGrid9.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid9.Size = New System.Drawing.Size(748, 234)
        Me.C1FlexGrid9.StyleInfo = resources.GetString("C1FlexGrid9.StyleInfo")
        Me.C1FlexGrid9.TabIndex = 8
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.C1FlexGrid10)
        Me.TabPage11.Location = New System.Drawing.Point(4, 21)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(748, 234)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "考评情况"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'C1FlexGrid10
        '
        Me.C1FlexGrid10.AllowEditing = False
        Me.C1FlexGrid10.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid10.ColumnInfo = resources.GetString("C1FlexGrid10.ColumnInfo")
        Me.C1FlexGrid10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid10.ExtendLastCol = True
        Me.C1FlexGrid10.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid10.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1FlexGrid10.Location = New System.Drawing.Point(0, 0)
        Me.C1FlexGrid10.Name = "C1FlexGrid10"
        Me.C1FlexGrid10.Rows.Count = 1
        Me.C1FlexGrid10.Rows.DefaultSize = 18
        Me.C1FlexGrid10.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid10.Size = New System.Drawing.Size(748, 234)
        Me.C1FlexGrid10.StyleInfo = resources.GetString("C1FlexGrid10.StyleInfo")
        Me.C1FlexGrid10.TabIndex = 8
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.C1FlexGrid11)
        Me.TabPage12.Location = New System.Drawing.Point(4, 21)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(748, 234)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "物品领用"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'C1FlexGrid11
        '
        Me.C1FlexGrid11.AllowEditing = False
        Me.C1FlexGrid11.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid11.ColumnInfo = resources.GetString("C1FlexGrid11.ColumnInfo")
        Me.C1FlexGrid11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid11.ExtendLastCol = True
        Me.C1FlexGrid11.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid11.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1FlexGrid11.Location = New System.Drawing.Point(0, 0)
        Me.C1FlexGrid11.Name = "C1FlexGrid11"
        Me.C1FlexGrid11.Rows.Count = 1
        Me.C1FlexGrid11.Rows.DefaultSize = 18
        Me.C1FlexGrid11.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid11.Size = New System.Drawing.Size(748, 234)
        Me.C1FlexGrid11.StyleInfo = resources.GetString("C1FlexGrid11.StyleInfo")
        Me.C1FlexGrid11.TabIndex = 8
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer3.Size = New System.Drawing.Size(762, 457)
        Me.SplitContainer3.SplitterDistance = 174
        Me.SplitContainer3.TabIndex = 6
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer4.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SplitContainer4.Panel1.Controls.Add(Me.GroupBox5)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer4.Size = New System.Drawing.Size(762, 174)
        Me.SplitContainer4.SplitterDistance = 632
        Me.SplitContainer4.TabIndex = 4
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox5.Controls.Add(Me.C1FlexGrid1)
        Me.GroupBox5.Controls.Add(Me.ComboBox1)
        Me.GroupBox5.Controls.Add(Me.日期)
        Me.GroupBox5.Controls.Add(Me.部门)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(632, 174)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "基本信息"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(40, 50)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox1.TabIndex = 1
        '
        '日期
        '
        '
        '日期.Calendar
        '
        Me.日期.Calendar.AnnuallyBoldedDates = New Date(-1) {}
        Me.日期.Calendar.BoldedDates = New Date(-1) {}
        Me.日期.Calendar.ClearText = "清除"
        Me.日期.Calendar.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.日期.Calendar.Margin = New System.Windows.Forms.Padding(0)
        Me.日期.Calendar.MonthlyBoldedDates = New Date(-1) {}
        Me.日期.Calendar.SelectedDate = New Date(2008, 7, 10, 0, 0, 0, 0)
        Me.日期.Calendar.ShowTodayButton = False
        Me.日期.Calendar.TodayText = "&Today"
        Me.日期.Calendar.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.日期.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.日期.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd
        Me.日期.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.日期.EditFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd
        Me.日期.EmptyAsNull = True
        Me.日期.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.日期.Location = New System.Drawing.Point(55, 23)
        Me.日期.Name = "日期"
        Me.日期.Size = New System.Drawing.Size(106, 21)
        Me.日期.TabIndex = 104
        Me.日期.Tag = Nothing
        Me.日期.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        '部门
        '
        Me.部门.Location = New System.Drawing.Point(440, 86)
        Me.部门.Name = "部门"
        Me.部门.Size = New System.Drawing.Size(117, 21)
        Me.部门.TabIndex = 103
        Me.部门.Tag = Nothing
        Me.部门.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.部门.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.GroupBox4.Controls.Add(Me.PictureBox1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(126, 174)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "相片"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(3, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(120, 154)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(762, 279)
        Me.GroupBox1.TabIndex = 105
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "附加信息"
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.cmdfile)
        Me.C1CommandHolder1.Commands.Add(Me.取消)
        Me.C1CommandHolder1.Commands.Add(Me.关闭)
        Me.C1CommandHolder1.Commands.Add(Me.cmdedit)
        Me.C1CommandHolder1.Commands.Add(Me.基础资料)
        Me.C1CommandHolder1.Commands.Add(Me.第一)
        Me.C1CommandHolder1.Commands.Add(Me.上一)
        Me.C1CommandHolder1.Commands.Add(Me.下一)
        Me.C1CommandHolder1.Commands.Add(Me.最后)
        Me.C1CommandHolder1.Commands.Add(Me.添加相片)
        Me.C1CommandHolder1.Commands.Add(Me.删除相片)
        Me.C1CommandHolder1.Commands.Add(Me.导出相片)
        Me.C1CommandHolder1.Commands.Add(Me.保存)
        Me.C1CommandHolder1.Commands.Add(Me.人事项目公式)
        Me.C1CommandHolder1.Commands.Add(Me.生成职员档案表)
        Me.C1CommandHolder1.Commands.Add(Me.相片)
        Me.C1CommandHolder1.ImageList = Me.ImageList1
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'cmdfile
        '
        Me.cmdfile.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink19, Me.C1CommandLink9, Me.C1CommandLink14})
        Me.cmdfile.HideNonRecentLinks = False
        Me.cmdfile.Name = "cmdfile"
        Me.cmdfile.Text = "文件(&F)"
        Me.cmdfile.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink19
        '
        Me.C1CommandLink19.Command = Me.保存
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
        Me.取消.ImageIndex = 9
        Me.取消.Name = "取消"
        Me.取消.Text = "取消"
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.关闭
        Me.C1CommandLink14.Delimiter = True
        Me.C1CommandLink14.SortOrder = 2
        '
        '关闭
        '
        Me.关闭.Name = "关闭"
        Me.关闭.Text = "关闭"
        '
        'cmdedit
        '
        Me.cmdedit.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink12, Me.C1CommandLink4, Me.C1CommandLink13, Me.C1CommandLink10, Me.C1CommandLink5, Me.C1CommandLink11, Me.C1CommandLink2})
        Me.cmdedit.HideNonRecentLinks = False
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Text = "编辑(&E)"
        Me.cmdedit.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.第一
        '
        '第一
        '
        Me.第一.Enabled = False
        Me.第一.ImageIndex = 7
        Me.第一.Name = "第一"
        Me.第一.Text = "第一"
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.上一
        Me.C1CommandLink4.SortOrder = 1
        '
        '上一
        '
        Me.上一.Enabled = False
        Me.上一.ImageIndex = 11
        Me.上一.Name = "上一"
        Me.上一.Text = "上一"
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.下一
        Me.C1CommandLink13.SortOrder = 2
        '
        '下一
        '
        Me.下一.Enabled = False
        Me.下一.ImageIndex = 14
        Me.下一.Name = "下一"
        Me.下一.Text = "下一"
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.最后
        Me.C1CommandLink10.SortOrder = 3
        '
        '最后
        '
        Me.最后.Enabled = False
        Me.最后.ImageIndex = 18
        Me.最后.Name = "最后"
        Me.最后.Text = "最后"
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.基础资料
        Me.C1CommandLink5.Delimiter = True
        Me.C1CommandLink5.SortOrder = 4
        '
        '基础资料
        '
        Me.基础资料.Enabled = False
        Me.基础资料.ImageIndex = 19
        Me.基础资料.Name = "基础资料"
        Me.基础资料.Text = "基础资料"
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.人事项目公式
        Me.C1CommandLink11.SortOrder = 5
        '
        '人事项目公式
        '
        Me.人事项目公式.Name = "人事项目公式"
        Me.人事项目公式.Text = "人事项目公式"
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.生成职员档案表
        Me.C1CommandLink2.Delimiter = True
        Me.C1CommandLink2.SortOrder = 6
        '
        '生成职员档案表
        '
        Me.生成职员档案表.Name = "生成职员档案表"
        Me.生成职员档案表.Text = "生成职员档案表"
        '
        '添加相片
        '
        Me.添加相片.Name = "添加相片"
        Me.添加相片.Text = "添加相片"
        '
        '删除相片
        '
        Me.删除相片.Name = "删除相片"
        Me.删除相片.Text = "删除相片"
        '
        '导出相片
        '
        Me.导出相片.Name = "导出相片"
        Me.导出相片.Text = "导出相片"
        '
        '相片
        '
        Me.相片.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink8, Me.C1CommandLink16, Me.C1CommandLink18})
        Me.相片.HideNonRecentLinks = False
        Me.相片.ImageIndex = 20
        Me.相片.Name = "相片"
        Me.相片.ShowToolTips = True
        Me.相片.Text = "相片"
        Me.相片.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.添加相片
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.删除相片
        Me.C1CommandLink16.SortOrder = 1
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.导出相片
        Me.C1CommandLink18.SortOrder = 2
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
        Me.ImageList1.Images.SetKeyName(8, "列属性.png")
        Me.ImageList1.Images.SetKeyName(9, "取消.png")
        Me.ImageList1.Images.SetKeyName(10, "删除1.png")
        Me.ImageList1.Images.SetKeyName(11, "上一.png")
        Me.ImageList1.Images.SetKeyName(12, "升序.png")
        Me.ImageList1.Images.SetKeyName(13, "刷新.png")
        Me.ImageList1.Images.SetKeyName(14, "下一.png")
        Me.ImageList1.Images.SetKeyName(15, "新增.png")
        Me.ImageList1.Images.SetKeyName(16, "修改.png")
        Me.ImageList1.Images.SetKeyName(17, "预览.png")
        Me.ImageList1.Images.SetKeyName(18, "最后.png")
        Me.ImageList1.Images.SetKeyName(19, "资料.png")
        Me.ImageList1.Images.SetKeyName(20, "相片.png")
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
        Me.C1CommandDock1.Size = New System.Drawing.Size(762, 44)
        '
        'AxScriptControl1
        '
        Me.AxScriptControl1.Enabled = True
        Me.AxScriptControl1.Location = New System.Drawing.Point(698, 0)
        Me.AxScriptControl1.Name = "AxScriptControl1"
        Me.AxScriptControl1.OcxState = CType(resources.GetObject("AxScriptControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxScriptControl1.Size = New System.Drawing.Size(38, 38)
        Me.AxScriptControl1.TabIndex = 12
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "Tool Bar"
        Me.C1ToolBar1.ButtonLayoutHorz = C1.Win.C1Command.ButtonLayoutEnum.TextBelowImage
        Me.C1ToolBar1.ButtonLookHorz = C1.Win.C1Command.ButtonLookFlags.Image Or C1.Win.C1Command.ButtonLookFlags.Text
        Me.C1ToolBar1.ButtonWidth = 56
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink6, Me.C1CommandLink23, Me.C1CommandLink15, Me.C1CommandLink17, Me.C1CommandLink25, Me.C1CommandLink26, Me.C1CommandLink32, Me.C1CommandLink7})
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(458, 43)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        Me.C1ToolBar1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1ToolBar1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.保存
        '
        'C1CommandLink23
        '
        Me.C1CommandLink23.Command = Me.取消
        Me.C1CommandLink23.SortOrder = 1
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.第一
        Me.C1CommandLink15.Delimiter = True
        Me.C1CommandLink15.SortOrder = 2
        Me.C1CommandLink15.Text = "第一"
        '
        'C1CommandLink17
        '
        Me.C1CommandLink17.Command = Me.上一
        Me.C1CommandLink17.SortOrder = 3
        Me.C1CommandLink17.Text = "上一"
        '
        'C1CommandLink25
        '
        Me.C1CommandLink25.Command = Me.下一
        Me.C1CommandLink25.SortOrder = 4
        Me.C1CommandLink25.Text = "下一"
        '
        'C1CommandLink26
        '
        Me.C1CommandLink26.Command = Me.最后
        Me.C1CommandLink26.SortOrder = 5
        '
        'C1CommandLink32
        '
        Me.C1CommandLink32.Command = Me.基础资料
        Me.C1CommandLink32.Delimiter = True
        Me.C1CommandLink32.SortOrder = 6
        Me.C1CommandLink32.Text = "资料"
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.相片
        Me.C1CommandLink7.Delimiter = True
        Me.C1CommandLink7.SortOrder = 7
        '
        'C1MainMenu1
        '
        Me.C1MainMenu1.AccessibleName = "Menu Bar"
        Me.C1MainMenu1.CommandHolder = Me.C1CommandHolder1
        Me.C1MainMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink3})
        Me.C1MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.C1MainMenu1.Name = "C1MainMenu1"
        Me.C1MainMenu1.Size = New System.Drawing.Size(762, 25)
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SplitContainer3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 69)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(762, 457)
        Me.Panel1.TabIndex = 5
        '
        'Frm个人信息
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(762, 526)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.Controls.Add(Me.C1MainMenu1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm个人信息"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "个人信息"
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.C1FlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.C1FlexGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.C1FlexGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.C1FlexGrid5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        CType(Me.C1FlexGrid6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        CType(Me.C1FlexGrid7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        CType(Me.C1FlexGrid8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        CType(Me.C1FlexGrid9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage11.ResumeLayout(False)
        CType(Me.C1FlexGrid10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage12.ResumeLayout(False)
        CType(Me.C1FlexGrid11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.日期, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.部门, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        CType(Me.AxScriptControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
