<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm人才录用
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm人才录用))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.招聘人数 = New System.Windows.Forms.TextBox
        Me.计划编号 = New C1.Win.C1Input.C1DropDownControl
        Me.Label4 = New System.Windows.Forms.Label
        Me.待聘岗位 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.计划名称 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.甄选日期 = New System.Windows.Forms.Label
        Me.甄选面试人 = New System.Windows.Forms.Label
        Me.甄选意见 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.人员类别 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.录用部门 = New C1.Win.C1Input.C1DropDownControl
        Me.录用岗位 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.录用日期 = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.完成计划 = New System.Windows.Forms.CheckBox
        Me.不录用 = New System.Windows.Forms.RadioButton
        Me.录用 = New System.Windows.Forms.RadioButton
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.计划编号, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.录用部门, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.招聘人数)
        Me.GroupBox1.Controls.Add(Me.计划编号)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.待聘岗位)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.计划名称)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(666, 58)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "招聘计划"
        '
        '招聘人数
        '
        Me.招聘人数.Location = New System.Drawing.Point(554, 21)
        Me.招聘人数.Name = "招聘人数"
        Me.招聘人数.ReadOnly = True
        Me.招聘人数.Size = New System.Drawing.Size(100, 21)
        Me.招聘人数.TabIndex = 104
        '
        '计划编号
        '
        Me.计划编号.Location = New System.Drawing.Point(72, 21)
        Me.计划编号.Name = "计划编号"
        Me.计划编号.Size = New System.Drawing.Size(100, 21)
        Me.计划编号.TabIndex = 102
        Me.计划编号.Tag = Nothing
        Me.计划编号.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.计划编号.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(334, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "待聘岗位:"
        '
        '待聘岗位
        '
        Me.待聘岗位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.待聘岗位.FormattingEnabled = True
        Me.待聘岗位.Location = New System.Drawing.Point(394, 21)
        Me.待聘岗位.Name = "待聘岗位"
        Me.待聘岗位.Size = New System.Drawing.Size(100, 20)
        Me.待聘岗位.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(495, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "招聘人数:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(173, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "计划名称:"
        '
        '计划名称
        '
        Me.计划名称.Location = New System.Drawing.Point(233, 21)
        Me.计划名称.Name = "计划名称"
        Me.计划名称.Size = New System.Drawing.Size(100, 21)
        Me.计划名称.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "计划编号:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.C1FlexGrid1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 58)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(666, 209)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "甄选人员"
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowEditing = False
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid1.Location = New System.Drawing.Point(3, 17)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.MaxSize = 20
        Me.C1FlexGrid1.Rows.MinSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid1.ShowSort = False
        Me.C1FlexGrid1.ShowThemedHeaders = C1.Win.C1FlexGrid.ShowThemedHeadersEnum.[True]
        Me.C1FlexGrid1.Size = New System.Drawing.Size(660, 189)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 8
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 267)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer1.Size = New System.Drawing.Size(666, 175)
        Me.SplitContainer1.SplitterDistance = 331
        Me.SplitContainer1.TabIndex = 3
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.甄选日期)
        Me.GroupBox3.Controls.Add(Me.甄选面试人)
        Me.GroupBox3.Controls.Add(Me.甄选意见)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(331, 175)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "甄选信息"
        '
        '甄选日期
        '
        Me.甄选日期.BackColor = System.Drawing.SystemColors.Window
        Me.甄选日期.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.甄选日期.ForeColor = System.Drawing.SystemColors.ControlText
        Me.甄选日期.Location = New System.Drawing.Point(79, 26)
        Me.甄选日期.Name = "甄选日期"
        Me.甄选日期.Size = New System.Drawing.Size(90, 22)
        Me.甄选日期.TabIndex = 22
        Me.甄选日期.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '甄选面试人
        '
        Me.甄选面试人.BackColor = System.Drawing.SystemColors.Window
        Me.甄选面试人.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.甄选面试人.Location = New System.Drawing.Point(222, 26)
        Me.甄选面试人.Name = "甄选面试人"
        Me.甄选面试人.Size = New System.Drawing.Size(90, 22)
        Me.甄选面试人.TabIndex = 21
        Me.甄选面试人.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '甄选意见
        '
        Me.甄选意见.BackColor = System.Drawing.SystemColors.Window
        Me.甄选意见.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.甄选意见.Location = New System.Drawing.Point(75, 61)
        Me.甄选意见.Name = "甄选意见"
        Me.甄选意见.Size = New System.Drawing.Size(237, 87)
        Me.甄选意见.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "甄选意见:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(172, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "面试人:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "甄选日期:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Controls.Add(Me.完成计划)
        Me.GroupBox4.Controls.Add(Me.不录用)
        Me.GroupBox4.Controls.Add(Me.录用)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(331, 175)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "录用信息"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.人员类别)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.录用部门)
        Me.Panel1.Controls.Add(Me.录用岗位)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.录用日期)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(3, 47)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(325, 101)
        Me.Panel1.TabIndex = 15
        '
        '人员类别
        '
        Me.人员类别.FormattingEnabled = True
        Me.人员类别.Location = New System.Drawing.Point(224, 58)
        Me.人员类别.Name = "人员类别"
        Me.人员类别.Size = New System.Drawing.Size(92, 20)
        Me.人员类别.TabIndex = 153
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(163, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 152
        Me.Label10.Text = "人员类别:"
        '
        '录用部门
        '
        Me.录用部门.Location = New System.Drawing.Point(69, 58)
        Me.录用部门.Name = "录用部门"
        Me.录用部门.Size = New System.Drawing.Size(92, 21)
        Me.录用部门.TabIndex = 151
        Me.录用部门.Tag = Nothing
        Me.录用部门.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.录用部门.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        '录用岗位
        '
        Me.录用岗位.FormattingEnabled = True
        Me.录用岗位.Location = New System.Drawing.Point(224, 22)
        Me.录用岗位.Name = "录用岗位"
        Me.录用岗位.Size = New System.Drawing.Size(92, 20)
        Me.录用岗位.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(163, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "录用岗位:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "录用部门:"
        '
        '录用日期
        '
        Me.录用日期.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.录用日期.Location = New System.Drawing.Point(69, 21)
        Me.录用日期.Name = "录用日期"
        Me.录用日期.ShowUpDown = True
        Me.录用日期.Size = New System.Drawing.Size(92, 21)
        Me.录用日期.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "录用日期:"
        '
        '完成计划
        '
        Me.完成计划.AutoSize = True
        Me.完成计划.Location = New System.Drawing.Point(64, 153)
        Me.完成计划.Name = "完成计划"
        Me.完成计划.Size = New System.Drawing.Size(108, 16)
        Me.完成计划.TabIndex = 17
        Me.完成计划.Text = "完成此招聘计划"
        Me.完成计划.UseVisualStyleBackColor = True
        '
        '不录用
        '
        Me.不录用.AutoSize = True
        Me.不录用.Location = New System.Drawing.Point(189, 25)
        Me.不录用.Name = "不录用"
        Me.不录用.Size = New System.Drawing.Size(59, 16)
        Me.不录用.TabIndex = 14
        Me.不录用.Text = "不录用"
        Me.不录用.UseVisualStyleBackColor = True
        '
        '录用
        '
        Me.录用.AutoSize = True
        Me.录用.Checked = True
        Me.录用.Location = New System.Drawing.Point(82, 25)
        Me.录用.Name = "录用"
        Me.录用.Size = New System.Drawing.Size(47, 16)
        Me.录用.TabIndex = 13
        Me.录用.TabStop = True
        Me.录用.Text = "录用"
        Me.录用.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(542, 463)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 78
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(447, 463)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 77
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm人才录用
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(666, 504)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm人才录用"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "人员录用"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.计划编号, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.录用部门, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 计划编号 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 待聘岗位 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 计划名称 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents 录用岗位 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 录用日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 录用 As System.Windows.Forms.RadioButton
    Friend WithEvents 完成计划 As System.Windows.Forms.CheckBox
    Friend WithEvents 甄选日期 As System.Windows.Forms.Label
    Friend WithEvents 甄选面试人 As System.Windows.Forms.Label
    Friend WithEvents 甄选意见 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents 不录用 As System.Windows.Forms.RadioButton
    Friend WithEvents 录用部门 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 招聘人数 As System.Windows.Forms.TextBox
    Friend WithEvents 人员类别 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label

End Class
