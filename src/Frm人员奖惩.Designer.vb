<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm人员奖惩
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm人员奖惩))
        Me.职员代码 = New C1.Win.C1Input.C1DropDownControl()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.部门 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.职员姓名 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.奖惩类型 = New System.Windows.Forms.ComboBox()
        Me.状态 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.奖惩级别 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.奖励金额 = New C1.Win.C1Input.C1TextBox()
        Me.罚款金额 = New C1.Win.C1Input.C1TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.奖惩日期 = New System.Windows.Forms.DateTimePicker()
        Me.撤消日期 = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.奖惩内容 = New System.Windows.Forms.TextBox()
        Me.奖惩原因 = New System.Windows.Forms.TextBox()
        Me.撤消原因 = New System.Windows.Forms.TextBox()
        Me.BtnCancel = New C1.Win.C1Input.C1Button()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.批准人 = New C1.Win.C1Input.C1DropDownControl()
        Me.批准部门 = New System.Windows.Forms.TextBox()
        CType(Me.职员代码, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.奖励金额, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.罚款金额, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.批准人, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '职员代码
        '
        Me.职员代码.Location = New System.Drawing.Point(103, 26)
        Me.职员代码.Name = "职员代码"
        Me.职员代码.Size = New System.Drawing.Size(155, 21)
        Me.职员代码.TabIndex = 122
        Me.职员代码.Tag = Nothing
        Me.职员代码.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.职员代码.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(295, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = "类    型:"
        '
        '部门
        '
        Me.部门.Location = New System.Drawing.Point(103, 53)
        Me.部门.Name = "部门"
        Me.部门.ReadOnly = True
        Me.部门.Size = New System.Drawing.Size(155, 21)
        Me.部门.TabIndex = 120
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(43, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 119
        Me.Label4.Text = "部    门:"
        '
        '职员姓名
        '
        Me.职员姓名.Location = New System.Drawing.Point(355, 26)
        Me.职员姓名.Name = "职员姓名"
        Me.职员姓名.ReadOnly = True
        Me.职员姓名.Size = New System.Drawing.Size(155, 21)
        Me.职员姓名.TabIndex = 118
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(295, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "职员名称:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(43, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 116
        Me.Label1.Text = "职员代码:"
        '
        '奖惩类型
        '
        Me.奖惩类型.FormattingEnabled = True
        Me.奖惩类型.Items.AddRange(New Object() {"奖励", "惩罚"})
        Me.奖惩类型.Location = New System.Drawing.Point(355, 53)
        Me.奖惩类型.Name = "奖惩类型"
        Me.奖惩类型.Size = New System.Drawing.Size(155, 20)
        Me.奖惩类型.TabIndex = 124
        '
        '状态
        '
        Me.状态.FormattingEnabled = True
        Me.状态.Items.AddRange(New Object() {"计划", "执行", "撤消"})
        Me.状态.Location = New System.Drawing.Point(355, 80)
        Me.状态.Name = "状态"
        Me.状态.Size = New System.Drawing.Size(155, 20)
        Me.状态.TabIndex = 128
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(295, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 127
        Me.Label5.Text = "状    态:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(43, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 125
        Me.Label6.Text = "奖惩级别:"
        '
        '奖惩级别
        '
        Me.奖惩级别.FormattingEnabled = True
        Me.奖惩级别.Items.AddRange(New Object() {"奖励", "惩罚"})
        Me.奖惩级别.Location = New System.Drawing.Point(103, 80)
        Me.奖惩级别.Name = "奖惩级别"
        Me.奖惩级别.Size = New System.Drawing.Size(155, 20)
        Me.奖惩级别.TabIndex = 129
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(43, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 130
        Me.Label7.Text = "奖励金额:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(295, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 132
        Me.Label8.Text = "罚款金额:"
        '
        '奖励金额
        '
        Me.奖励金额.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.奖励金额.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.奖励金额.DisplayFormat.Inherit = CType(204, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.奖励金额.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.奖励金额.EditFormat.Inherit = CType(204, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.奖励金额.EmptyAsNull = True
        Me.奖励金额.Location = New System.Drawing.Point(103, 106)
        Me.奖励金额.Name = "奖励金额"
        Me.奖励金额.Size = New System.Drawing.Size(155, 19)
        Me.奖励金额.TabIndex = 131
        Me.奖励金额.Tag = Nothing
        Me.奖励金额.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '罚款金额
        '
        Me.罚款金额.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.罚款金额.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.罚款金额.DisplayFormat.Inherit = CType(204, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.罚款金额.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.罚款金额.EditFormat.Inherit = CType(204, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.罚款金额.EmptyAsNull = True
        Me.罚款金额.Location = New System.Drawing.Point(355, 106)
        Me.罚款金额.Name = "罚款金额"
        Me.罚款金额.Size = New System.Drawing.Size(155, 19)
        Me.罚款金额.TabIndex = 133
        Me.罚款金额.Tag = Nothing
        Me.罚款金额.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(43, 137)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 134
        Me.Label9.Text = "奖惩日期:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(295, 137)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 135
        Me.Label10.Text = "撤消日期:"
        '
        '奖惩日期
        '
        Me.奖惩日期.Checked = False
        Me.奖惩日期.Location = New System.Drawing.Point(103, 133)
        Me.奖惩日期.Name = "奖惩日期"
        Me.奖惩日期.ShowUpDown = True
        Me.奖惩日期.Size = New System.Drawing.Size(155, 21)
        Me.奖惩日期.TabIndex = 136
        '
        '撤消日期
        '
        Me.撤消日期.Checked = False
        Me.撤消日期.Location = New System.Drawing.Point(355, 133)
        Me.撤消日期.Name = "撤消日期"
        Me.撤消日期.ShowCheckBox = True
        Me.撤消日期.ShowUpDown = True
        Me.撤消日期.Size = New System.Drawing.Size(155, 21)
        Me.撤消日期.TabIndex = 137
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(43, 175)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 138
        Me.Label11.Text = "奖惩内容:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(43, 224)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 139
        Me.Label12.Text = "奖惩原因:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(43, 273)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 140
        Me.Label13.Text = "撤消原因:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(295, 311)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 12)
        Me.Label14.TabIndex = 141
        Me.Label14.Text = "批准部门:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(43, 311)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 12)
        Me.Label15.TabIndex = 142
        Me.Label15.Text = "批 准 人:"
        '
        '奖惩内容
        '
        Me.奖惩内容.Location = New System.Drawing.Point(103, 160)
        Me.奖惩内容.Multiline = True
        Me.奖惩内容.Name = "奖惩内容"
        Me.奖惩内容.Size = New System.Drawing.Size(407, 43)
        Me.奖惩内容.TabIndex = 143
        '
        '奖惩原因
        '
        Me.奖惩原因.Location = New System.Drawing.Point(103, 209)
        Me.奖惩原因.Multiline = True
        Me.奖惩原因.Name = "奖惩原因"
        Me.奖惩原因.Size = New System.Drawing.Size(407, 43)
        Me.奖惩原因.TabIndex = 144
        '
        '撤消原因
        '
        Me.撤消原因.Location = New System.Drawing.Point(103, 258)
        Me.撤消原因.Multiline = True
        Me.撤消原因.Name = "撤消原因"
        Me.撤消原因.Size = New System.Drawing.Size(407, 43)
        Me.撤消原因.TabIndex = 145
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(406, 343)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 147
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(311, 343)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 146
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '批准人
        '
        Me.批准人.Location = New System.Drawing.Point(103, 307)
        Me.批准人.Name = "批准人"
        Me.批准人.Size = New System.Drawing.Size(155, 21)
        Me.批准人.TabIndex = 149
        Me.批准人.Tag = Nothing
        Me.批准人.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.批准人.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        '批准部门
        '
        Me.批准部门.Location = New System.Drawing.Point(355, 307)
        Me.批准部门.Name = "批准部门"
        Me.批准部门.ReadOnly = True
        Me.批准部门.Size = New System.Drawing.Size(155, 21)
        Me.批准部门.TabIndex = 150
        '
        'Frm人员奖惩
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(553, 381)
        Me.Controls.Add(Me.批准部门)
        Me.Controls.Add(Me.批准人)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.撤消原因)
        Me.Controls.Add(Me.奖惩原因)
        Me.Controls.Add(Me.奖惩内容)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.撤消日期)
        Me.Controls.Add(Me.奖惩日期)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.罚款金额)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.奖励金额)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.奖惩级别)
        Me.Controls.Add(Me.状态)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.奖惩类型)
        Me.Controls.Add(Me.职员代码)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.部门)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.职员姓名)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm人员奖惩"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "人员奖惩"
        CType(Me.职员代码, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.奖励金额, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.罚款金额, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.批准人, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 职员代码 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 部门 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 职员姓名 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 奖惩类型 As System.Windows.Forms.ComboBox
    Friend WithEvents 状态 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 奖惩级别 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 奖励金额 As C1.Win.C1Input.C1TextBox
    Friend WithEvents 罚款金额 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents 奖惩日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 撤消日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents 奖惩内容 As System.Windows.Forms.TextBox
    Friend WithEvents 奖惩原因 As System.Windows.Forms.TextBox
    Friend WithEvents 撤消原因 As System.Windows.Forms.TextBox
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents 批准人 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 批准部门 As System.Windows.Forms.TextBox
End Class
