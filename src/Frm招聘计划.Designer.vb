<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm招聘计划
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm招聘计划))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.计划编号 = New System.Windows.Forms.TextBox()
        Me.计划名称 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.招聘方式 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.开始日期 = New System.Windows.Forms.DateTimePicker()
        Me.完成日期 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.费用预算 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.招聘事由 = New System.Windows.Forms.TextBox()
        Me.招聘说明 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.备注 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.登记人 = New System.Windows.Forms.TextBox()
        Me.登记日期 = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.BtnCancel = New C1.Win.C1Input.C1Button()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.BtnDel = New C1.Win.C1Input.C1Button()
        Me.BtnAdd = New C1.Win.C1Input.C1Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.岗位 = New System.Windows.Forms.ComboBox()
        Me.用工部门 = New C1.Win.C1Input.C1DropDownControl()
        Me.招聘分类 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.招聘地址 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.实际费用 = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.完成计划 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.费用预算, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.用工部门, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.实际费用, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "计划编号"
        '
        '计划编号
        '
        Me.计划编号.Location = New System.Drawing.Point(67, 8)
        Me.计划编号.Name = "计划编号"
        Me.计划编号.Size = New System.Drawing.Size(100, 21)
        Me.计划编号.TabIndex = 1
        '
        '计划名称
        '
        Me.计划名称.Location = New System.Drawing.Point(245, 8)
        Me.计划名称.Name = "计划名称"
        Me.计划名称.Size = New System.Drawing.Size(100, 21)
        Me.计划名称.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(181, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "计划名称"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(359, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "招聘方式"
        '
        '招聘方式
        '
        Me.招聘方式.FormattingEnabled = True
        Me.招聘方式.Location = New System.Drawing.Point(423, 8)
        Me.招聘方式.Name = "招聘方式"
        Me.招聘方式.Size = New System.Drawing.Size(100, 20)
        Me.招聘方式.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "开始日期"
        '
        '开始日期
        '
        Me.开始日期.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.开始日期.Location = New System.Drawing.Point(68, 36)
        Me.开始日期.Name = "开始日期"
        Me.开始日期.ShowUpDown = True
        Me.开始日期.Size = New System.Drawing.Size(100, 21)
        Me.开始日期.TabIndex = 7
        '
        '完成日期
        '
        Me.完成日期.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.完成日期.Location = New System.Drawing.Point(245, 36)
        Me.完成日期.Name = "完成日期"
        Me.完成日期.ShowUpDown = True
        Me.完成日期.Size = New System.Drawing.Size(100, 21)
        Me.完成日期.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(181, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "完成日期"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(359, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "费用预算:"
        '
        '费用预算
        '
        Me.费用预算.DecimalPlaces = 2
        Me.费用预算.Location = New System.Drawing.Point(424, 36)
        Me.费用预算.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.费用预算.Name = "费用预算"
        Me.费用预算.Size = New System.Drawing.Size(100, 21)
        Me.费用预算.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "招聘事由:"
        '
        '招聘事由
        '
        Me.招聘事由.Location = New System.Drawing.Point(68, 64)
        Me.招聘事由.Name = "招聘事由"
        Me.招聘事由.Size = New System.Drawing.Size(456, 21)
        Me.招聘事由.TabIndex = 16
        '
        '招聘说明
        '
        Me.招聘说明.Location = New System.Drawing.Point(68, 91)
        Me.招聘说明.Multiline = True
        Me.招聘说明.Name = "招聘说明"
        Me.招聘说明.Size = New System.Drawing.Size(456, 38)
        Me.招聘说明.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "招聘说明:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 149)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "备    注:"
        '
        '备注
        '
        Me.备注.Location = New System.Drawing.Point(68, 136)
        Me.备注.Multiline = True
        Me.备注.Name = "备注"
        Me.备注.Size = New System.Drawing.Size(456, 38)
        Me.备注.TabIndex = 20
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(181, 211)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "登 记 人:"
        '
        '登记人
        '
        Me.登记人.Location = New System.Drawing.Point(252, 207)
        Me.登记人.Name = "登记人"
        Me.登记人.Size = New System.Drawing.Size(100, 21)
        Me.登记人.TabIndex = 24
        '
        '登记日期
        '
        Me.登记日期.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.登记日期.Location = New System.Drawing.Point(424, 207)
        Me.登记日期.Name = "登记日期"
        Me.登记日期.ShowCheckBox = True
        Me.登记日期.ShowUpDown = True
        Me.登记日期.Size = New System.Drawing.Size(100, 21)
        Me.登记日期.TabIndex = 26
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(359, 211)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 12)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "登记日期:"
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.AliceBlue
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid
        Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1FlexGrid1.Location = New System.Drawing.Point(3, 17)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.MaxSize = 20
        Me.C1FlexGrid1.Rows.MinSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange
        Me.C1FlexGrid1.ShowSort = False
        Me.C1FlexGrid1.ShowThemedHeaders = C1.Win.C1FlexGrid.ShowThemedHeadersEnum.Both
        Me.C1FlexGrid1.Size = New System.Drawing.Size(513, 138)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 65
        Me.C1FlexGrid1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(458, 407)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 72
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(363, 407)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 71
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnDel
        '
        Me.BtnDel.Location = New System.Drawing.Point(268, 407)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(75, 23)
        Me.BtnDel.TabIndex = 70
        Me.BtnDel.Text = "删除岗位"
        Me.BtnDel.UseVisualStyleBackColor = True
        Me.BtnDel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnAdd
        '
        Me.BtnAdd.Location = New System.Drawing.Point(173, 407)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(75, 23)
        Me.BtnAdd.TabIndex = 69
        Me.BtnAdd.Text = "增加岗位"
        Me.BtnAdd.UseVisualStyleBackColor = True
        Me.BtnAdd.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.C1FlexGrid1)
        Me.GroupBox1.Controls.Add(Me.岗位)
        Me.GroupBox1.Controls.Add(Me.用工部门)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 234)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(519, 158)
        Me.GroupBox1.TabIndex = 73
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "待聘岗位"
        '
        '岗位
        '
        Me.岗位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.岗位.FormattingEnabled = True
        Me.岗位.Location = New System.Drawing.Point(346, 109)
        Me.岗位.Name = "岗位"
        Me.岗位.Size = New System.Drawing.Size(121, 20)
        Me.岗位.TabIndex = 152
        '
        '用工部门
        '
        Me.用工部门.Location = New System.Drawing.Point(182, 69)
        Me.用工部门.Name = "用工部门"
        Me.用工部门.Size = New System.Drawing.Size(155, 21)
        Me.用工部门.TabIndex = 151
        Me.用工部门.Tag = Nothing
        Me.用工部门.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.用工部门.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        '招聘分类
        '
        Me.招聘分类.FormattingEnabled = True
        Me.招聘分类.Location = New System.Drawing.Point(68, 207)
        Me.招聘分类.Name = "招聘分类"
        Me.招聘分类.Size = New System.Drawing.Size(100, 20)
        Me.招聘分类.TabIndex = 75
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 211)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 74
        Me.Label8.Text = "招聘分类:"
        '
        '招聘地址
        '
        Me.招聘地址.Location = New System.Drawing.Point(68, 180)
        Me.招聘地址.Name = "招聘地址"
        Me.招聘地址.Size = New System.Drawing.Size(284, 21)
        Me.招聘地址.TabIndex = 77
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 184)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "招聘地点:"
        '
        '实际费用
        '
        Me.实际费用.DecimalPlaces = 2
        Me.实际费用.Location = New System.Drawing.Point(424, 180)
        Me.实际费用.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.实际费用.Name = "实际费用"
        Me.实际费用.Size = New System.Drawing.Size(100, 21)
        Me.实际费用.TabIndex = 79
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(359, 184)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 12)
        Me.Label16.TabIndex = 78
        Me.Label16.Text = "实际费用:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Red
        Me.Label32.Location = New System.Drawing.Point(56, 12)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(11, 12)
        Me.Label32.TabIndex = 153
        Me.Label32.Text = "*"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(234, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(11, 12)
        Me.Label17.TabIndex = 154
        Me.Label17.Text = "*"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(412, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(11, 12)
        Me.Label18.TabIndex = 155
        Me.Label18.Text = "*"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(56, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(11, 12)
        Me.Label19.TabIndex = 156
        Me.Label19.Text = "*"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(234, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 12)
        Me.Label20.TabIndex = 157
        Me.Label20.Text = "*"
        '
        '完成计划
        '
        Me.完成计划.AutoSize = True
        Me.完成计划.Location = New System.Drawing.Point(39, 411)
        Me.完成计划.Name = "完成计划"
        Me.完成计划.Size = New System.Drawing.Size(72, 16)
        Me.完成计划.TabIndex = 158
        Me.完成计划.Text = "完成计划"
        Me.完成计划.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.计划编号)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.计划名称)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.招聘方式)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.实际费用)
        Me.Panel1.Controls.Add(Me.开始日期)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.招聘地址)
        Me.Panel1.Controls.Add(Me.完成日期)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.招聘分类)
        Me.Panel1.Controls.Add(Me.费用预算)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.招聘事由)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.招聘说明)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.备注)
        Me.Panel1.Controls.Add(Me.登记日期)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.登记人)
        Me.Panel1.Location = New System.Drawing.Point(10, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(527, 396)
        Me.Panel1.TabIndex = 159
        '
        'Frm招聘计划
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(551, 446)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.完成计划)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnAdd)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm招聘计划"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "招聘计划"
        CType(Me.费用预算, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.用工部门, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.实际费用, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 计划编号 As System.Windows.Forms.TextBox
    Friend WithEvents 计划名称 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 招聘方式 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 开始日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 完成日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 费用预算 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 招聘事由 As System.Windows.Forms.TextBox
    Friend WithEvents 招聘说明 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 备注 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents 登记人 As System.Windows.Forms.TextBox
    Friend WithEvents 登记日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnDel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnAdd As C1.Win.C1Input.C1Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 用工部门 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 招聘分类 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 招聘地址 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents 实际费用 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents 岗位 As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents 完成计划 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
