<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm考评管理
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm考评管理))
        Me.考评日期 = New System.Windows.Forms.DateTimePicker
        Me.职员代码 = New C1.Win.C1Input.C1DropDownControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.部门 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.职员姓名 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.考评项目 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.考评内容 = New System.Windows.Forms.TextBox
        Me.考评结果 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.考评等级 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.考评分数 = New System.Windows.Forms.TextBox
        Me.考评状态 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.考评人 = New C1.Win.C1Input.C1DropDownControl
        Me.Label11 = New System.Windows.Forms.Label
        Me.备注 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        CType(Me.职员代码, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.考评人, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '考评日期
        '
        Me.考评日期.Checked = False
        Me.考评日期.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.考评日期.Location = New System.Drawing.Point(259, 295)
        Me.考评日期.Name = "考评日期"
        Me.考评日期.ShowCheckBox = True
        Me.考评日期.ShowUpDown = True
        Me.考评日期.Size = New System.Drawing.Size(99, 21)
        Me.考评日期.TabIndex = 123
        '
        '职员代码
        '
        Me.职员代码.Location = New System.Drawing.Point(76, 12)
        Me.职员代码.Name = "职员代码"
        Me.职员代码.Size = New System.Drawing.Size(111, 21)
        Me.职员代码.TabIndex = 122
        CType(Me.职员代码, C1.Win.C1Input.C1TextBox).Tag = Nothing
        Me.职员代码.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        CType(Me.职员代码, C1.Win.C1Input.C1TextBox).VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(199, 299)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = "考评日期:"
        '
        '部门
        '
        Me.部门.Location = New System.Drawing.Point(428, 12)
        Me.部门.Name = "部门"
        Me.部门.ReadOnly = True
        Me.部门.Size = New System.Drawing.Size(99, 21)
        Me.部门.TabIndex = 120
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(369, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 119
        Me.Label4.Text = "部    门:"
        '
        '职员姓名
        '
        Me.职员姓名.Location = New System.Drawing.Point(258, 12)
        Me.职员姓名.Name = "职员姓名"
        Me.职员姓名.ReadOnly = True
        Me.职员姓名.Size = New System.Drawing.Size(99, 21)
        Me.职员姓名.TabIndex = 118
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(198, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "职员姓名："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 116
        Me.Label1.Text = "职员代码："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 124
        Me.Label5.Text = "考评项目:"
        '
        '考评项目
        '
        Me.考评项目.Location = New System.Drawing.Point(76, 42)
        Me.考评项目.Name = "考评项目"
        Me.考评项目.Size = New System.Drawing.Size(450, 21)
        Me.考评项目.TabIndex = 125
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 126
        Me.Label6.Text = "考评内容:"
        '
        '考评内容
        '
        Me.考评内容.Location = New System.Drawing.Point(76, 72)
        Me.考评内容.Multiline = True
        Me.考评内容.Name = "考评内容"
        Me.考评内容.Size = New System.Drawing.Size(450, 88)
        Me.考评内容.TabIndex = 152
        '
        '考评结果
        '
        Me.考评结果.Location = New System.Drawing.Point(77, 169)
        Me.考评结果.Multiline = True
        Me.考评结果.Name = "考评结果"
        Me.考评结果.Size = New System.Drawing.Size(450, 88)
        Me.考评结果.TabIndex = 154
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 207)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 153
        Me.Label7.Text = "考评结果:"
        '
        '考评等级
        '
        Me.考评等级.FormattingEnabled = True
        Me.考评等级.Items.AddRange(New Object() {"计划", "执行", "撤消"})
        Me.考评等级.Location = New System.Drawing.Point(77, 266)
        Me.考评等级.Name = "考评等级"
        Me.考评等级.Size = New System.Drawing.Size(111, 20)
        Me.考评等级.TabIndex = 156
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 270)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 155
        Me.Label8.Text = "考评等级:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(199, 270)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 157
        Me.Label9.Text = "考评分数:"
        '
        '考评分数
        '
        Me.考评分数.Location = New System.Drawing.Point(259, 266)
        Me.考评分数.Name = "考评分数"
        Me.考评分数.Size = New System.Drawing.Size(99, 21)
        Me.考评分数.TabIndex = 158
        '
        '考评状态
        '
        Me.考评状态.FormattingEnabled = True
        Me.考评状态.Items.AddRange(New Object() {"计划", "执行", "撤消"})
        Me.考评状态.Location = New System.Drawing.Point(429, 266)
        Me.考评状态.Name = "考评状态"
        Me.考评状态.Size = New System.Drawing.Size(98, 20)
        Me.考评状态.TabIndex = 160
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(369, 270)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 159
        Me.Label10.Text = "考评状态:"
        '
        '考评人
        '
        Me.考评人.Location = New System.Drawing.Point(76, 295)
        Me.考评人.Name = "考评人"
        Me.考评人.Size = New System.Drawing.Size(111, 21)
        Me.考评人.TabIndex = 162
        CType(Me.考评人, C1.Win.C1Input.C1TextBox).Tag = Nothing
        Me.考评人.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        CType(Me.考评人, C1.Win.C1Input.C1TextBox).VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 299)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 12)
        Me.Label11.TabIndex = 161
        Me.Label11.Text = "考评人:"
        '
        '备注
        '
        Me.备注.Location = New System.Drawing.Point(429, 295)
        Me.备注.Name = "备注"
        Me.备注.Size = New System.Drawing.Size(99, 21)
        Me.备注.TabIndex = 164
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(369, 299)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 163
        Me.Label12.Text = "备    注:"
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(417, 331)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 166
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(322, 331)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 165
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm考评管理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(551, 366)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.备注)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.考评人)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.考评状态)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.考评分数)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.考评等级)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.考评结果)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.考评内容)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.考评项目)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.考评日期)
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
        Me.Name = "Frm考评管理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "考评管理"
        CType(Me.职员代码, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.考评人, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 考评日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 职员代码 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 部门 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 职员姓名 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 考评项目 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 考评内容 As System.Windows.Forms.TextBox
    Friend WithEvents 考评结果 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 考评等级 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 考评分数 As System.Windows.Forms.TextBox
    Friend WithEvents 考评状态 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents 考评人 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 备注 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
End Class
